' Builds the row filter and the date caption for the stock-count report from the user's item,
' location and transaction choices, and keeps the start and end date editors in step with the
' range preset combo. The filter buttons open search dialogs and store a multi-selection as a list
' fragment in strItemCodeList, strLocationCodeList or strTxnNoList. Changing a combo's own value
' raises EditValueChanged, which clears the matching list so the single value takes over. GEN_SQL
' prefers each list over its combo value, joins the conditions into strReportWhereClause and
' passes it to RunReportST002. Choosing a preset in cbRange fills both date editors, and editing
' the end date maps the two dates back to a preset through DateUtil.GetDateRange and SetDateRange.
Imports DevExpress.XtraReports.UI
Imports System.Drawing
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports System.Data.SqlClient
Imports DevExpress.XtraPivotGrid
Imports Chronos.EStockCard.clsConst
Imports eStockCardCustomReport

Partial Public Class XtraUserctrlStkTake
    Inherits DevExpress.XtraEditors.XtraUserControl


#Region "Declaration"

    ''' <summary>
    ''' In this file it is used only to work out month start and end dates for the month presets in
    ''' cbRange.
    ''' </summary>
    Dim objReports As clsReports

    ''' <summary>
    ''' Selects the behaviour of GEN_SQL, the filter buttons and the Enter handlers. GEN_SQL acts
    ''' only for XI_STOCKCOUNT, so any other value builds nothing and runs no report.
    ''' </summary>
    Dim msReportType As String
    ''' <summary>
    ''' The three list fields hold the fragment returned by a search dialog, and GEN_SQL places it
    ''' between IN ( and ) as it stands. A field that was never assigned is Nothing, which VB treats
    ''' as equal to String.Empty, so it counts as no list.
    ''' </summary>
    Dim strItemCodeList As String
    Dim strLocationCodeList As String
    Dim strTxnNoList As String

    ''' <summary>
    ''' Cleared and rebuilt on every GEN_SQL call, so no condition carries over from an earlier run.
    ''' </summary>
    Private strReportWhereClause As String
    Private strDateRangeText As String

#End Region

    ''' <summary>
    ''' Any exception raised while building the filter or running the report is caught and shown in
    ''' a message box, and nothing further happens.
    ''' </summary>
    Sub GEN_SQL()
        Try
            Select Case msReportType
                Case XI_STOCKCOUNT
                    strReportWhereClause = ""
                    strDateRangeText = ""
                    ' CDate parses the trimmed editor text. If either date editor is empty or
                    ' holds text that is not a date, CDate throws, the Catch shows the message,
                    ' and no report runs.
                    strDateRangeText = "From " & Format(CDate(updStartDate.Text.Trim()), UC_DATE) & " To " & Format(CDate(updEndDate.Text.Trim()), UC_DATE)

                    ' A list from the item dialog wins over the combo value. When neither is set,
                    ' no item condition is added.
                    If strItemCodeList <> String.Empty Then
                        strReportWhereClause = strReportWhereClause & " a.ItemNo IN ( " & strItemCodeList & ") "
                    ElseIf cboItemCode.EditValue IsNot Nothing AndAlso CStr(cboItemCode.EditValue).Trim <> String.Empty Then
                        ' The combo value is passed through SqlSafeString and then wrapped in
                        ' single quotes as a single-value match.
                        strReportWhereClause = strReportWhereClause & " AND a.ItemNo = '" & SqlSafeString(CStr(cboItemCode.EditValue)) & "'"
                    End If

                    ' Same precedence as for items: the dialog list first, then the combo value,
                    ' and otherwise no location condition.
                    If strLocationCodeList <> String.Empty Then
                        strReportWhereClause = strReportWhereClause & " AND a.LocationCode IN ( " & strLocationCodeList & ")"
                    ElseIf cboLctCode.EditValue IsNot Nothing AndAlso CStr(cboLctCode.EditValue).Trim <> String.Empty Then
                        strReportWhereClause = strReportWhereClause & " AND a.LocationCode = '" & SqlSafeString(CStr(cboLctCode.EditValue)) & "'"
                    End If

                    ' Same precedence for transaction keys, matched against a.DocKey.
                    If strTxnNoList <> String.Empty Then
                        strReportWhereClause = strReportWhereClause & " AND a.DocKey  IN ( " & strTxnNoList & ")"
                    ElseIf cboTxnNo.EditValue IsNot Nothing AndAlso CStr(cboTxnNo.EditValue).Trim <> String.Empty Then
                        strReportWhereClause = strReportWhereClause & " AND a.DocKey = '" & SqlSafeString(CStr(cboTxnNo.EditValue)) & "'"
                    End If

                    ' Runs only after all three conditions are joined, so the report receives the
                    ' complete filter in one string.
                    RunReportST002(strReportWhereClause)
            End Select

        Catch ex As Exception
            ' Uses the control's LookAndFeel, so the error box matches the control's skin.
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Bold on focus and regular on losing it, at the same Tahoma 8.25 size, so the button shows
    ''' whether it has focus.
    ''' </summary>
    Private Sub cmdFind_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFind.GotFocus
        cmdFind.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
    End Sub

    Private Sub cmdFind_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFind.LostFocus
        cmdFind.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' For the report types listed below, the search is limited to inventory items. Every other
    ''' type searches ItemType.All.
    ''' </summary>
    Private Sub cmdItemFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdItemFilter.Click
        Dim ItemResult As SearchItemResult
        Dim iItemType As ItemType = ItemType.All

        Select Case msReportType
            Case XI_COUNTSHEETBINLIST, XI_DAILYSTKADJBYITEMLOC, _
                 XI_DAILYSTKISSUE, XI_DAILYSTKRECEIVE, XI_DAILYSTKTAKE, XI_INVENTORYSERIAL, _
                 XI_POSTSTKADJ, XI_REQUISITIONFULFILMENT, XI_STAFFSHOPPING, XI_STOCKCOUNT, _
                 XI_STOCKCOUNTRESULT
                iItemType = ItemType.Inventory
        End Select

        ItemResult = XtraFrmSearchItem.SearchItemResults("", True, iItemType)
        ' Nothing changes unless the search reports success, so cancelling keeps the earlier
        ' selection and list.
        If (ItemResult.bStatus = True) Then
            If ItemResult.arrItemCode.Count = 1 Then
                ' EditValue is cleared before the list is stored below. Clearing it raises
                ' EditValueChanged, which empties strItemCodeList, so assigning the list first would
                ' wipe it straight away.
                Me.cboItemCode.EditValue = Nothing
                ' With EditValue cleared, NullText serves as the caption and shows the first code
                ' picked. XI_MULTIVALUE is added below when more than one code was chosen.
                Me.cboItemCode.Properties.NullText = ItemResult.arrItemCode(0).ToString
            ElseIf ItemResult.arrItemCode.Count > 1 Then
                Me.cboItemCode.EditValue = Nothing
                Me.cboItemCode.Properties.NullText = ItemResult.arrItemCode(0).ToString & XI_MULTIVALUE
            End If
            ' Assigned whenever the status is true, even if no code was picked and the caption
            ' above was left unchanged.
            strItemCodeList = ItemResult.strWhereClause
        End If
    End Sub

    Private Sub cmdLctFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLctFilter.Click
        Dim objSearchLocation As New XtraFrmSearchLocation
        objSearchLocation.MaximumAllowSelect = -1
        objSearchLocation.StartPosition = FormStartPosition.CenterScreen
        objSearchLocation.DataReturnType = XtraFrmSearchLocation.ReturnType.ArrayList
        ' ShowDialog blocks, so the Canceled flag and the selection read below are final when this
        ' line returns.
        objSearchLocation.ShowDialog()
        If objSearchLocation.Canceled = False Then
            If objSearchLocation.SelectedLocationList.Count = 1 Then
                ' EditValue is cleared before strLocationCodeList is assigned, because the EditValueChanged
                ' handler empties strLocationCodeList.
                Me.cboLctCode.EditValue = Nothing
                Me.cboLctCode.Properties.NullText = objSearchLocation.SelectedLocationList(0).ToString
            ElseIf objSearchLocation.SelectedLocationList.Count > 1 Then
                Me.cboLctCode.EditValue = Nothing
                Me.cboLctCode.Properties.NullText = objSearchLocation.SelectedLocationList(0).ToString & XI_MULTIVALUE
            End If
            ' The location fragment comes from strLocationCode. The list in SelectedLocationList
            ' is used only to build the caption.
            strLocationCodeList = objSearchLocation.strLocationCode
        End If
    End Sub

    ''' <summary>
    ''' Only the stock-count report has a transaction search, over the XI_STKTAKEADJHDRTABLE table
    ''' and its XI_STKTAKEADJHDRFLDCODE field. For other report types the button does nothing.
    ''' </summary>
    Private Sub cmdTxnNoFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTxnNoFilter.Click
        Dim SearchResult As SearchRecordResult

        Select Case msReportType
            Case XI_STOCKCOUNT
                SearchResult = XtraFrmCommonSearch.SearchRecordResults(XI_STKTAKEADJHDRTABLE, XI_STKTAKEADJHDRFLDCODE, True)

                If (SearchResult.bStatus = True) Then
                    If SearchResult.arrCode.Count = 1 Then
                        ' EditValue is cleared before strTxnNoList is assigned, because the
                        ' EditValueChanged handler empties strTxnNoList.
                        Me.cboTxnNo.EditValue = Nothing
                        Me.cboTxnNo.Properties.NullText = SearchResult.arrCode(0).ToString
                    ElseIf SearchResult.arrCode.Count > 1 Then
                        Me.cboTxnNo.EditValue = Nothing
                        Me.cboTxnNo.Properties.NullText = SearchResult.arrCode(0).ToString & XI_MULTIVALUE
                    End If
                    strTxnNoList = SearchResult.strWhereClause
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Fires on any change, including the clearing done by the filter buttons. That is why those
    ''' buttons clear EditValue before they store a list.
    ''' </summary>
    Private Sub cboItemCode_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboItemCode.EditValueChanged
        strItemCodeList = ""
    End Sub

    Private Sub cboLctCode_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLctCode.EditValueChanged
        strLocationCodeList = ""
    End Sub

    Private Sub cboTxnNo_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTxnNo.EditValueChanged
        strTxnNoList = ""
    End Sub

    ''' <summary>
    ''' Fills the item lookup only for the stock-count-result report. For other types the combo
    ''' keeps whatever items it already has.
    ''' </summary>
    Private Sub cboItemCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboItemCode.Enter
        Select Case msReportType
            Case XI_STOCKCOUNTRESULT
                Call LookupItemCode(gHQDBSetting, 1, gHQDBAdminID, cboItemCode, ItemType.Inventory)
        End Select
    End Sub

    Private Sub cboLctCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLctCode.Enter
        ' Runs on every entry into the location combo, whatever the report type.
        LookupLocationCode()
    End Sub

    ''' <summary>
    ''' The transaction lookup is loaded only for the stock-count report, matching the only type
    ''' whose filter button searches transactions.
    ''' </summary>
    Private Sub cboTxnNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTxnNo.Enter
        Select Case msReportType
            Case XI_STOCKCOUNT
                Call LookupTxnNo()
        End Select
    End Sub
    ''' <summary>
    ''' Range.Custom and any value not listed leave both dates as they are. The start date is set
    ''' before the end date because setting updEndDate raises updEndDate_EditValueChanged, which
    ''' reads updStartDate to work out the preset again. Setting them the other way round would
    ''' compare the new end date with the old start date.
    ''' </summary>
    Private Sub cbRange_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbRange.SelectedIndexChanged
        Select Case CType(cbRange.EditValue, Range)
            Case Range.Today
                Me.updStartDate.EditValue = DateTime.Now.Date
                Me.updEndDate.EditValue = DateTime.Now.Date
            Case Range.Yesterday
                Me.updStartDate.EditValue = DateTime.Now.Date.AddDays(-1)
                Me.updEndDate.EditValue = DateTime.Now.Date.AddDays(-1)
            Case Range.ThisWeek
                Me.updStartDate.EditValue = DateUtil.GetStartOfThisWeek(DateTime.Now.Date)
                Me.updEndDate.EditValue = DateUtil.GetEndOfThisWeek(DateTime.Now.Date)
            Case Range.ThisWeekToDate
                Me.updStartDate.EditValue = DateUtil.GetStartOfThisWeek(DateTime.Now.Date)
                Me.updEndDate.EditValue = DateTime.Now.Date
            Case Range.LastWeek
                Me.updStartDate.EditValue = DateUtil.GetStartOfLastWeek(DateTime.Now.Date)
                Me.updEndDate.EditValue = DateUtil.GetEndOfLastWeek(DateTime.Now.Date)
            Case Range.Last7Days
                ' Counts back 6 days, so the range spans 7 calendar days including today. For
                ' example, on the 10th it gives the 4th to the 10th.
                Me.updStartDate.EditValue = DateTime.Now.Date.AddDays(-6)
                Me.updEndDate.EditValue = DateTime.Now.Date
            Case Range.ThisMonth
                ' GetStartOfMonth and GetEndOfMonth take the date as a string together with the
                ' UC_DATE format.
                Me.updStartDate.EditValue = objReports.GetStartOfMonth(DateTime.Now.Date.ToString, UC_DATE)
                Me.updEndDate.EditValue = objReports.GetEndOfMonth(DateTime.Now.Date.ToString, UC_DATE)
            Case Range.ThisMonthToDate
                Me.updStartDate.EditValue = objReports.GetStartOfMonth(DateTime.Now.Date.ToString, UC_DATE)
                Me.updEndDate.EditValue = DateTime.Now.Date
            Case Range.LastMonth
                ' AddMonths(-1) clamps the day, so on 31 March it gives the last day of February,
                ' which is still inside the previous month.
                Me.updStartDate.EditValue = objReports.GetStartOfMonth(DateTime.Now.Date.AddMonths(-1).ToString, UC_DATE)
                Me.updEndDate.EditValue = objReports.GetEndOfMonth(DateTime.Now.Date.AddMonths(-1).ToString, UC_DATE)
            Case Range.ThisQuarter
                Me.updStartDate.EditValue = DateUtil.GetStartOfThisQuarter(DateTime.Now.Date)
                Me.updEndDate.EditValue = DateUtil.GetEndOfThisQuarter(DateTime.Now.Date)
            Case Range.ThisQuarterToDate
                Me.updStartDate.EditValue = DateUtil.GetStartOfThisQuarter(DateTime.Now.Date)
                Me.updEndDate.EditValue = DateTime.Now.Date
            Case Range.LastQuarter
                Me.updStartDate.EditValue = DateUtil.GetStartOfLastQuarter(DateTime.Now.Date)
                Me.updEndDate.EditValue = DateUtil.GetEndOfLastQuarter(DateTime.Now.Date)
            Case Range.ThisYear
                Me.updStartDate.EditValue = DateUtil.GetStartOfThisYear(DateTime.Now.Date)
                Me.updEndDate.EditValue = DateUtil.GetEndOfThisYear(DateTime.Now.Date)
            Case Range.ThisYearToDate
                Me.updStartDate.EditValue = DateUtil.GetStartOfThisYear(DateTime.Now.Date)
                Me.updEndDate.EditValue = DateTime.Now.Date
            Case Range.LastYear
                Me.updStartDate.EditValue = DateUtil.GetStartOfLastYear(DateTime.Now.Date)
                Me.updEndDate.EditValue = DateUtil.GetEndOfLastYear(DateTime.Now.Date)
        End Select
    End Sub
    ''' <summary>
    ''' Turns a preset name from DateUtil.GetDateRange into a Range value for cbRange. A name that
    ''' matches no case leaves cbRange unchanged, and sRange is only read even though it is passed
    ''' ByRef.
    ''' </summary>
    Private Sub SetDateRange(ByRef sRange As String)
        Select Case sRange
            Case CHRONOS_TODAY
                cbRange.EditValue = Range.Today
            Case CHRONOS_YESTERDAY
                cbRange.EditValue = Range.Yesterday
            Case CHRONOS_THISWEEK
                cbRange.EditValue = Range.ThisWeek
            Case CHRONOS_THISWEEKTODATE
                cbRange.EditValue = Range.ThisWeekToDate
            Case CHRONOS_LASTWEEK
                cbRange.EditValue = Range.LastWeek
            Case CHRONOS_LAST7DAYS
                cbRange.EditValue = Range.Last7Days
            Case CHRONOS_THISMONTH
                cbRange.EditValue = Range.ThisMonth
            Case CHRONOS_THISMONTHTODATE
                cbRange.EditValue = Range.ThisMonthToDate
            Case CHRONOS_LASTMONTH
                cbRange.EditValue = Range.LastMonth
            Case CHRONOS_THISQUARTER
                cbRange.EditValue = Range.ThisQuarter
            Case CHRONOS_THISQUARTERTODATE
                cbRange.EditValue = Range.ThisQuarterToDate
            Case CHRONOS_LASTQUARTER
                cbRange.EditValue = Range.LastQuarter
            Case CHRONOS_THISYEAR
                cbRange.EditValue = Range.ThisYear
            Case CHRONOS_THISYEARTODATE
                cbRange.EditValue = Range.ThisYearToDate
            Case CHRONOS_LASTYEAR
                cbRange.EditValue = Range.LastYear
            Case CHRONOS_CUSTOM
                cbRange.EditValue = Range.Custom
        End Select
    End Sub

    ''' <summary>
    ''' Works out the preset again after the end date changes, so a date pair that matches a known
    ''' range shows that preset in cbRange.
    ''' </summary>
    Private Sub updEndDate_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles updEndDate.EditValueChanged
        Dim sRange As String = DateUtil.GetDateRange(CDate(updStartDate.EditValue), CDate(Me.updEndDate.EditValue))
        SetDateRange(sRange)
    End Sub

    ''' <summary>
    ''' Runs on mouse-down, before any new value is committed, so it uses the dates currently held
    ''' by the editors.
    ''' </summary>
    Private Sub updEndDate_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles updEndDate.MouseDown
        Dim sRange As String = DateUtil.GetDateRange(CDate(updStartDate.EditValue), CDate(Me.updEndDate.EditValue))
        SetDateRange(sRange)
    End Sub

    ''' <summary>
    ''' Also runs on every key press in the end date editor and reads the values held before the key
    ''' takes effect.
    ''' </summary>
    Private Sub updEndDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles updEndDate.KeyDown
        Dim sRange As String = DateUtil.GetDateRange(CDate(updStartDate.EditValue), CDate(Me.updEndDate.EditValue))
        SetDateRange(sRange)
    End Sub
End Class

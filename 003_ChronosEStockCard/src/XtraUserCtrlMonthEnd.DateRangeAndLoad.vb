' Fills a start and end date editor pair from a preset range picked in a combo box, maps stored
' range keys back onto that combo, and prepares the month-end report control when it loads. The
' load handler fills the combo from the Range enum, picks Last7Days, and creates the clsReports
' instance held in both _udc and m_objReports. It then wires the grid events and builds SQL only
' if the primary database check passes. The month ranges call _udc, so the load handler must run
' before those presets are chosen. Both grid event handlers end in SaveLayout when a column is
' moved or resized.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns

Partial Public Class XtraUserCtrlMonthEnd
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Report helper whose month start and end methods feed the month presets; it is Nothing until
    ''' the load handler creates it.
    ''' </summary>
    Private _udc As clsReports
    Private _constNameTextFilter As String

    ''' <summary>
    ''' Every preset is computed from Now.Date, so the time of day is dropped. Both editors receive
    ''' strings in modGlobal.DateFormat. The to-date presets end today, while the others end at the
    ''' close of their period. Custom and any value not listed leave the editors untouched, so dates
    ''' typed by the user are kept.
    ''' </summary>
    Private Sub cbRange_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRange.SelectedIndexChanged
        Select Case CType(cbRange.EditValue, Range)
            Case Range.Today
                updStartDate.EditValue = Format(Now.Date, modGlobal.DateFormat)
                updEndDate.EditValue = Format(Now.Date, modGlobal.DateFormat)
            Case Range.Yesterday
                updStartDate.EditValue = Format(Now.Date.AddDays(-1), modGlobal.DateFormat)
                updEndDate.EditValue = Format(Now.Date.AddDays(-1), modGlobal.DateFormat)
            Case Range.ThisWeek
                updStartDate.EditValue = Format(DateUtil.GetStartOfThisWeek(Now.Date), modGlobal.DateFormat)
                updEndDate.EditValue = Format(DateUtil.GetEndOfThisWeek(Now.Date), modGlobal.DateFormat)
            Case Range.ThisWeekToDate
                updStartDate.EditValue = Format(DateUtil.GetStartOfThisWeek(Now.Date), modGlobal.DateFormat)
                updEndDate.EditValue = Format(Now.Date, modGlobal.DateFormat)
            Case Range.LastWeek
                updStartDate.EditValue = Format(DateUtil.GetStartOfLastWeek(Now.Date), modGlobal.DateFormat)
                updEndDate.EditValue = Format(DateUtil.GetEndOfLastWeek(Now.Date), modGlobal.DateFormat)
            ' The start is six days before today and the end is today. For example, the 10th
            ' gives the 4th to the 10th.
            Case Range.Last7Days
                updStartDate.EditValue = Format(Now.Date.AddDays(-6), modGlobal.DateFormat)
                updEndDate.EditValue = Format(Now.Date, modGlobal.DateFormat)
            Case Range.ThisMonth
                ' Month boundaries come from _udc rather than DateUtil; the date is passed as text
                ' together with the format, and the result is formatted again.
                updStartDate.EditValue = Format(_udc.GetStartOfMonth(Now.Date.ToString(), modGlobal.DateFormat), modGlobal.DateFormat)
                updEndDate.EditValue = Format(_udc.GetEndOfMonth(Now.Date.ToString(), modGlobal.DateFormat), modGlobal.DateFormat)
            Case Range.ThisMonthToDate
                updStartDate.EditValue = Format(_udc.GetStartOfMonth(Now.Date.ToString(), modGlobal.DateFormat), modGlobal.DateFormat)
                updEndDate.EditValue = Format(Now.Date, modGlobal.DateFormat)
            Case Range.LastMonth
                ' AddMonths(-1) keeps the day inside the previous month, so on 31 March it gives
                ' the last day of February, and the start and end are February's first and last
                ' days.
                updStartDate.EditValue = Format(_udc.GetStartOfMonth(Now.Date.AddMonths(-1).ToString(), modGlobal.DateFormat), modGlobal.DateFormat)
                updEndDate.EditValue = Format(_udc.GetEndOfMonth(Now.Date.AddMonths(-1).ToString(), modGlobal.DateFormat), modGlobal.DateFormat)
            Case Range.ThisQuarter
                updStartDate.EditValue = Format(DateUtil.GetStartOfThisQuarter(Now.Date), modGlobal.DateFormat)
                updEndDate.EditValue = Format(DateUtil.GetEndOfThisQuarter(Now.Date), modGlobal.DateFormat)
            Case Range.ThisQuarterToDate
                updStartDate.EditValue = Format(DateUtil.GetStartOfThisQuarter(Now.Date), modGlobal.DateFormat)
                updEndDate.EditValue = Format(Now.Date, modGlobal.DateFormat)
            Case Range.LastQuarter
                updStartDate.EditValue = Format(DateUtil.GetStartOfLastQuarter(Now.Date), modGlobal.DateFormat)
                updEndDate.EditValue = Format(DateUtil.GetEndOfLastQuarter(Now.Date), modGlobal.DateFormat)
            Case Range.ThisYear
                updStartDate.EditValue = Format(DateUtil.GetStartOfThisYear(Now.Date), modGlobal.DateFormat)
                updEndDate.EditValue = Format(DateUtil.GetEndOfThisYear(Now.Date), modGlobal.DateFormat)
            Case Range.ThisYearToDate
                updStartDate.EditValue = Format(DateUtil.GetStartOfThisYear(Now.Date), modGlobal.DateFormat)
                updEndDate.EditValue = Format(Now.Date, modGlobal.DateFormat)
            Case Range.LastYear
                updStartDate.EditValue = Format(DateUtil.GetStartOfLastYear(Now.Date), modGlobal.DateFormat)
                updEndDate.EditValue = Format(DateUtil.GetEndOfLastYear(Now.Date), modGlobal.DateFormat)
        End Select
    End Sub

    ''' <summary>
    ''' Only an exact match on one of these keys changes the combo. Unknown or empty text leaves the
    ''' current selection as it was. RANGE_CUSTOM selects Custom, which the selection handler
    ''' ignores, so the dates already shown are kept.
    ''' </summary>
    Private Sub SetRangeFromText(ByRef rangeText As String)
        If rangeText = "RANGE_TODAY" Then
            cbRange.EditValue = Range.Today
        ElseIf rangeText = "RANGE_YESTERDAY" Then
            cbRange.EditValue = Range.Yesterday
        ElseIf rangeText = "RANGE_THIS_WEEK" Then
            cbRange.EditValue = Range.ThisWeek
        ElseIf rangeText = "RANGE_THIS_WEEK_TO_DATE" Then
            cbRange.EditValue = Range.ThisWeekToDate
        ElseIf rangeText = "RANGE_LAST_WEEK" Then
            cbRange.EditValue = Range.LastWeek
        ElseIf rangeText = "RANGE_LAST_7_DAYS" Then
            cbRange.EditValue = Range.Last7Days
        ElseIf rangeText = "RANGE_THIS_MONTH" Then
            cbRange.EditValue = Range.ThisMonth
        ElseIf rangeText = "RANGE_THIS_MONTH_TO_DATE" Then
            cbRange.EditValue = Range.ThisMonthToDate
        ElseIf rangeText = "RANGE_LAST_MONTH" Then
            cbRange.EditValue = Range.LastMonth
        ElseIf rangeText = "RANGE_THIS_QUARTER" Then
            cbRange.EditValue = Range.ThisQuarter
        ElseIf rangeText = "RANGE_THIS_QUARTER_TO_DATE" Then
            cbRange.EditValue = Range.ThisQuarterToDate
        ElseIf rangeText = "RANGE_LAST_QUARTER" Then
            cbRange.EditValue = Range.LastQuarter
        ElseIf rangeText = "RANGE_THIS_YEAR" Then
            cbRange.EditValue = Range.ThisYear
        ElseIf rangeText = "RANGE_THIS_YEAR_TO_DATE" Then
            cbRange.EditValue = Range.ThisYearToDate
        ElseIf rangeText = "RANGE_LAST_YEAR" Then
            cbRange.EditValue = Range.LastYear
        ElseIf rangeText = "RANGE_CUSTOM" Then
            cbRange.EditValue = Range.Custom
        End If
    End Sub

    Private Sub XtraUserCtrlReconRpt_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Common.ApplyDefaultSkin(Me)
        '------------------------RANGE OF DATE-----------------------------
        cbRange.Properties.Items.AddEnum(GetType(Range))
        DateUtil.GetImageComboBoxEditText(cbRange)
        ' Last7Days does not use _udc, which is created only on the next line; a preset that needs
        ' _udc would fail if it were picked here.
        cbRange.EditValue = Range.Last7Days
        _udc = New clsReports
        ' m_objReports and _udc refer to the same instance, so state set through either one is
        ' seen by the other.
        m_objReports = _udc

        '-----------------------------------------------------------------------

        AddHandler gv.DragObjectDrop, AddressOf OnGridView1_DragObjectDrop
        AddHandler gv.ColumnWidthChanged, AddressOf OnGridView1_ColumnWidthChanged

        ' The column chooser and filter display are set before the database check, so they are set
        ' up even when the connection fails.
        CloseReportColumnChooser()
        CustomizeFilterDisplay(sReportType)

        ' On a failed check the method returns before GEN_SQL, before the grid skin is applied and
        ' before the tree view and navigation caption are set.
        If Not CheckConnectPrimaryDatabase() Then Return

        ' The flag is cleared immediately before GEN_SQL runs.
        modGlobal.ev = False

        GEN_SQL()

        Try
        Catch WhateverExceptionNameYouGet As Exception
        End Try

        Common.ApplyDefaultSkinGridView(gv, gc, False, False)
        ' The navigation caption, default tree view and selected report node are set only after
        ' the SQL has been built.
        NavBarControl.ActiveGroup.Caption = My.Resources.String_SummaryView
        CustomizeDefaultTreeView("DEFAULT_VIEW")
        modGlobal.MainForm.SetClickNodeOnName(tvreport, My.Resources.String_FrmMain_tvReport_Node0_nd31_Text)

    End Sub

    ''' <summary>
    ''' The layout is saved only when the dropped object is a column, so column moves persist while
    ''' other dragged objects are ignored.
    ''' </summary>
    Private Sub OnGridView1_DragObjectDrop(sender As Object, e As DragObjectDropEventArgs)
        If TypeOf e.DragObject Is GridColumn Then
            SaveLayout()
        End If
    End Sub

    ''' <summary>
    ''' The layout is saved after each width change, so resizing a column persists the grid layout
    ''' right away.
    ''' </summary>
    Private Sub OnGridView1_ColumnWidthChanged(sender As Object, e As ColumnEventArgs)
        If TypeOf e.Column Is GridColumn Then
            SaveLayout()
        End If
    End Sub

End Class

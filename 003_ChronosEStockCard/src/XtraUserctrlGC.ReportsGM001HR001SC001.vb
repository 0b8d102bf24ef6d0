' Loads report results into the grid `gc` and its view `gv`, and formats the columns for the
' report codes SC001, GM001 and HR001. Each run method clears the old columns and replaces `gds`
' and `gReports` with new objects. It asks `clsReports` to fill `gds`, binds a view of the first
' table to `gc`, builds `gv` columns from that table and then calls the matching format method.
' Each format method clears and rebuilds the group summaries and applies date and numeric display
' formats only to columns that exist. Both format methods call `FormatGridColumn` first and
' `FormatGridColumnOrder` between the date block and the numeric block.
Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Report data source, created anew on every run, so only the latest run's instance is kept.
    ''' </summary>
    Private gReports As clsReports
    ''' <summary>
    ''' Holds the latest report result; the view bound to `gc` reads from this DataSet, so it is
    ''' replaced only when a new run starts.
    ''' </summary>
    Private gds As DataSet

#Region "Reporting/Grids"

#Region "SC001"

    ''' <summary>
    ''' Columns are named "SC001.n" after the result fields, so the formats below are applied by
    ''' those names.
    ''' </summary>
    Public Sub FormatReportgridViewSC001(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)
        '   Add formatting to the grid
        FormatGridColumn(maingridview, "SC001.1", gObjCurrentUser.UserID, gDTDefaultDate)
        ' Cleared first so that formatting the same view again does not add the summaries a second
        ' time.
        maingridview.GroupSummary.Clear()
        ' The count format is placed inside the braces; if `gStrCountFormat` held ":n0", the
        ' caption would read "(Items Count = {0:n0})".
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "SC001.1", Nothing, "(Items Count = {0" & gStrCountFormat & "})")
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "SC001.2", Nothing, "(Serial Count = {0" & gStrCountFormat & "})")
        ' Columns come from the result table, so a field missing from a query leaves its column
        ' Nothing; each block is skipped in that case.
        If maingridview.Columns("SC001.8") IsNot Nothing Then
            maingridview.Columns("SC001.8").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            maingridview.Columns("SC001.8").DisplayFormat.FormatString = gFullDateTimeMask
            ' Filtering compares the formatted text, so the filter values match what the cell
            ' shows rather than the raw DateTime.
            maingridview.Columns("SC001.8").FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        End If
        If maingridview.Columns("SC001.11") IsNot Nothing Then
            maingridview.Columns("SC001.11").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            maingridview.Columns("SC001.11").DisplayFormat.FormatString = gDateFormatEdit
        End If
        If maingridview.Columns("SC001.12") IsNot Nothing Then
            maingridview.Columns("SC001.12").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            maingridview.Columns("SC001.12").DisplayFormat.FormatString = gDateFormatEdit
        End If
        If maingridview.Columns("SC001.14") IsNot Nothing Then
            maingridview.Columns("SC001.14").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            maingridview.Columns("SC001.14").DisplayFormat.FormatString = gDateFormatEdit
        End If

        ' Runs after the date formats and before the numeric formats, matching the same step in
        ' the GM001 formatter.
        FormatGridColumnOrder(maingridview, "SC001", gObjCurrentUser.UserID, gDTDefaultDate)
        If maingridview.Columns("SC001.4") IsNot Nothing Then
            maingridview.Columns("SC001.4").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            ' With `gBytGridDecimal` = 2 the string becomes "{0:n2}", so 1234.5 is shown with
            ' grouping and two decimals, as in 1,234.50 under a culture that uses commas.
            maingridview.Columns("SC001.4").DisplayFormat.FormatString = "{0:n" & gBytGridDecimal & "}"
        End If
        If maingridview.Columns("SC001.17") IsNot Nothing Then
            maingridview.Columns("SC001.17").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("SC001.17").DisplayFormat.FormatString = "{0:n" & gBytGridDecimal & "}"
        End If
        If maingridview.Columns("SC001.18") IsNot Nothing Then
            maingridview.Columns("SC001.18").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("SC001.18").DisplayFormat.FormatString = "{0:n" & gBytGridDecimal & "}"
        End If
        If maingridview.Columns("SC001.19") IsNot Nothing Then
            maingridview.Columns("SC001.19").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("SC001.19").DisplayFormat.FormatString = "{0:n" & gBytGridDecimal & "}"
        End If
    End Sub

#End Region

#Region "GM001"

    ''' <summary>
    ''' Runs the goods movement report and passes `UnitCost` through to the data call. Either branch
    ''' passes the clause unchanged, including an empty one.
    ''' </summary>
    Public Sub RunReportGM001(ByRef m_strMasterwhereclause As String,
                            ByVal UnitCost As String)
        ' Old columns must go before `PopulateColumns`, or fields from the previous report would
        ' stay in the view.
        Me.gv.Columns.Clear()
        gds = Nothing
        gds = New DataSet
        gReports = New clsReports
        If m_strMasterwhereclause.Trim = String.Empty Then
            gReports.GetGoodsMovementTxnDetails(gObjClientMap, gDTDefaultDate, gds, m_strMasterwhereclause, False, True, -1, UnitCost)
        Else
            gReports.GetGoodsMovementTxnDetails(gObjClientMap, gDTDefaultDate, gds, m_strMasterwhereclause, False, True, -1, UnitCost)
        End If
        ' If the call returns no tables, the method exits with the columns already cleared and the
        ' earlier DataSource still bound.
        If gds IsNot Nothing Then
            If gds.Tables.Count = 0 Then Exit Sub
            Dim dv As DataView
            ' The view is created through a DataViewManager over `gds`, and the grid binds to that
            ' view rather than to the table itself.
            Dim dvm As New DataViewManager(gds)
            dv = dvm.CreateDataView(gds.Tables(0))
            gc.DataSource = dv
            ' Creates one column per table field, which gives the "GM001.n" names that the
            ' formatter looks up.
            gv.PopulateColumns(gds.Tables(0))
            FormatReportgridViewGM001(gv)
            ' Only the GM001 path applies `DoGridStandard`, after all the report-specific
            ' formatting.
            DoGridStandard(gv)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as SC001, but money columns use `gCurrencyDecimal` and some group summaries use
    ''' Max instead of Sum.
    ''' </summary>
    Public Sub FormatReportgridViewGM001(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)
        '   Add formatting to the grid
        FormatGridColumn(maingridview, "GM001.1", gObjCurrentUser.UserID, gDTDefaultDate)
        maingridview.GroupSummary.Clear()
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "GM001.1", Nothing, "(Items Count = {0" & gStrCountFormat & "})")
        If maingridview.Columns("GM001.10") IsNot Nothing Then
            ' Added only when the column exists; the Max caption shows `gCurrencyDecimal`
            ' decimals.
            maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Max, "GM001.10", Nothing, "(Max Item Cost = {0:n" & gCurrencyDecimal & "})")
        End If
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "GM001.2", Nothing, "(Serial Count = {0" & gStrCountFormat & "})")
        If maingridview.Columns("GM001.3") IsNot Nothing Then
            ' Carries the same caption text as the GM001.10 summary, so the two rows can only be
            ' told apart by their position.
            maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Max, "GM001.3", Nothing, "(Max Item Cost = {0:n" & gCurrencyDecimal & "})")
        End If
        If maingridview.Columns("GM001.7") IsNot Nothing Then
            maingridview.Columns("GM001.7").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            maingridview.Columns("GM001.7").DisplayFormat.FormatString = gFullDateTimeMask
            maingridview.Columns("GM001.7").FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        End If
        If maingridview.Columns("GM001.8") IsNot Nothing Then
            maingridview.Columns("GM001.8").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            maingridview.Columns("GM001.8").DisplayFormat.FormatString = gDateFormatEdit
        End If
        If maingridview.Columns("GM001.9") IsNot Nothing Then
            maingridview.Columns("GM001.9").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            maingridview.Columns("GM001.9").DisplayFormat.FormatString = gDateFormatEdit
        End If
        ' Column order is applied before the numeric formats, as in the SC001 path.
        FormatGridColumnOrder(maingridview, "GM001", gObjCurrentUser.UserID, gDTDefaultDate)
        If maingridview.Columns("GM001.10") IsNot Nothing Then
            maingridview.Columns("GM001.10").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            ' Cells in this column use `gBytGridDecimal`, while its group Max summary above uses
            ' `gCurrencyDecimal`, so the two can show a different number of decimals.
            maingridview.Columns("GM001.10").DisplayFormat.FormatString = "{0:n" & gBytGridDecimal & "}"
        End If
        If maingridview.Columns("GM001.11") IsNot Nothing Then
            maingridview.Columns("GM001.11").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            ' Columns 11 to 13 use currency precision; columns 10 and 14 to 16 use grid precision.
            maingridview.Columns("GM001.11").DisplayFormat.FormatString = "{0:n" & gCurrencyDecimal & "}"
        End If
        If maingridview.Columns("GM001.12") IsNot Nothing Then
            maingridview.Columns("GM001.12").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("GM001.12").DisplayFormat.FormatString = "{0:n" & gCurrencyDecimal & "}"
        End If
        If maingridview.Columns("GM001.13") IsNot Nothing Then
            maingridview.Columns("GM001.13").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("GM001.13").DisplayFormat.FormatString = "{0:n" & gCurrencyDecimal & "}"
        End If
        If maingridview.Columns("GM001.14") IsNot Nothing Then
            maingridview.Columns("GM001.14").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("GM001.14").DisplayFormat.FormatString = "{0:n" & gBytGridDecimal & "}"
        End If
        If maingridview.Columns("GM001.15") IsNot Nothing Then
            maingridview.Columns("GM001.15").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("GM001.15").DisplayFormat.FormatString = "{0:n" & gBytGridDecimal & "}"
        End If
        If maingridview.Columns("GM001.16") IsNot Nothing Then
            maingridview.Columns("GM001.16").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("GM001.16").DisplayFormat.FormatString = "{0:n" & gBytGridDecimal & "}"
        End If
    End Sub

#End Region

#Region "HR001"

    ''' <summary>
    ''' Runs the hit ranking summary with both a master and a detail clause, which are passed
    ''' unchanged in either branch.
    ''' </summary>
    Public Sub RunReportHR001(ByRef m_strMasterwhereclause As String,
                              ByRef m_strDetailwhereclause As String)
        Me.gv.Columns.Clear()
        gds = Nothing
        gds = New DataSet
        gReports = New clsReports
        If m_strMasterwhereclause.Trim = String.Empty Then
            gReports.GetHitRankingItemSummary(gObjClientMap, gDTDefaultDate, gds, m_strMasterwhereclause, m_strDetailwhereclause, -1)
        Else
            gReports.GetHitRankingItemSummary(gObjClientMap, gDTDefaultDate, gds, m_strMasterwhereclause, m_strDetailwhereclause, -1)
        End If
        If gds IsNot Nothing Then
            ' An empty result leaves the columns cleared and the grid still bound to the previous
            ' source.
            If gds.Tables.Count = 0 Then Exit Sub
            Dim dv As DataView
            Dim dvm As New DataViewManager(gds)
            dv = dvm.CreateDataView(gds.Tables(0))
            gc.DataSource = dv
            gv.PopulateColumns(gds.Tables(0))
            ' Unlike GM001, this path does not call `DoGridStandard` after formatting.
            FormatReportgridViewHR001(gv)
        End If
    End Sub

#End Region

#End Region


End Class

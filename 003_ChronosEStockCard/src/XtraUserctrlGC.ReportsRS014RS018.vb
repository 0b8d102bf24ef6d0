' Loads a summary result set into this control's DevExpress grid and sets the grid's number
' formats and footer totals for two report layouts. RunReportRS018 asks clsReports to fill a new
' DataSet, binds its first table to gc through a DataViewManager view, rebuilds gv's columns from
' that table and then passes gv to FormatReportgridViewRS018. Both format methods follow the same
' order: ftDevExpressGridView first, then numeric formats for columns that exist, footer Sum
' summaries, a footer percentage built from two summary values, and ftDevExpressGridViewReset
' last. The number of decimal places comes from global settings that are spliced into the format
' strings.
#Region "Imports"
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraCharts
Imports DevExpress.Utils
Imports DevExpress.Data
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.iCalendar
#End Region

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' A new instance is created on each RunReportRS018 call, so nothing carries over between runs.
    ''' </summary>
    Private objclsReports As clsReports
    ''' <summary>
    ''' Holds the most recent result set; the DataView bound to gc is created from it, so the grid
    ''' shows whatever the last run loaded.
    ''' </summary>
    Private m_OutputDataSet As DataSet

    ''' <summary>
    ''' Must run after the grid's columns are populated, because every step looks columns up by name
    ''' and reads summary values computed from the bound rows.
    ''' </summary>
    Public Sub FormatReportgridViewRS014(ByRef maingridview As GridView)
        ' Paired with ftDevExpressGridViewReset at the end of the method; both take the same user
        ' ID and currency symbol.
        ftDevExpressGridView(maingridview, StringTable.GetString(2079378), gblClsLogin.UserID, gblstrCurrencySymbol)

        ' Each block runs only when the guard column exists, so a result set without that column
        ' skips the block instead of failing.
        If maingridview.Columns(StringTable.GetString(2079436)) IsNot Nothing Then
            maingridview.Columns(StringTable.GetString(2079450)).DisplayFormat.FormatType = FormatType.Numeric
            ' The format string is built as prefix + decimal setting + suffix, so the decimal
            ' places follow gblstrProfitabilityDecimalPoint.
            maingridview.Columns(StringTable.GetString(2079464)).DisplayFormat.FormatString = StringTable.GetString(2079478) & gblstrProfitabilityDecimalPoint & StringTable.GetString(2079488)
        End If
        If maingridview.Columns(StringTable.GetString(2079494)) IsNot Nothing Then
            maingridview.Columns(StringTable.GetString(2079504)).DisplayFormat.FormatType = FormatType.Numeric
            ' This block takes its decimal places from gblstrCommercialSQFTCBMDecimalPoint instead
            ' of the profitability setting.
            maingridview.Columns(StringTable.GetString(2079514)).DisplayFormat.FormatString = StringTable.GetString(2079524) & gblstrCommercialSQFTCBMDecimalPoint & StringTable.GetString(2079534)
        End If
        If maingridview.Columns(StringTable.GetString(2079540)) IsNot Nothing Then
            maingridview.Columns(StringTable.GetString(2079552)).DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns(StringTable.GetString(2079564)).DisplayFormat.FormatString = StringTable.GetString(2079576) & gblstrProfitabilityDecimalPoint & StringTable.GetString(2079586)
        End If
        If maingridview.Columns(StringTable.GetString(2079592)) IsNot Nothing Then
            maingridview.Columns(StringTable.GetString(2079620)).DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns(StringTable.GetString(2079648)).DisplayFormat.FormatString = StringTable.GetString(2079676) & gblstrProfitabilityDecimalPoint & StringTable.GetString(2079686)
        End If
        If maingridview.Columns(StringTable.GetString(2079692)) IsNot Nothing Then
            maingridview.Columns(StringTable.GetString(2079724)).DisplayFormat.FormatType = FormatType.Numeric
            ' This format string comes entirely from the string table, so it does not follow
            ' either global decimal setting.
            maingridview.Columns(StringTable.GetString(2079756)).DisplayFormat.FormatString = StringTable.GetString(2079788)
        End If
        ' Turns on the footer so the summary items configured below are displayed.
        maingridview.OptionsView.ShowFooter = True

        ' Sets a Sum total for the column, using the same decimal setting as the cell format.
        If maingridview.Columns(StringTable.GetString(2079804)) IsNot Nothing Then
            maingridview.Columns(StringTable.GetString(2079818)).SummaryItem.FieldName = StringTable.GetString(2079832)
            maingridview.Columns(StringTable.GetString(2079846)).SummaryItem.SummaryType = SummaryItemType.Sum
            maingridview.Columns(StringTable.GetString(2079860)).SummaryItem.DisplayFormat = StringTable.GetString(2079874) & gblstrProfitabilityDecimalPoint & StringTable.GetString(2079884)
        End If
        If maingridview.Columns(StringTable.GetString(2079890)) IsNot Nothing Then
            maingridview.Columns(StringTable.GetString(2079902)).SummaryItem.FieldName = StringTable.GetString(2079914)
            maingridview.Columns(StringTable.GetString(2079926)).SummaryItem.SummaryType = SummaryItemType.Sum
            maingridview.Columns(StringTable.GetString(2079938)).SummaryItem.DisplayFormat = StringTable.GetString(2079950) & gblstrProfitabilityDecimalPoint & StringTable.GetString(2079960)
        End If
        If maingridview.Columns(StringTable.GetString(2079966)) IsNot Nothing Then
            maingridview.Columns(StringTable.GetString(2079994)).SummaryItem.FieldName = StringTable.GetString(2080022)
            maingridview.Columns(StringTable.GetString(2080050)).SummaryItem.SummaryType = SummaryItemType.Sum
            maingridview.Columns(StringTable.GetString(2080078)).SummaryItem.DisplayFormat = StringTable.GetString(2080106) & gblstrProfitabilityDecimalPoint & StringTable.GetString(2080116)
        End If
        If maingridview.Columns(StringTable.GetString(2080122)) IsNot Nothing Then
            ' Skips the percentage when the divisor's summary value equals the number parsed from
            ' the string table, so that comparison must succeed before the division runs.
            If CDbl(maingridview.Columns(StringTable.GetString(2080154)).SummaryItem.SummaryValue) <> CDbl(StringTable.GetString(2080182)) Then
                maingridview.Columns(StringTable.GetString(2080188)).SummaryItem.FieldName = StringTable.GetString(2080220)
                maingridview.Columns(StringTable.GetString(2080252)).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Custom
                ' The footer text is the ratio of two summary values times 100. For example,
                ' summaries of 250 and 1000 give 0.25 × 100 = 25, which is then formatted with the
                ' string-table pattern. The summary type is Custom, so the result is fixed text
                ' set here rather than a value the grid recomputes.
                maingridview.Columns(StringTable.GetString(2080284)).SummaryItem.DisplayFormat = Format((CDbl(maingridview.Columns(StringTable.GetString(2080316)).SummaryItem.SummaryValue) / CDbl(maingridview.Columns(StringTable.GetString(2080344)).SummaryItem.SummaryValue)) * 100, StringTable.GetString(2080358))
                ' When the formatted percentage matches one particular string, it is replaced by a
                ' different display text.
                If maingridview.Columns(StringTable.GetString(2080374)).SummaryItem.DisplayFormat = StringTable.GetString(2080406) Then
                    maingridview.Columns(StringTable.GetString(2080426)).SummaryItem.DisplayFormat = StringTable.GetString(2080458)
                End If
            End If
        End If

        ftDevExpressGridViewReset(maingridview, StringTable.GetString(2080474), gblClsLogin.UserID, gblstrCurrencySymbol)
    End Sub
    ''' <summary>
    ''' Every parameter is passed ByRef, so GetCustomerProfitabilitySummary receives the caller's
    ''' own variables.
    ''' </summary>
    Public Sub RunReportRS018(ByRef m_strMasterwhereclause As String, ByRef m_strDetailwhereclause As String, ByRef m_strReferenceDate As String, ByRef m_strUnitCostField As String, ByRef m_strUnitCost As String)
        Dim objDataView As DataView
        Dim oDataViewManager As DataViewManager
        ' Clears the old columns first so that PopulateColumns below builds them only from the new
        ' table.
        gv.Columns.Clear()
        m_OutputDataSet = Nothing
        ' A fresh DataSet is passed in and filled by the call below; the earlier one is dropped.
        m_OutputDataSet = New DataSet
        objclsReports = New clsReports
        If m_strMasterwhereclause.Trim = String.Empty Then
            ' Both branches make the same call, so whether the master clause is blank does not
            ' change the request.
            objclsReports.GetCustomerProfitabilitySummary(gblClsConnection, gblstrCurrencySymbol, m_OutputDataSet, m_strUnitCost, m_strUnitCostField, m_strReferenceDate, m_strMasterwhereclause, m_strDetailwhereclause, -1)
        Else
            objclsReports.GetCustomerProfitabilitySummary(gblClsConnection, gblstrCurrencySymbol, m_OutputDataSet, m_strUnitCost, m_strUnitCostField, m_strReferenceDate, m_strMasterwhereclause, m_strDetailwhereclause, -1)
        End If

        ' If there is no DataSet or it has no tables, the method returns with gv's columns already
        ' cleared and never calls the formatter.
        If m_OutputDataSet Is Nothing Then
            Exit Sub
        Else
            If m_OutputDataSet.Tables.Count = 0 Then
                Exit Sub
            End If

            oDataViewManager = New DataViewManager(m_OutputDataSet)
            ' The view is created through a DataViewManager for table 0; any further tables in the
            ' result are not shown.
            objDataView = oDataViewManager.CreateDataView(m_OutputDataSet.Tables(0))
            gc.DataSource = objDataView

            ' Columns are generated from the table schema before formatting, because the formatter
            ' finds columns by name.
            gv.PopulateColumns(m_OutputDataSet.Tables(0))
            ' Runs last so that summary values read during formatting come from the rows that were
            ' just bound.
            FormatReportgridViewRS018(gv)

        End If
    End Sub
    ''' <summary>
    ''' Has the same structure as FormatReportgridViewRS014 but uses its own string-table keys and
    ''' has no block for the gblstrCommercialSQFTCBMDecimalPoint setting.
    ''' </summary>
    Public Sub FormatReportgridViewRS018(ByRef maingridview As GridView)
        ' Paired with ftDevExpressGridViewReset at the end; both use the same user ID and currency
        ' symbol.
        ftDevExpressGridView(maingridview, StringTable.GetString(2080532), gblClsLogin.UserID, gblstrCurrencySymbol)
        If maingridview.Columns(StringTable.GetString(2080598)) IsNot Nothing Then
            maingridview.Columns(StringTable.GetString(2080612)).DisplayFormat.FormatType = FormatType.Numeric
            ' The decimal places come from gblstrProfitabilityDecimalPoint, spliced between the
            ' string-table prefix and suffix.
            maingridview.Columns(StringTable.GetString(2080626)).DisplayFormat.FormatString = StringTable.GetString(2080640) & gblstrProfitabilityDecimalPoint & StringTable.GetString(2080650)
        End If
        If maingridview.Columns(StringTable.GetString(2080656)) IsNot Nothing Then
            maingridview.Columns(StringTable.GetString(2080668)).DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns(StringTable.GetString(2080680)).DisplayFormat.FormatString = StringTable.GetString(2080692) & gblstrProfitabilityDecimalPoint & StringTable.GetString(2080702)
        End If
        If maingridview.Columns(StringTable.GetString(2080708)) IsNot Nothing Then
            maingridview.Columns(StringTable.GetString(2080736)).DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns(StringTable.GetString(2080764)).DisplayFormat.FormatString = StringTable.GetString(2080792) & gblstrProfitabilityDecimalPoint & StringTable.GetString(2080802)
        End If
        If maingridview.Columns(StringTable.GetString(2080808)) IsNot Nothing Then
            maingridview.Columns(StringTable.GetString(2080840)).DisplayFormat.FormatType = FormatType.Numeric
            ' This format string comes entirely from the string table and ignores the global
            ' decimal setting.
            maingridview.Columns(StringTable.GetString(2080872)).DisplayFormat.FormatString = StringTable.GetString(2080904)
        End If
        ' The footer has to be visible for the Sum and percentage summaries below to appear.
        maingridview.OptionsView.ShowFooter = True

        ' Each Sum block is skipped when its guard column is missing from the result set.
        If maingridview.Columns(StringTable.GetString(2080920)) IsNot Nothing Then
            maingridview.Columns(StringTable.GetString(2080934)).SummaryItem.FieldName = StringTable.GetString(2080948)
            maingridview.Columns(StringTable.GetString(2080962)).SummaryItem.SummaryType = SummaryItemType.Sum
            maingridview.Columns(StringTable.GetString(2080976)).SummaryItem.DisplayFormat = StringTable.GetString(2080990) & gblstrProfitabilityDecimalPoint & StringTable.GetString(2081000)
        End If
        If maingridview.Columns(StringTable.GetString(2081006)) IsNot Nothing Then
            maingridview.Columns(StringTable.GetString(2081018)).SummaryItem.FieldName = StringTable.GetString(2081030)
            maingridview.Columns(StringTable.GetString(2081042)).SummaryItem.SummaryType = SummaryItemType.Sum
            maingridview.Columns(StringTable.GetString(2081054)).SummaryItem.DisplayFormat = StringTable.GetString(2081066) & gblstrProfitabilityDecimalPoint & StringTable.GetString(2081076)
        End If
        If maingridview.Columns(StringTable.GetString(2081082)) IsNot Nothing Then
            maingridview.Columns(StringTable.GetString(2081110)).SummaryItem.FieldName = StringTable.GetString(2081138)
            maingridview.Columns(StringTable.GetString(2081166)).SummaryItem.SummaryType = SummaryItemType.Sum
            maingridview.Columns(StringTable.GetString(2081194)).SummaryItem.DisplayFormat = StringTable.GetString(2081222) & gblstrProfitabilityDecimalPoint & StringTable.GetString(2081232)
        End If
        If maingridview.Columns(StringTable.GetString(2081238)) IsNot Nothing Then
            ' The percentage is computed only when the divisor's summary differs from the number
            ' parsed from the string table, and that test runs before the division.
            If CDbl(maingridview.Columns(StringTable.GetString(2081270)).SummaryItem.SummaryValue) <> CDbl(StringTable.GetString(2081298)) Then
                maingridview.Columns(StringTable.GetString(2081304)).SummaryItem.FieldName = StringTable.GetString(2081336)
                maingridview.Columns(StringTable.GetString(2081368)).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Custom
                ' Divides one summary value by another and multiplies by 100. For example, 40 over
                ' 160 gives 25. The result is stored as fixed display text, so it is not updated
                ' automatically when the rows change.
                maingridview.Columns(StringTable.GetString(2081400)).SummaryItem.DisplayFormat = Format((CDbl(maingridview.Columns(StringTable.GetString(2081432)).SummaryItem.SummaryValue) / CDbl(maingridview.Columns(StringTable.GetString(2081460)).SummaryItem.SummaryValue)) * 100, StringTable.GetString(2081474))
                ' A particular formatted result is swapped for alternative display text.
                If maingridview.Columns(StringTable.GetString(2081490)).SummaryItem.DisplayFormat = StringTable.GetString(2081522) Then
                    maingridview.Columns(StringTable.GetString(2081542)).SummaryItem.DisplayFormat = StringTable.GetString(2081574)
                End If
            End If
        End If
        ' Called with this report's own string-table key, matching the opening
        ' ftDevExpressGridView call.
        ftDevExpressGridViewReset(maingridview, StringTable.GetString(2081590), gblClsLogin.UserID, gblstrCurrencySymbol)
    End Sub
End Class

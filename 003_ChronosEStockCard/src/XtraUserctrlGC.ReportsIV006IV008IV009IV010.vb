' Loads inventory report data into the control's shared grid (gc and gv) and sets how each
' report's columns display. Each RunReport method clears the view's columns, creates a fresh
' DataSet in m_dtsReports and has a new clsReports instance fill it. It then binds a view of the
' first table, generates columns from that table and calls the matching FormatReportgridView
' method. The format methods apply numeric, date or custom display patterns taken from global
' settings and add footer and group summaries. They call InitGridColumns and InitGridLayout with a
' report key, the current user ID and the location. Because the grid and dataset are fields shared
' by all reports, each run replaces the previous report's data and columns.
Option Strict Off
Option Explicit On

Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Replaced by a new instance at the start of every report run, so no state carries over
    ''' between runs.
    ''' </summary>
    Dim m_objReports As clsReports
    ''' <summary>
    ''' Shared by every RunReport method. Each run sets it to a new DataSet before filling it, so
    ''' only the most recent report's data is held here.
    ''' </summary>
    Dim m_dtsReports As DataSet

#Region "METHODS"


#Region "INVENTORY MODULE REPORTS"



#Region "CALL REPORT"

    Sub RunReportIV006(ByRef m_strMasterwhereclause As String, ByRef m_strDetailwhereclause As String, ByRef m_strReferenceDate As String, ByRef m_strUnitCurrencyField As String, ByRef m_strUnitCostField As String)
        ' Clearing first means PopulateColumns below builds a column set for the new table alone,
        ' instead of adding to the previous report's columns.
        gv.Columns.Clear()
        m_dtsReports = Nothing
        m_dtsReports = New DataSet

        Dim m_dtvReports As DataView
        Dim m_datViewManager As DataViewManager

        m_objReports = New clsReports
        If m_strMasterwhereclause.Trim = String.Empty Then
            m_objReports.GetInventoryHolding(g_strPersonnelID, g_strCurrLocation, m_dtsReports, m_strReferenceDate, m_strUnitCurrencyField, m_strUnitCostField, m_strMasterwhereclause, -1)
        Else
            m_objReports.GetInventoryHolding(g_strPersonnelID, g_strCurrLocation, m_dtsReports, m_strReferenceDate, m_strUnitCurrencyField, m_strUnitCostField, m_strMasterwhereclause, -1)
        End If
        If Not m_dtsReports Is Nothing Then
            ' Returning here leaves the view with no columns. gc.DataSource is not reset, so it
            ' still points at whatever was bound before.
            If m_dtsReports.Tables.Count = 0 Then Exit Sub
            m_datViewManager = New DataViewManager(m_dtsReports)
            ' Only Tables(0) is shown, even when the fill returns more than one table.
            m_dtvReports = m_datViewManager.CreateDataView(m_dtsReports.Tables(0))
            gc.DataSource = m_dtvReports

            ' PopulateColumns creates one column per field in table order.
            ' FormatReportgridViewIV006 relies on this order when it addresses columns by
            ' position.
            gv.PopulateColumns(m_dtsReports.Tables(0))
            FormatReportgridViewIV006(gv)
        End If
    End Sub

#End Region

#Region "FORMAT REPORT"


    ''' <summary>
    ''' Gives every column a numeric costing format except six excluded field names, then gives one
    ''' column the price pattern instead. It adds summed footers to a fixed range of column
    ''' positions.
    ''' </summary>
    Sub FormatReportgridViewIV006(ByRef maingridview As GridView)

        Dim col As Integer

        For col = 0 To maingridview.Columns.Count - 1
            ' VB's And does not short-circuit, so all six comparisons run for every column. A
            ' column is formatted only if its field name matches none of the six.
            If maingridview.Columns(col).FieldName <> StringTable.GetString(2048938) And maingridview.Columns(col).FieldName <> StringTable.GetString(2048950) And maingridview.Columns(col).FieldName <> StringTable.GetString(2048976) And maingridview.Columns(col).FieldName <> StringTable.GetString(2048988) And maingridview.Columns(col).FieldName <> StringTable.GetString(2048998) And maingridview.Columns(col).FieldName <> StringTable.GetString(2049018) Then
                maingridview.Columns(col).DisplayFormat.FormatType = FormatType.Numeric
                ' The format string is the costing pattern between two fixed strings, so changing
                ' g_CostingNumberPattern changes every formatted column.
                maingridview.Columns(col).DisplayFormat.FormatString = StringTable.GetString(2049044) & g_CostingNumberPattern & StringTable.GetString(2049054)
            End If
        Next
        ' This runs after the loop, so for its column the price pattern replaces the costing
        ' pattern set above.
        If Not maingridview.Columns(StringTable.GetString(2049060)) Is Nothing Then
            maingridview.Columns(StringTable.GetString(2049086)).DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns(StringTable.GetString(2049112)).DisplayFormat.FormatString = StringTable.GetString(2049138) & g_PriceNumberPattern & StringTable.GetString(2049148)
        End If
        ''Gridview Appearance
        maingridview.OptionsView.ShowFooter = True
        ' Positions 9 through 15 inclusive, seven columns, each get a Sum footer and cannot be
        ' dragged. Which fields are summed therefore depends entirely on the field order of the
        ' returned table.
        For col = 9 To 15
            If Not maingridview.Columns(col) Is Nothing Then
                maingridview.Columns(col).SummaryItem.FieldName = maingridview.Columns(col).FieldName
                maingridview.Columns(col).SummaryItem.SummaryType = SummaryItemType.Sum
                maingridview.Columns(col).SummaryItem.DisplayFormat = StringTable.GetString(2049154)
                maingridview.Columns(col).OptionsColumn.AllowMove = False
            End If
        Next

        Call InitGridLayout(maingridview, StringTable.GetString(2049170), g_objCurrentUser.UserID, g_strCurrLocation)

    End Sub

#End Region


    ''' <summary>
    ''' Same flow as RunReportIV006, but the data comes from GetCustomizeDailyReport and only the
    ''' master where clause is passed through.
    ''' </summary>
    Sub RunReportIV008(ByRef m_strMasterwhereclause As String, ByRef m_strDetailwhereclause As String)
        gv.Columns.Clear()

        m_dtsReports = Nothing
        m_dtsReports = New DataSet

        Dim m_dtvReports As DataView
        Dim m_datViewManager As DataViewManager

        m_objReports = New clsReports
        If m_strMasterwhereclause.Trim = String.Empty Then
            m_objReports.GetCustomizeDailyReport(g_strPersonnelID, g_strCurrLocation, m_dtsReports, m_strMasterwhereclause, -1)
        Else
            m_objReports.GetCustomizeDailyReport(g_strPersonnelID, g_strCurrLocation, m_dtsReports, m_strMasterwhereclause, -1)
        End If
        If Not m_dtsReports Is Nothing Then
            ' This method tests for one named table rather than a table count. DataTableCollection
            ' returns Nothing for an unknown name, which ends the method. The binding below still
            ' uses Tables(0) by position.
            If m_dtsReports.Tables(StringTable.GetString(2049212)) Is Nothing Then Exit Sub
            m_datViewManager = New DataViewManager(m_dtsReports)
            m_dtvReports = m_datViewManager.CreateDataView(m_dtsReports.Tables(0))
            gc.DataSource = m_dtvReports

            gv.PopulateColumns(m_dtsReports.Tables(0))
            FormatReportgridViewIV008(gv)
        End If
    End Sub

    ''' <summary>
    ''' Groups rows by one column, adds three group summaries, applies saved column settings, sets
    ''' display formats and footer summaries, then calls InitGridLayout. Each step runs only if the
    ''' column it names exists in the populated view.
    ''' </summary>
    Sub FormatReportgridViewIV008(ByRef maingridview As GridView)
        
        ''Groupfooter
        maingridview.GroupFooterShowMode = GroupFooterShowMode.VisibleAlways
        ''Gridgroup
        If Not maingridview.Columns(StringTable.GetString(2049240)) Is Nothing Then
            ' GroupIndex 0 makes this the outermost grouping level.
            ' GroupFooterShowMode.VisibleAlways, set above, keeps the group footers visible that
            ' show the summaries added next.
            maingridview.Columns(StringTable.GetString(2049252)).GroupIndex = 0
        End If
        ''Gridgroup Summary
        ' Clearing first keeps group summaries from being added again each time the report is
        ' rerun on the same view.
        maingridview.GroupSummary.Clear()
        If Not maingridview.Columns(StringTable.GetString(2049264)) Is Nothing Then
            Dim m_gridgroupsummaryitem As New GridGroupSummaryItem
            m_gridgroupsummaryitem.FieldName = StringTable.GetString(2049274)
            m_gridgroupsummaryitem.SummaryType = SummaryItemType.Sum
            ' ShowInGroupColumnFooter puts the group's sum under the named column in each group
            ' footer, rather than in the group row.
            m_gridgroupsummaryitem.ShowInGroupColumnFooter = maingridview.Columns(StringTable.GetString(2049284))
            maingridview.GroupSummary.Add(m_gridgroupsummaryitem)
        End If
        If Not maingridview.Columns(StringTable.GetString(2049294)) Is Nothing Then
            Dim m_gridgroupsummaryitem As New GridGroupSummaryItem
            m_gridgroupsummaryitem.FieldName = StringTable.GetString(2049312)
            m_gridgroupsummaryitem.SummaryType = SummaryItemType.Sum
            m_gridgroupsummaryitem.ShowInGroupColumnFooter = maingridview.Columns(StringTable.GetString(2049330))
            maingridview.GroupSummary.Add(m_gridgroupsummaryitem)
        End If
        If Not maingridview.Columns(StringTable.GetString(2049348)) Is Nothing Then
            Dim m_gridgroupsummaryitem As New GridGroupSummaryItem
            m_gridgroupsummaryitem.FieldName = StringTable.GetString(2049374)
            ' With SummaryItemType.Custom the grid calculates nothing itself. The displayed value
            ' is whatever a CustomSummaryCalculate handler on the view supplies.
            m_gridgroupsummaryitem.SummaryType = SummaryItemType.Custom
            m_gridgroupsummaryitem.DisplayFormat = StringTable.GetString(2049400)
            m_gridgroupsummaryitem.ShowInGroupColumnFooter = maingridview.Columns(StringTable.GetString(2049422))
            maingridview.GroupSummary.Add(m_gridgroupsummaryitem)
        End If

        ' InitGridColumns runs after the group summaries are built and before the display formats
        ' below are set.
        Call InitGridColumns(maingridview, StringTable.GetString(2049448), g_objCurrentUser.UserID, g_strCurrLocation)

        ''Gridview Appearance
        If Not maingridview.Columns(StringTable.GetString(2049478)) Is Nothing Then
            maingridview.Columns(StringTable.GetString(2049496)).DisplayFormat.FormatType = FormatType.Numeric
        End If
        If Not maingridview.Columns(StringTable.GetString(2049514)) Is Nothing Then
            maingridview.Columns(StringTable.GetString(2049540)).DisplayFormat.FormatType = FormatType.Custom
            ' Custom format type with g_5DigitNumericPattern as the pattern. The debit quantity
            ' block below uses the same pattern.
            maingridview.Columns(StringTable.GetString(2049566)).DisplayFormat.FormatString = g_5DigitNumericPattern
        End If

        'Debit Quantity format
        If Not maingridview.Columns(StringTable.GetString(2049592)) Is Nothing Then
            maingridview.Columns(StringTable.GetString(2049632)).DisplayFormat.FormatType = FormatType.Custom
            maingridview.Columns(StringTable.GetString(2049672)).DisplayFormat.FormatString = g_5DigitNumericPattern
        End If

        ''Gridview Summary
        maingridview.OptionsView.ShowFooter = True
        If Not maingridview.Columns(StringTable.GetString(2049712)) Is Nothing Then
            maingridview.Columns(StringTable.GetString(2049738)).SummaryItem.FieldName = StringTable.GetString(2049764)
            ' This total footer is also Custom, so its value likewise depends on a
            ' CustomSummaryCalculate handler.
            maingridview.Columns(StringTable.GetString(2049790)).SummaryItem.SummaryType = SummaryItemType.Custom
            maingridview.Columns(StringTable.GetString(2049816)).SummaryItem.DisplayFormat = StringTable.GetString(2049842)
        End If
        ' This GroupSummary.Add overload takes the type, field, footer column and format. Passing
        ' Nothing as the column shows the sum in the group row instead of under a column. The
        ' format wraps g_PriceNumberPattern in two fixed strings.
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, StringTable.GetString(2049868), Nothing, StringTable.GetString(2049878) & g_PriceNumberPattern & StringTable.GetString(2049898))
        If Not maingridview.Columns(StringTable.GetString(2049906)) Is Nothing Then
            maingridview.Columns(StringTable.GetString(2049916)).SummaryItem.FieldName = StringTable.GetString(2049926)
            maingridview.Columns(StringTable.GetString(2049936)).SummaryItem.SummaryType = SummaryItemType.Sum
        End If
        If Not maingridview.Columns(StringTable.GetString(2049946)) Is Nothing Then
            maingridview.Columns(StringTable.GetString(2049964)).SummaryItem.FieldName = StringTable.GetString(2049982)
            maingridview.Columns(StringTable.GetString(2050000)).SummaryItem.SummaryType = SummaryItemType.Sum
        End If

        Call InitGridLayout(maingridview, StringTable.GetString(2050018), g_objCurrentUser.UserID, g_strCurrLocation)
    End Sub

    ''' <summary>
    ''' Same flow as RunReportIV006. GetDailyStock receives the reference date and both the master
    ''' and detail where clauses.
    ''' </summary>
    Sub RunReportIV009(ByRef m_strMasterwhereclause As String, ByRef m_strDetailwhereclause As String, ByRef m_strReferenceDate As String)
        gv.Columns.Clear()
        m_dtsReports = Nothing
        m_dtsReports = New DataSet

        Dim m_dtvReports As DataView
        Dim m_datViewManager As DataViewManager

        m_objReports = New clsReports
        If m_strMasterwhereclause.Trim = String.Empty Then
            m_objReports.GetDailyStock(g_strPersonnelID, g_strCurrLocation, m_dtsReports, m_strReferenceDate, m_strMasterwhereclause, m_strDetailwhereclause, -1)
        Else
            m_objReports.GetDailyStock(g_strPersonnelID, g_strCurrLocation, m_dtsReports, m_strReferenceDate, m_strMasterwhereclause, m_strDetailwhereclause, -1)
        End If

        If Not m_dtsReports Is Nothing Then
            If m_dtsReports.Tables.Count = 0 Then Exit Sub

            m_datViewManager = New DataViewManager(m_dtsReports)
            m_dtvReports = m_datViewManager.CreateDataView(m_dtsReports.Tables(0))
            gc.DataSource = m_dtvReports

            gv.PopulateColumns(m_dtsReports.Tables(0))
            FormatReportgridViewIV009(gv)
        End If
    End Sub

    ''' <summary>
    ''' Here InitGridColumns runs first, before any formatting. This order differs from IV008, where
    ''' it follows the group summaries.
    ''' </summary>
    Sub FormatReportgridViewIV009(ByRef maingridview As GridView)
        Call InitGridColumns(maingridview, StringTable.GetString(2050048), g_objCurrentUser.UserID, g_strCurrLocation)

        If Not maingridview.Columns(StringTable.GetString(2050086)) Is Nothing Then
            maingridview.Columns(StringTable.GetString(2050114)).DisplayFormat.FormatType = FormatType.DateTime
            ' g_strReportDateDisplay is used directly as the date format string for this column.
            maingridview.Columns(StringTable.GetString(2050142)).DisplayFormat.FormatString = g_strReportDateDisplay
        End If

        ''Gridview Summary
        maingridview.OptionsView.ShowFooter = True
        ' Clearing before adding keeps a rerun on the same view from stacking duplicate group
        ' sums.
        maingridview.GroupSummary.Clear()
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, StringTable.GetString(2050170), Nothing, StringTable.GetString(2050186) & g_PriceNumberPattern & StringTable.GetString(2050224))
        ' Both sums use Nothing as the footer column, so they show in the group row and are
        ' formatted with the price pattern.
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, StringTable.GetString(2050232), Nothing, StringTable.GetString(2050250) & g_PriceNumberPattern & StringTable.GetString(2050290))

        ' Unlike IV006 and IV008, the currency, amount, cost and value formats below are set after
        ' InitGridLayout.
        Call InitGridLayout(maingridview, StringTable.GetString(2050298), g_objCurrentUser.UserID, g_strCurrLocation)

        '''Currency format
        If Not maingridview.Columns(StringTable.GetString(2050336)) Is Nothing Then
            maingridview.Columns(StringTable.GetString(2050352)).DisplayFormat.FormatType = FormatType.Numeric
            ' The format is a fixed prefix, g_stringiCurrencyNumericSetting converted with CStr,
            ' and a fixed suffix. The amount, cost and value blocks below build their formats the
            ' same way from the same setting.
            maingridview.Columns(StringTable.GetString(2050368)).DisplayFormat.FormatString = StringTable.GetString(2050384) & CStr(g_stringiCurrencyNumericSetting) & StringTable.GetString(2050396)
        End If

        '''Amount format
        If Not maingridview.Columns(StringTable.GetString(2050402)) Is Nothing Then
            maingridview.Columns(StringTable.GetString(2050420)).DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns(StringTable.GetString(2050438)).DisplayFormat.FormatString = StringTable.GetString(2050456) & CStr(g_stringiCurrencyNumericSetting) & StringTable.GetString(2050468)
        End If

        '''Cost format
        If Not maingridview.Columns(StringTable.GetString(2050474)) Is Nothing Then
            maingridview.Columns(StringTable.GetString(2050504)).DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns(StringTable.GetString(2050534)).DisplayFormat.FormatString = StringTable.GetString(2050564) & CStr(g_stringiCurrencyNumericSetting) & StringTable.GetString(2050576)
        End If

        '''Value format
        If Not maingridview.Columns(StringTable.GetString(2050582)) Is Nothing Then
            maingridview.Columns(StringTable.GetString(2050612)).DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns(StringTable.GetString(2050642)).DisplayFormat.FormatString = StringTable.GetString(2050672) & CStr(g_stringiCurrencyNumericSetting) & StringTable.GetString(2050684)
        End If
    End Sub

    ''' <summary>
    ''' Only calls InitGridColumns with its report key. It sets no display formats or summaries and
    ''' does not call InitGridLayout.
    ''' </summary>
    Sub FormatReportGridViewIV010(ByRef maingridview As GridView)
        Call InitGridColumns(maingridview, StringTable.GetString(2050690), g_objCurrentUser.UserID, g_strCurrLocation)
    End Sub
#End Region


#End Region

End Class

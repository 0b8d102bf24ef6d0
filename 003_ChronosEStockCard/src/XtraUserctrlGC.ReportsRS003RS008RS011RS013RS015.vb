' Loads and formats the grids for several stock reports. Each RunReport method follows the same
' path: it clears the columns, builds a new DataSet and clsReports, has clsReports fill mdsGC,
' binds the first table through a DataView, generates columns from that table, and then passes gv
' to the matching FormatReportgridView method. Every format method shown starts with fxFormatGrid
' and ends with DoCustomFormatting. Report-specific formats, footers and editability are set
' between those two calls. mdsGC and goRptSelection are shared by all the run methods and are
' replaced on every run.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils.Frames
Imports DevExpress.Utils.Paint
Imports DevExpress.XtraTab
Imports DevExpress.XtraTab.ViewInfo

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Report data source, created anew at the start of each run method, so no object state carries
    ''' over from one report call to the next.
    ''' </summary>
    Dim goRptSelection As clsReports
    ''' <summary>
    ''' Filled by the clsReports call; only its first table is ever displayed.
    ''' </summary>
    Dim mdsGC As System.Data.DataSet

#Region "Stock Balance Report Functions"

    ''' <summary>
    ''' Format Report - RS015
    ''' </summary>
    ''' <param name="maingridview"></param>
    ''' <remarks></remarks>
    Public Sub FormatReportgridViewRS015(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)

        ' Called before the per-column settings below, so those settings are applied on top of
        ' whatever it sets.
        fxFormatGrid(maingridview, REPORT_ID, goCurrentUser.UserID, gsProject)

        ' Each column setting is guarded because the columns come from the query result; a column
        ' that is absent is skipped instead of raising a NullReferenceException.
        If maingridview.Columns("Sales Amount") IsNot Nothing Then
            maingridview.Columns("Sales Amount").DisplayFormat.FormatType = FormatType.Numeric
            ' Builds the format string by joining the currency symbol, the value format and a
            ' trailing space.
            maingridview.Columns("Sales Amount").DisplayFormat.FormatString = gsCurrSymbol & gsValueFormat & " "
        End If

        ' The footer must be visible or the Sum summary set next is never displayed.
        maingridview.OptionsView.ShowFooter = True

        If maingridview.Columns("Sales Amount") IsNot Nothing Then
            ' Totals the column over all rows in the footer, using the same currency format as the
            ' cells.
            maingridview.Columns("Sales Amount").SummaryItem.FieldName = "Sales Amount"
            maingridview.Columns("Sales Amount").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("Sales Amount").SummaryItem.DisplayFormat = gsCurrSymbol & gsValueFormat & " "
        End If

        ''When ever call format report function - need call back grid fotmatting function (last line of format report)
        DoCustomFormatting(maingridview, REPORT_ID, goCurrentUser.UserID, gsProject)
    End Sub

    ''' <summary>
    ''' Run Report - RS015
    ''' </summary>
    ''' <param name="m_strMasterwhereclause"></param>
    ''' <param name="m_strMasterwhereclause2"></param>
    ''' <remarks></remarks>
    Public Sub RunReportRS015Details(ByRef m_strMasterwhereclause As String, ByRef m_strMasterwhereclause2 As String)

        ' Clearing first drops the previous report's columns; if the fill returns no table, the
        ' method exits and leaves no columns.
        gv.Columns.Clear()
        mdsGC = Nothing
        ' A new dataset on every run keeps tables from an earlier report out of this one.
        mdsGC = New System.Data.DataSet
        goRptSelection = New clsReports

        ' Trim is called on the master clause, so it must not be Nothing; an empty or blank clause
        ' is accepted.
        If m_strMasterwhereclause.Trim = String.Empty Then
            ' mdsGC is filled by clsReports; both where clauses are passed through unchanged.
            Call goRptSelection.GetSalesBySalespersonDetails(gnAppRef, gsProject, mdsGC, m_strMasterwhereclause, m_strMasterwhereclause2, -1)
        Else
            Call goRptSelection.GetSalesBySalespersonDetails(gnAppRef, gsProject, mdsGC, m_strMasterwhereclause, m_strMasterwhereclause2, -1)
        End If

        If Not mdsGC Is Nothing Then
            ' Exits when the fill produced no table; gc keeps its earlier DataSource but gv has no
            ' columns.
            If mdsGC.Tables.Count = 0 Then Exit Sub
            ' The DataViewManager covers the whole dataset, but only Tables(0) is shown and any
            ' further tables are ignored.
            Dim dvmGCSales As New DataViewManager(mdsGC)
            Dim dvGCSales As DataView = dvmGCSales.CreateDataView(mdsGC.Tables(0))
            gc.DataSource = dvGCSales
            ' Columns are generated from the table schema, so the names the format method looks up
            ' depend on the column aliases the query returns.
            gv.PopulateColumns(mdsGC.Tables(0))
            ' Formatting has to come after PopulateColumns because it finds columns by name.
            FormatReportgridViewRS015Details(gv)
            ' Set after formatting, so the grid is read-only whatever the format step left in
            ' place.
            gv.OptionsBehavior.Editable = False
            DoGridStandard(gv)
            lblRemark.Visible = True
            lblRemark.Text = "Note: The data display here is captured at the time of report generation and not real-time."
        End If

    End Sub

    ''' <summary>
    ''' Format Report - RS015 Details
    ''' </summary>
    ''' <param name="maingridview"></param>
    ''' <remarks></remarks>
    Public Sub FormatReportgridViewRS015Details(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)

        fxFormatGrid(maingridview, REPORT_ID, goCurrentUser.UserID, gsProject)

        ' Cleared first so that formatting the same view again does not add duplicate group
        ' summaries.
        maingridview.GroupSummary.Clear()
        ' Group rows show a sum of lngItemStockID. For example, if gsSumLabel is "Total" and
        ' gsValueFormat is "n2", the format becomes "[Total={0:n2}]", so gsValueFormat is placed
        ' where a format specifier goes.
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "lngItemStockID", Nothing, "[" & gsSumLabel & "={0:" & gsValueFormat & "}]")

        '---------------------- Default Formatting ----------------------

        If maingridview.Columns("Hidden Number") IsNot Nothing Then
            ' The column stays in the data source but is not displayed.
            maingridview.Columns("Hidden Number").Visible = False
        End If

        If maingridview.Columns("Unit Cost") IsNot Nothing Then
            maingridview.Columns("Unit Cost").DisplayFormat.FormatType = FormatType.Numeric
            ' Unit cost uses its own format, with no currency symbol added in front.
            maingridview.Columns("Unit Cost").DisplayFormat.FormatString = gsUnitCostFormat
        End If
        If maingridview.Columns("Closing Quantity") IsNot Nothing Then
            maingridview.Columns("Closing Quantity").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("Closing Quantity").DisplayFormat.FormatString = gsCurrSymbol & gsQtyFormat & " "
        End If

        If maingridview.Columns("Balance Value") IsNot Nothing Then
            maingridview.Columns("Balance Value").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("Balance Value").DisplayFormat.FormatString = gsCurrSymbol & gsValueFormat & " "
        End If

        If maingridview.Columns("Quantity") IsNot Nothing Then
            maingridview.Columns("Quantity").DisplayFormat.FormatType = FormatType.Numeric
            ' Uses the standard n2 specifier: two decimals with group separators, so 1234.5 shows
            ' as 1,234.50 under an en-US culture.
            maingridview.Columns("Quantity").DisplayFormat.FormatString = "{0:n2}"
        End If

        If maingridview.Columns("Sales Amount") IsNot Nothing Then
            maingridview.Columns("Sales Amount").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("Sales Amount").DisplayFormat.FormatString = gsCurrSymbol & gsValueFormat & " "
        End If

        maingridview.OptionsView.ShowFooter = True

        ' Only Closing Quantity gets a footer total here; Sales Amount gets a display format but
        ' no footer sum.
        If maingridview.Columns("Closing Quantity") IsNot Nothing Then
            maingridview.Columns("Closing Quantity").SummaryItem.FieldName = "Closing Quantity"
            maingridview.Columns("Closing Quantity").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("Closing Quantity").SummaryItem.DisplayFormat = gsCurrSymbol & gsQtyFormat & " "
        End If

        '----------------------------------------------------------------

        ''When ever call format report function - need call back grid fotmatting function (last line of format report)
        DoCustomFormatting(maingridview, REPORT_ID, goCurrentUser.UserID, gsProject)
    End Sub

    ''' <summary>
    ''' Run Report - RS008
    ''' </summary>
    ''' <param name="m_strMasterwhereclause"></param>
    ''' <remarks></remarks>
    Public Sub RunReportRS008(ByRef m_strMasterwhereclause As String)
        ' Same load sequence as RS015 details, with only the master clause sent to
        ' GetLocationMasterMainteneance.
        gv.Columns.Clear()
        mdsGC = Nothing
        mdsGC = New System.Data.DataSet
        goRptSelection = New clsReports

        If m_strMasterwhereclause.Trim = String.Empty Then
            Call goRptSelection.GetLocationMasterMainteneance(gnAppRef, gsProject, mdsGC, m_strMasterwhereclause, -1)
        Else
            Call goRptSelection.GetLocationMasterMainteneance(gnAppRef, gsProject, mdsGC, m_strMasterwhereclause, -1)
        End If

        If Not mdsGC Is Nothing Then
            If mdsGC.Tables.Count = 0 Then Exit Sub
            Dim dvmGCSales As New DataViewManager(mdsGC)
            Dim dvGCSales As DataView = dvmGCSales.CreateDataView(mdsGC.Tables(0))
            gc.DataSource = dvGCSales
            gv.PopulateColumns(mdsGC.Tables(0))
            ' No Editable=False or DoGridStandard call follows, so the editability set by the
            ' format method stays in effect.
            FormatReportgridViewRS008(gv)
            lblRemark.Visible = True
            lblRemark.Text = "Note: The data display here is captured at the time of report generation and not real-time."
        End If
    End Sub

    ''' <summary>
    ''' Format Report - RS008
    ''' </summary>
    ''' <param name="maingridview"></param>
    ''' <remarks></remarks>
    Public Sub FormatReportgridViewRS008(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)

        fxFormatGrid(maingridview, REPORT_ID, goCurrentUser.UserID, gsProject)
        ' Editor buttons are shown in cells at all times, not only when a cell is focused.
        maingridview.ShowButtonMode = ShowButtonModeEnum.ShowAlways
        ' The view is made editable as a whole and then every column is locked, so only the
        ' columns re-enabled afterwards accept edits.
        maingridview.OptionsBehavior.Editable = True
        Dim i As Integer

        For i = 0 To maingridview.Columns.Count - 1
            maingridview.Columns(i).OptionsColumn.AllowEdit = False
        Next

        ' These lookups are not guarded, so the result must contain Location Description and
        ' Location Code columns or a NullReferenceException is raised.
        maingridview.Columns("Location Description").OptionsColumn.AllowEdit = True
        ' Location Code is already locked by the loop above; ReadOnly also keeps its value from
        ' being changed.
        maingridview.Columns("Location Code").OptionsColumn.ReadOnly = True

        ''When ever call format report function - need call back grid fotmatting function (last line of format report)
        DoCustomFormatting(maingridview, REPORT_ID, goCurrentUser.UserID, gsProject)
    End Sub

    ''' <summary>
    ''' Run Report - RS003
    ''' </summary>
    ''' <param name="m_strMasterwhereclause"></param>
    ''' <remarks></remarks>
    Public Sub RunReportRS003(ByRef m_strMasterwhereclause As String)
        ' Same load sequence, with only the master clause passed to GetItemFixedLocation.
        gv.Columns.Clear()
        mdsGC = Nothing
        mdsGC = New System.Data.DataSet
        goRptSelection = New clsReports
        If m_strMasterwhereclause.Trim = String.Empty Then
            Call goRptSelection.GetItemFixedLocation(gnAppRef, gsProject, mdsGC, m_strMasterwhereclause, -1)
        Else
            Call goRptSelection.GetItemFixedLocation(gnAppRef, gsProject, mdsGC, m_strMasterwhereclause, -1)
        End If

        If Not mdsGC Is Nothing Then
            If mdsGC.Tables.Count = 0 Then Exit Sub
            Dim dvmGCSales As New DataViewManager(mdsGC)
            Dim dvGCSales As DataView = dvmGCSales.CreateDataView(mdsGC.Tables(0))
            gc.DataSource = dvGCSales
            gv.PopulateColumns(mdsGC.Tables(0))
            FormatReportgridViewRS003(gv)
            lblRemark.Visible = True
            lblRemark.Text = "Note: The data display here is captured at the time of report generation and not real-time."
        End If

    End Sub

    ''' <summary>
    ''' Format Report - RS003
    ''' </summary>
    ''' <param name="maingridview"></param>
    ''' <remarks></remarks>
    Public Sub FormatReportgridViewRS003(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)

        ' RS003 has no column-specific settings, so the two shared formatting calls run one after
        ' the other.
        fxFormatGrid(maingridview, REPORT_ID, goCurrentUser.UserID, gsProject)

        ''When ever call format report function - need call back grid fotmatting function (last line of format report)
        DoCustomFormatting(maingridview, REPORT_ID, goCurrentUser.UserID, gsProject)
    End Sub

    ''' <summary>
    ''' Run Report - RS011
    ''' </summary>
    ''' <param name="m_strMasterwhereclause"></param>
    ''' <param name="m_strDetailwhereclause"></param>
    ''' <remarks></remarks>
    Public Sub RunReportRS011(ByRef m_strMasterwhereclause As String, ByRef m_strDetailwhereclause As String)
        ' This run never touches lblRemark, so the label keeps whatever visibility and text an
        ' earlier run left.
        gv.Columns.Clear()
        mdsGC = Nothing
        mdsGC = New System.Data.DataSet
        goRptSelection = New clsReports

        If m_strMasterwhereclause.Trim = String.Empty Then
            ' The detail clause is passed along with the master clause.
            Call goRptSelection.GetTxnTaskFrequency(gnAppRef, gsProject, mdsGC, m_strMasterwhereclause, m_strDetailwhereclause, -1)
        Else
            Call goRptSelection.GetTxnTaskFrequency(gnAppRef, gsProject, mdsGC, m_strMasterwhereclause, m_strDetailwhereclause, -1)
        End If

        If Not mdsGC Is Nothing Then
            If mdsGC.Tables.Count = 0 Then Exit Sub
            Dim dvmGCSales As New DataViewManager(mdsGC)
            Dim dvGCSales As DataView = dvmGCSales.CreateDataView(mdsGC.Tables(0))
            gc.DataSource = dvGCSales
            gv.PopulateColumns(mdsGC.Tables(0))
            FormatReportgridViewRS011(gv)
        End If
    End Sub

    ''' <summary>
    ''' Format Report - RS011
    ''' </summary>
    ''' <param name="maingridview"></param>
    ''' <remarks></remarks>
    Public Sub FormatReportgridViewRS011(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)

        ' As with RS003, only the two shared formatting calls are made, with no per-column
        ' changes.
        fxFormatGrid(maingridview, REPORT_ID, goCurrentUser.UserID, gsProject)

        ''When ever call format report function - need call back grid fotmatting function (last line of format report)
        DoCustomFormatting(maingridview, REPORT_ID, goCurrentUser.UserID, gsProject)
    End Sub

    ''' <summary>
    ''' Loads item profitability detail. Besides the two where clauses, it forwards the reference
    ''' date, unit cost field and unit cost strings unchanged.
    ''' </summary>
    Public Sub RunReportRS013(ByRef m_strMasterwhereclause As String, ByRef m_strDetailwhereclause As String, ByRef m_strReferenceDate As String, ByRef m_strUnitCostField As String, ByRef m_strUnitCost As String)

        gv.Columns.Clear()
        mdsGC = Nothing
        mdsGC = New System.Data.DataSet
        goRptSelection = New clsReports

        If m_strMasterwhereclause.Trim = String.Empty Then
            ' The arguments go in the order unit cost, unit cost field, reference date, which is
            ' the reverse of this method's parameter order.
            Call goRptSelection.GetItemProfitabilityDetail(gnAppRef, gsProject, mdsGC, m_strUnitCost, m_strUnitCostField, m_strReferenceDate, m_strMasterwhereclause, m_strDetailwhereclause, -1)
        Else
            Call goRptSelection.GetItemProfitabilityDetail(gnAppRef, gsProject, mdsGC, m_strUnitCost, m_strUnitCostField, m_strReferenceDate, m_strMasterwhereclause, m_strDetailwhereclause, -1)
        End If

        If Not mdsGC Is Nothing Then
            If mdsGC.Tables.Count = 0 Then Exit Sub
            Dim dvmGCSales As New DataViewManager(mdsGC)
            Dim dvGCSales As DataView = dvmGCSales.CreateDataView(mdsGC.Tables(0))
            gc.DataSource = dvGCSales
            gv.PopulateColumns(mdsGC.Tables(0))
            ' FormatReportgridViewRS013 runs once the columns exist, and DoGridStandard runs after
            ' it, as in RS015 details. Editable is not switched off here.
            FormatReportgridViewRS013(gv)
            DoGridStandard(gv)
            lblRemark.Visible = True
            ' Unlike the other remarks, this one adds the credit-balance note for negative values.
            lblRemark.Text = "Note: The data display here is captured at the time of report generation and not real-time. Negative sign '-' denotes credit balance."
        End If

    End Sub
#End Region

End Class

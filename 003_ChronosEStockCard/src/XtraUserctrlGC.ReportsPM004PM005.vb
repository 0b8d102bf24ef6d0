' Sets up DevExpress grid views for two moving-average reports. FormatReportgridViewPM004 formats
' a master view and a detail view that are passed in: it applies a layout, display formats, footer
' summaries and report headers, and skips any named column that is absent. RunReportPM005 builds a
' new dataset on each call and has clsReports fill it. It then binds a view of the report table to
' gc, generates gv's columns from that table and hands gv to FormatReportgridViewPM005.
' m_dsReports holds the most recent result set between calls.
Option Explicit On

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Codes based on Standard ADO.NET
    Private m_dsReports As DataSet


    ''' <summary>
    ''' The layout call runs first, so the formats and summaries set below land on top of whatever
    ''' it configures. The report headers are applied last, once every column has been formatted.
    ''' </summary>
    Public Sub FormatReportgridViewPM004(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView, ByRef detailgridview As DevExpress.XtraGrid.Views.Grid.GridView)


        'initialize layout
        modInvReports.InitializeGridLayout(maingridview, RptCnt.rpMovingAverage004, g_objCurrentUser.UserID, m_ConnString)

        ' QtyBal uses a custom format type, so the shared quantity pattern in g_clmQuantity is
        ' applied as written.
        If maingridview.Columns("QtyBal") Is Nothing = False Then
            maingridview.Columns("QtyBal").DisplayFormat.FormatType = FormatType.Custom
            maingridview.Columns("QtyBal").DisplayFormat.FormatString = modGeneratedFieldsFunc.g_clmQuantity
        End If

        ' Columns 15 to 20 are found by position, not by name, so the result depends on column
        ' order. Each one gets the same currency format, built from g_clmPrice, that the named
        ' amount columns use.
        If maingridview.Columns(15) Is Nothing = False Then
            maingridview.Columns(15).DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns(15).DisplayFormat.FormatString = "c " & g_clmPrice & " "
        End If

        If maingridview.Columns(16) Is Nothing = False Then
            maingridview.Columns(16).DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns(16).DisplayFormat.FormatString = "c " & g_clmPrice & " "
        End If

        If maingridview.Columns(17) Is Nothing = False Then
            maingridview.Columns(17).DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns(17).DisplayFormat.FormatString = "c " & g_clmPrice & " "
        End If

        If maingridview.Columns(18) Is Nothing = False Then
            maingridview.Columns(18).DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns(18).DisplayFormat.FormatString = "c " & g_clmPrice & " "
        End If

        If maingridview.Columns(19) Is Nothing = False Then
            maingridview.Columns(19).DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns(19).DisplayFormat.FormatString = "c " & g_clmPrice & " "
        End If

        If maingridview.Columns(20) Is Nothing = False Then
            maingridview.Columns(20).DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns(20).DisplayFormat.FormatString = "c " & g_clmPrice & " "
        End If

        If maingridview.Columns("AveragedAmt") Is Nothing = False Then
            maingridview.Columns("AveragedAmt").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("AveragedAmt").DisplayFormat.FormatString = "c " & g_clmPrice & " "
        End If


        If detailgridview.Columns("FloatIn") Is Nothing = False Then
            detailgridview.Columns("FloatIn").DisplayFormat.FormatType = FormatType.Numeric
            detailgridview.Columns("FloatIn").DisplayFormat.FormatString = "c " & g_clmPrice & " "
        End If

        If detailgridview.Columns("FloatOut") Is Nothing = False Then
            detailgridview.Columns("FloatOut").DisplayFormat.FormatType = FormatType.Numeric
            detailgridview.Columns("FloatOut").DisplayFormat.FormatString = "c " & g_clmPrice & " "
        End If


        ' Stock adjustments get a fixed five-decimal pattern instead of the price setting. For
        ' example, 1234.5 shows as 1,234.50000, and 0.5 shows as .50000 because the leading #
        ' digits drop zeros.
        If detailgridview.Columns("StockAdjustment") Is Nothing = False Then
            detailgridview.Columns("StockAdjustment").DisplayFormat.FormatType = FormatType.Numeric
            detailgridview.Columns("StockAdjustment").DisplayFormat.FormatString = "#,###,###.00000"
        End If

        ' The stock-transfer column name comes from g_const_StockTransfer rather than a literal,
        ' but it gets the same fixed five-decimal pattern.
        If detailgridview.Columns(g_const_StockTransfer) Is Nothing = False Then
            detailgridview.Columns(g_const_StockTransfer).DisplayFormat.FormatType = FormatType.Numeric
            detailgridview.Columns(g_const_StockTransfer).DisplayFormat.FormatString = "#,###,###.00000"
        End If

        If detailgridview.Columns("ForeignNAmt") Is Nothing = False Then
            detailgridview.Columns("ForeignNAmt").DisplayFormat.FormatType = FormatType.Numeric
            detailgridview.Columns("ForeignNAmt").DisplayFormat.FormatString = "c " & g_clmPrice & " "
        End If

        'Value Fields
        If detailgridview.Columns("QtyFofth") Is Nothing = False Then
            ' QtyFofth is formatted with the shared value pattern g_clmValue and a custom format
            ' type.
            detailgridview.Columns("QtyFofth").DisplayFormat.FormatType = FormatType.Custom
            detailgridview.Columns("QtyFofth").DisplayFormat.FormatString = g_clmValue
        End If


        ' Summary items only appear when the footer is shown, so the footer is turned on before
        ' the ForeignANAmt sum is attached.
        maingridview.OptionsView.ShowFooter = True
        If maingridview.Columns("ForeignANAmt") Is Nothing = False Then
            maingridview.Columns("ForeignANAmt").SummaryItem.FieldName = "ForeignANAmt"
            maingridview.Columns("ForeignANAmt").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("ForeignANAmt").SummaryItem.DisplayFormat = "{0:c " & g_clmPrice & " }"
        End If

        detailgridview.OptionsView.ShowFooter = True
        ' A Count summary on ItemNo shows how many detail rows are loaded, not the sum of the item
        ' numbers.
        If detailgridview.Columns("ItemNo") Is Nothing = False Then
            detailgridview.Columns("ItemNo").SummaryItem.FieldName = "ItemNo"
            detailgridview.Columns("ItemNo").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
            detailgridview.Columns("ItemNo").SummaryItem.DisplayFormat = "{0}"
        End If

        If detailgridview.Columns("ForeignNAmt") Is Nothing = False Then
            detailgridview.Columns("ForeignNAmt").SummaryItem.FieldName = "ForeignNAmt"
            detailgridview.Columns("ForeignNAmt").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            detailgridview.Columns("ForeignNAmt").SummaryItem.DisplayFormat = "{0:c " & g_clmPrice & " }"
        End If

        'ReportHeaders
        modInvReports.GetReportHeaders(maingridview, RptCnt.rpMovingAverage004, g_objCurrentUser.UserID, m_ConnString)

    End Sub


    ''' <summary>
    ''' The three strings are passed on to GetAverageMovingReport unchanged, together with the
    ''' report id and the connection string.
    ''' </summary>
    Public Sub RunReportPM005(ByRef m_strMasterwhereclause As String, ByRef m_strDetailwhereclause As String, ByRef m_strReferenceDate As String)
        ' Removing the existing columns lets PopulateColumns rebuild gv from the new table's
        ' schema instead of adding to the previous report's columns.
        gv.Columns.Clear()
        'Clear dataset incase callee is called repeatedly
        m_dsReports = Nothing


        m_dsReports = New DataSet
        ' The report is fetched into the new m_dsReports, so results from an earlier run are never
        ' mixed in.
        m_objReports = New clsReports
        If m_strMasterwhereclause.Trim = String.Empty Then
            m_objReports.GetAverageMovingReport(RptCnt.rpMovingAverage005, m_ConnString, m_dsReports, m_strReferenceDate, m_strMasterwhereclause, m_strDetailwhereclause, -1)
        Else
            m_objReports.GetAverageMovingReport(RptCnt.rpMovingAverage005, m_ConnString, m_dsReports, m_strReferenceDate, m_strMasterwhereclause, m_strDetailwhereclause, -1)
        End If

        If m_dsReports Is Nothing = False Then
            ' When the fill returns no tables the method stops with gv left empty of columns, and
            ' gc's DataSource is not replaced.
            If m_dsReports.Tables.Count = NumberOfTables.Zero Then
                Exit Sub
            Else
                Dim m_dvReports As DataView
                Dim Dmanager As DataViewManager = New DataViewManager(m_dsReports)
                ' The view wraps only the table at TableCount.tbReportData; any other tables in
                ' the dataset are not bound.
                m_dvReports = Dmanager.CreateDataView(m_dsReports.Tables(TableCount.tbReportData))
                gc.DataSource = m_dvReports
                ' Columns have to exist before FormatReportgridViewPM005 runs, which is why they
                ' are populated from the table schema first.
                gv.PopulateColumns(m_dsReports.Tables(TableCount.tbReportData))
                FormatReportgridViewPM005(gv)
            End If
        End If
    End Sub

End Class

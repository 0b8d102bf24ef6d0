' Builds two master-detail stocktaking reports in the grid control gc: ST001 keyed by TxnCode and
' ST003 keyed by PartCode. Each Run method replaces the shared dataset, has clsReports fill a
' master table and a detail table, links them through a relation named "Master2Detail", binds the
' master table to gc and registers a fresh detail view for that relation. The matching Format
' method runs last, once columns exist, to apply repository items, display formats, footer
' summaries and saved grid properties. Both reports share the dataset and detail view fields, so
' every run discards the previous run's objects.
Imports Chronos.EStockCard.Common
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid


Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Holds the tables of the most recently run report; a new DataSet is created on every run, so
    ''' the relation name "Master2Detail" never collides with one added earlier.
    ''' </summary>
    Dim m_dataSet As DataSet
    ''' <summary>
    ''' Child-level view for the current report, kept here so the next run can dispose it before
    ''' creating its replacement.
    ''' </summary>
    Dim mv_detail_gridview As GridView

#Region "ST - Stocktaking"

    ''' <summary>
    ''' Both clauses are ByRef, so a detail clause built here from the master rows is also seen by
    ''' the caller after the call.
    ''' </summary>
    Public Sub RunReportST001(ByRef m_strMasterwhereclause As String, ByRef m_strDetailwhereclause As String)

        'ST001 Cycle Count Summary by Date Range

        gv.Columns.Clear()

        m_dataSet = Nothing
        m_dataSet = New DataSet
        m_objReports = New clsReports

        ' A blank or whitespace-only master clause narrows the detail query to the TxnCode values
        ' the master query returned; if the master table is empty, the detail clause is passed on
        ' unchanged.
        If m_strMasterwhereclause.Trim = String.Empty Then

            m_objReports.GetCycleCountStatisticByTxn(gdteDateFormat, gblnVMI, m_dataSet, m_strMasterwhereclause, -1)

            If m_dataSet.Tables(MAIN_TABLE).Rows.Count > 0 Then
                m_strDetailwhereclause = "[Txn Code] IN (" & m_objReports.GetFilterStringByMasterTable(m_dataSet.Tables(MAIN_TABLE), "TxnCode") & ")"
            End If


            m_objReports.GetCycleCountSummary(gdteDateFormat, gblnVMI, m_dataSet, m_strDetailwhereclause, -1)

        Else

            m_objReports.GetCycleCountStatisticByTxn(gdteDateFormat, gblnVMI, m_dataSet, m_strMasterwhereclause, -1)
            m_objReports.GetCycleCountSummary(gdteDateFormat, gblnVMI, m_dataSet, m_strDetailwhereclause, -1)

        End If


        If m_dataSet Is Nothing Then Exit Sub
        If m_dataSet.Tables(MAIN_TABLE) Is Nothing Then Exit Sub
        If m_dataSet.Tables(DETAIL_TABLE) Is Nothing Then Exit Sub

        ' With this overload ADO.NET also creates constraints: TxnCode must be unique in the
        ' master table and every detail TxnCode must exist there, otherwise Add raises an
        ' exception.
        m_dataSet.Relations.Add("Master2Detail",
                                m_dataSet.Tables(MAIN_TABLE).Columns("TxnCode"),
                                m_dataSet.Tables(DETAIL_TABLE).Columns("TxnCode"))

        gc.DataSource = m_dataSet.Tables(MAIN_TABLE)
        ' Forces the grid to build its main view and level structure now, before the level tree is
        ' rebuilt below.
        gc.ForceInitialize()

        ' The old level node is cleared before the old view is disposed, so gc never keeps a
        ' reference to a disposed view.
        gc.LevelTree.Nodes.Clear()
        If Not mv_detail_gridview Is Nothing Then mv_detail_gridview.Dispose()
        mv_detail_gridview = Nothing
        mv_detail_gridview = New DevExpress.XtraGrid.Views.Grid.GridView(gc)

        mv_detail_gridview.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        mv_detail_gridview.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        mv_detail_gridview.OptionsView.ColumnAutoWidth = False
        mv_detail_gridview.OptionsBehavior.Editable = False
        mv_detail_gridview.BestFitColumns()
        ' The node name must equal the DataRelation name for gc to show this view when a master
        ' row is expanded.
        gc.LevelTree.Nodes.Add("Master2Detail", mv_detail_gridview)

        ' Columns are generated from each table's schema; this must precede the Format call, which
        ' looks columns up by field name and skips any that are absent.
        mv_detail_gridview.PopulateColumns(m_dataSet.Tables(DETAIL_TABLE))
        gv.PopulateColumns(m_dataSet.Tables(MAIN_TABLE))

        FormatReportgridViewST001(gv, mv_detail_gridview)

    End Sub

    Public Sub FormatReportgridViewST001(ByRef maingridview As GridView, ByRef detailgridview As GridView)


        ' The main view uses the FORM_NAME_GC_ADD key, while the detail view below uses the same
        ' key prefixed with m_strReportType, so the two levels get separate settings.
        ApplyRepositoryItemToGridControl(maingridview, FORM_NAME_GC_ADD, gobjCurrentUser.UserID, gblnVMI)

        If detailgridview IsNot Nothing Then
            Call ApplyDefaultSkinGridView(detailgridview, Nothing, False, False)
            ' Handlers are attached to the newly created view of each run, so one view never
            ' receives them twice.
            AddHandler detailgridview.DragObjectDrop, AddressOf HandleReportChildDoDragDrop
            AddHandler detailgridview.ColumnWidthChanged, AddressOf HandleReportChildDoColumnWidthChanged

            ApplyRepositoryItemToGridControl(detailgridview, m_strReportType & FORM_NAME_GC_ADD, gobjCurrentUser.UserID, gblnVMI)

        End If

        If detailgridview.Columns("Quantity") IsNot Nothing Then

            detailgridview.Columns("Quantity").DisplayFormat.FormatType = FormatType.Custom
            detailgridview.Columns("Quantity").DisplayFormat.FormatString = gstrQtyNumberFormat
            ' DisplayText filtering makes the column filter match the formatted quantity text
            ' rather than the raw value.
            detailgridview.Columns("Quantity").FilterMode = ColumnFilterMode.DisplayText

        End If

        If maingridview.Columns("BalanceQty") IsNot Nothing Then

            maingridview.Columns("BalanceQty").DisplayFormat.FormatType = FormatType.Custom
            maingridview.Columns("BalanceQty").DisplayFormat.FormatString = gstrQtyNumberFormat
            maingridview.Columns("BalanceQty").FilterMode = ColumnFilterMode.DisplayText

        End If

        If maingridview.Columns("BalanceAmount") IsNot Nothing Then

            maingridview.Columns("BalanceAmount").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("BalanceAmount").DisplayFormat.FormatString = gstrCurrencyFormat

        End If

        If detailgridview.Columns("Amount") IsNot Nothing Then

            detailgridview.Columns("Amount").DisplayFormat.FormatType = FormatType.Numeric
            ' Builds a .NET currency format from the decimal count, e.g. gintCurrencyDecimal = 2
            ' gives "c2", which shows 1234.5 as a two-decimal currency amount.
            detailgridview.Columns("Amount").DisplayFormat.FormatString = "c" & gintCurrencyDecimal & ""

        End If

        ' Saved grid properties are applied to the main view only.
        UpdateGridProperties(maingridview, FORM_NAME_GC_ADD, gobjCurrentUser.UserID, gblnVMI)

    End Sub

    ''' <summary>
    ''' Same flow as ST001, but keyed by PartCode, and the detail query is called without the
    ''' trailing -1 argument.
    ''' </summary>
    Public Sub RunReportST003(ByRef m_strMasterwhereclause As String, ByRef m_strDetailwhereclause As String)

        gv.Columns.Clear()

        m_dataSet = Nothing
        m_dataSet = New DataSet
        m_objReports = New clsReports


        ' A blank master clause restricts the detail query to the PartCode values found in the
        ' master result, which keeps the relation's parent-child constraint satisfiable.
        If m_strMasterwhereclause.Trim = String.Empty Then

            m_objReports.GetCycleCountStatisticByItem(gdteDateFormat, gblnVMI, m_dataSet, m_strMasterwhereclause, -1)

            If m_dataSet.Tables(MAIN_TABLE).Rows.Count > 0 Then
                m_strDetailwhereclause = "[Part Code] IN (" & m_objReports.GetFilterStringByMasterTable(m_dataSet.Tables(MAIN_TABLE), "PartCode") & ")"
            End If

            m_objReports.GetCycleCountStatisticByItemDetails(gdteDateFormat, gblnVMI, m_dataSet, m_strDetailwhereclause)

        Else

            m_objReports.GetCycleCountStatisticByItem(gdteDateFormat, gblnVMI, m_dataSet, m_strMasterwhereclause, -1)
            m_objReports.GetCycleCountStatisticByItemDetails(gdteDateFormat, gblnVMI, m_dataSet, m_strDetailwhereclause)

        End If


        If m_dataSet Is Nothing Then Exit Sub
        If m_dataSet.Tables(MAIN_TABLE) Is Nothing Then Exit Sub
        If m_dataSet.Tables(DETAIL_TABLE) Is Nothing Then Exit Sub

        m_dataSet.Relations.Add("Master2Detail",
                                m_dataSet.Tables(MAIN_TABLE).Columns("PartCode"),
                                m_dataSet.Tables(DETAIL_TABLE).Columns("PartCode"))

        gc.DataSource = m_dataSet.Tables(MAIN_TABLE)
        gc.ForceInitialize()

        gc.LevelTree.Nodes.Clear()
        If Not mv_detail_gridview Is Nothing Then mv_detail_gridview.Dispose()
        mv_detail_gridview = Nothing
        mv_detail_gridview = New DevExpress.XtraGrid.Views.Grid.GridView(gc)

        mv_detail_gridview.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        mv_detail_gridview.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        mv_detail_gridview.OptionsView.ColumnAutoWidth = False
        mv_detail_gridview.OptionsBehavior.Editable = False
        mv_detail_gridview.BestFitColumns()
        gc.LevelTree.Nodes.Add("Master2Detail", mv_detail_gridview)

        mv_detail_gridview.PopulateColumns(m_dataSet.Tables(DETAIL_TABLE))
        gv.PopulateColumns(m_dataSet.Tables(MAIN_TABLE))

        FormatReportgridViewST003(gv, mv_detail_gridview)

    End Sub

    Public Sub FormatReportgridViewST003(ByRef maingridview As GridView, ByRef detailgridview As GridView)

        ApplyRepositoryItemToGridControl(maingridview, FORM_NAME_GC_ADD, gobjCurrentUser.UserID, gblnVMI)

        If detailgridview IsNot Nothing Then
            Call ApplyDefaultSkinGridView(detailgridview, Nothing, False, False)
            AddHandler detailgridview.DragObjectDrop, AddressOf HandleReportChildDoDragDrop
            AddHandler detailgridview.ColumnWidthChanged, AddressOf HandleReportChildDoColumnWidthChanged

            ApplyRepositoryItemToGridControl(detailgridview, m_strReportType & FORM_NAME_GC_ADD, gobjCurrentUser.UserID, gblnVMI)

        End If

        'Detail
        If detailgridview.Columns("Quantity") IsNot Nothing Then

            detailgridview.Columns("Quantity").DisplayFormat.FormatType = FormatType.Custom
            detailgridview.Columns("Quantity").DisplayFormat.FormatString = gstrQtyNumberFormat
            detailgridview.Columns("Quantity").FilterMode = ColumnFilterMode.DisplayText

        End If

        If detailgridview.Columns("CostQty") IsNot Nothing Then

            detailgridview.Columns("CostQty").DisplayFormat.FormatType = FormatType.Numeric
            mv_detail_gridview.Columns("CostQty").DisplayFormat.FormatString = "c" & gintCurrencyDecimal & ""

        End If

        If detailgridview.Columns("Amount") IsNot Nothing Then

            detailgridview.Columns("Amount").DisplayFormat.FormatType = FormatType.Numeric
            detailgridview.Columns("Amount").DisplayFormat.FormatString = gstrCurrencyFormat

        End If

        ' The footer must be visible for the column summary below to be displayed.
        detailgridview.OptionsView.ShowFooter = True

        If detailgridview.Columns("QTY Var") IsNot Nothing Then

            ' The summary is shown under the "QTY Var" column but sums the Quantity field; a total
            ' of 1234.6 renders as "Total 1,235 Items" because n0 rounds to whole numbers.
            detailgridview.Columns("QTY Var").SummaryItem.FieldName = "Quantity"
            detailgridview.Columns("QTY Var").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            detailgridview.Columns("QTY Var").SummaryItem.DisplayFormat = "Total {0:n0} Items"

        End If


        'Main
        If maingridview.Columns("AddQty") IsNot Nothing Then

            maingridview.Columns("AddQty").DisplayFormat.FormatType = FormatType.Numeric
            ' An empty format string with Numeric type leaves the values in their default numeric
            ' display.
            maingridview.Columns("AddQty").DisplayFormat.FormatString = ""

        End If


        If maingridview.Columns("MinusQty") IsNot Nothing Then

            maingridview.Columns("MinusQty").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("MinusQty").DisplayFormat.FormatString = ""

        End If

        maingridview.OptionsView.ShowFooter = True

        If maingridview.Columns("QTY Var") IsNot Nothing Then

            ' The main footer totals only AddQty; MinusQty is formatted but not summed.
            maingridview.Columns("QTY Var").SummaryItem.FieldName = "AddQty"
            maingridview.Columns("QTY Var").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("QTY Var").SummaryItem.DisplayFormat = "Total {0:n0} Items"

        End If
        ' Applied after all formatting, so saved user properties are laid over the defaults set
        ' above.
        UpdateGridProperties(maingridview, FORM_NAME_GC_ADD, gobjCurrentUser.UserID, gblnVMI)


    End Sub

#End Region


End Class

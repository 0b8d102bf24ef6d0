' Builds and formats two report grids on a DevExpress grid control: SR001 (disposed items with
' acquisition date) and IV001 (inventory summary by quantity). RunReportIV001 fills the shared
' DataSet through clsReports with a master and a detail table, links them on ItemNo, binds the
' master to gc and attaches a fresh child GridView as the detail level. It then hands both views
' to FormatReportGridViewIV001. Both format routines check saved layouts, set footer or group
' summaries and display formats, and apply the saved header layout. The data must be loaded and
' the columns populated before formatting, because each format step is skipped when its column is
' missing.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Export
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraCharts

Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraPrinting.Native

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Report data helper, created again on each IV001 run; its calls fill ds with the master and
    ''' detail tables.
    ''' </summary>
    Private objreports As clsReports
    ''' <summary>
    ''' Holds the master and detail tables and their relation. It is replaced on each run, so the
    ''' relation named "Designation" is never added twice to the same DataSet, which would raise a
    ''' duplicate-name error.
    ''' </summary>
    Private ds As System.Data.DataSet
    ''' <summary>
    ''' Detail-level view for the "Designation" relation; the previous instance is disposed and a
    ''' new one is built on every IV001 run.
    ''' </summary>
    Private gv_child As GridView

#Region "Format Report - SR001 - Items Disposed with Date Acquired"

    ''' <summary>
    ''' Checks the saved layouts for the main view and for the detail view under the report type
    ''' with "_C" and "_D" suffixes. It then sets display formats and footer sums and finally
    ''' applies the saved "SR001_H" layout to the main view.
    ''' </summary>
    Public Sub FormatReportgridViewSR001(ByRef maingridview As GridView, ByRef detailgridview As GridView)

        verifyreportlayout(maingridview, "Items Disposed with Date Acquired", gobjUserInfo.UserID, gstrConnectionString)
        If Not detailgridview Is Nothing Then
            Common.ApplyDefaultSkinGridView(detailgridview, Nothing, False, False)

            AddHandler detailgridview.DragObjectDrop, AddressOf HandleReportChildDoDragDrop
            AddHandler detailgridview.ColumnWidthChanged, AddressOf HandleReportChildDoColumnWidthChanged

            'Verify the gridview layout
            verifyreportlayout(detailgridview, m_strReportType + "_C", gobjUserInfo.UserID, gstrConnectionString)

        End If


        'Verify the gridview layout
        AddHandler detailgridview.DragObjectDrop, AddressOf HandleReportChildDoDragDrop
        AddHandler detailgridview.ColumnWidthChanged, AddressOf HandleReportChildDoColumnWidthChanged

        verifyreportlayout(detailgridview, m_strReportType + "_D", gobjUserInfo.UserID, gstrConnectionString)

        '(Acquisition Date) Acqui. Date
        If Not detailgridview.Columns("AcquiredDate") Is Nothing Then
            detailgridview.Columns("AcquiredDate").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            detailgridview.Columns("AcquiredDate").DisplayFormat.FormatString = gstrQtyFormat
        End If

        'Major Summary
        'Show group summary
        maingridview.OptionsView.ShowFooter = True
        ' Show the footer summaries.

        'Total Cost
        If maingridview.Columns("SR001_00") IsNot Nothing Then
            ' Footer sum with the "n" format, which uses the culture's default decimals: a total
            ' of 1234.5 shows as "1,234.50" under a two-decimal culture.
            maingridview.Columns("SR001_00").SummaryItem.FieldName = "SR001_00"
            maingridview.Columns("SR001_00").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("SR001_00").SummaryItem.DisplayFormat = "{0:n}"
        End If

        'Quantity
        If maingridview.Columns("SR001_10") IsNot Nothing Then
            maingridview.Columns("SR001_10").SummaryItem.FieldName = "SR001_10"
            maingridview.Columns("SR001_10").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            ' "n0" shows whole numbers only, so summed quantities of 4 and 8 display as "12".
            maingridview.Columns("SR001_10").SummaryItem.DisplayFormat = "{0:n0}"


        End If
        'Unit cost
        If maingridview.Columns("SR001_20") IsNot Nothing Then
            maingridview.Columns("SR001_20").SummaryItem.FieldName = "SR001_20"
            maingridview.Columns("SR001_20").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("SR001_20").SummaryItem.DisplayFormat = "{0:n}"
        End If

        'Accumulated Depreciation
        If maingridview.Columns("AccumulatedDepreciation") IsNot Nothing Then
            maingridview.Columns("AccumulatedDepreciation").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            maingridview.Columns("AccumulatedDepreciation").DisplayFormat.FormatString = gstrQtyFormat
        End If

        ' Applied after the footer summaries are configured, so the saved layout is the last
        ' setting made to the main view in this method.
        applyreportlayout(maingridview, "SR001_H", gobjUserInfo.UserID, gstrConnectionString)


    End Sub

#End Region

#Region "Format Report - IV001 - Inventory Summary by Qty"
    ''' <summary>
    ''' Both clauses are ByRef, so the caller sees the detail clause if it is rewritten below.
    ''' </summary>
    Public Sub RunReportIV001(ByRef m_strMasterwhereclause As String, ByRef m_strDetailwhereclause As String)

        Dim tbldata As DataColumn
        Dim tblmaster As DataColumn

        '* clear all columns of grid
        gv.Columns.Clear()

        ds = Nothing
        ds = New System.Data.DataSet
        objreports = New clsReports

        'No search parameters.
        If m_strMasterwhereclause.Trim = String.Empty Then
            ' An empty master clause loads every summary row; the detail filter is then built from
            ' whatever items came back.
            Call objreports.GetInventorySummaryByQty(clsCurrentUser, gstrConnectionString, ds, m_strMasterwhereclause, -1)

            'Fill Detail DataTable with IV001
            If ds.Tables("MasterInventoryTable").Rows.Count > 0 Then
                ' Restricts details to ItemNo values found in the master table, using the helper's
                ' filter string inside the quotes. If the master table has no rows, the caller's
                ' detail clause is passed on unchanged.
                m_strDetailwhereclause = "ItemNo <> '' AND ([ItemNo] = '" + objreports.GetFilterStringByMasterTable(ds.Tables("MasterInventoryTable"), "ItemNo") + "');"
            End If

            Call objreports.GetInventoryDetailsByItem(clsCurrentUser, gstrConnectionString, ds, m_strDetailwhereclause, False, -1)
        Else
            'It was a specific inventory item no and category
            Call objreports.GetInventorySummaryByQty(clsCurrentUser, gstrConnectionString, ds, m_strMasterwhereclause, -1)
            Call objreports.GetInventoryDetailsByItem(clsCurrentUser, gstrConnectionString, ds, m_strDetailwhereclause, False, -1)
        End If

        '* show master report
        If Not ds Is Nothing Then

            ' If either table was not produced, the method returns with the main view's columns
            ' already cleared, so the grid shows no report.
            If ds.Tables("MasterInventoryTable") Is Nothing Then
                Exit Sub
            End If

            If ds.Tables("DetailInventoryTable") Is Nothing Then
                Exit Sub
            End If
            '* ensure specified masterkey and alternate key are unique
            tbldata = ds.Tables("MasterInventoryTable").Columns("ItemNo")
            tblmaster = ds.Tables("DetailInventoryTable").Columns("ItemNo")
            ' The default DataRelation adds a unique constraint on the master ItemNo and a foreign
            ' key on the detail ItemNo. A duplicate master ItemNo, or a detail ItemNo with no
            ' master row, therefore raises an exception here.
            ds.Relations.Add("Designation", tbldata, tblmaster)


            ' ForceInitialize makes the grid build its main view from the new source before the
            ' level tree is changed.
            gc.DataSource = ds.Tables("MasterInventoryTable")
            gc.ForceInitialize()

            ' Removes the previous run's detail level; the old child view is then disposed so it
            ' is not left attached to gc.
            gc.LevelTree.Nodes.Clear()
            If Not gv_child Is Nothing Then gv_child.Dispose()
            gv_child = Nothing
            gv_child = New GridView(gc)

            '*** set scroll visibility
            gv_child.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
            gv_child.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always

            gv_child.OptionsView.ColumnAutoWidth = False

            'Set gridview as Read Only
            gv_child.OptionsBehavior.Editable = False
            gv_child.BestFitColumns()
            ' The node name must equal the relation name "Designation", or the detail rows will
            ' not show under each master row.
            gc.LevelTree.Nodes.Add("Designation", gv_child)

            ' Columns are populated from the tables explicitly, so the column lookups in the
            ' format routine can find them by field name.
            gv_child.PopulateColumns(ds.Tables("DetailInventoryTable"))
            gv.PopulateColumns(ds.Tables(0))

            ' Runs after the columns exist; any column lookup that returns Nothing just skips that
            ' format block.
            FormatReportGridViewIV001(gv, gv_child)

        End If
    End Sub

    ''' <summary>
    ''' Checks the saved detail and main layouts, adds a group summary, and sets detail formats and
    ''' main footer sums. It applies the saved "IV001_H" layout before the final main-column
    ''' formats.
    ''' </summary>
    Public Sub FormatReportGridViewIV001(ByRef maingridview As GridView, ByRef detailgridview As GridView)

        verifyreportlayoutbytype(detailgridview, m_strReportType, "IV001_D", gobjUserInfo.UserID, gstrConnectionString)
        If Not detailgridview Is Nothing Then
            Common.ApplyDefaultSkinGridView(detailgridview, Nothing, False, False)

            AddHandler detailgridview.DragObjectDrop, AddressOf HandleReportChildDoDragDrop
            AddHandler detailgridview.ColumnWidthChanged, AddressOf HandleReportChildDoColumnWidthChanged

            'Verify the gridview layout
            verifyreportlayout(detailgridview, m_strReportType + "_C", gobjUserInfo.UserID, gstrConnectionString)

        End If
        verifyreportlayout(maingridview, "IV001_H", gobjUserInfo.UserID, gstrConnectionString)

        ' Add group summary.
        maingridview.GroupSummary.Clear()
        ' Replaces any earlier group summaries with one sum whose text comes from
        ' gstrNumberFormat; for example, a value of "n0" gives "Items count: {0:n0}".
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "Grouped Rows", Nothing, "Items count: {0:" + gstrNumberFormat + "}")

        'Detail Properties

        ' Quantity
        If Not detailgridview.Columns("Quantity") Is Nothing Then
            detailgridview.Columns("Quantity").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            detailgridview.Columns("Quantity").DisplayFormat.FormatString = gstrQtyFormat
        End If

        ' Balance
        If Not detailgridview.Columns("Balance") Is Nothing Then
            detailgridview.Columns("Balance").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            detailgridview.Columns("Balance").DisplayFormat.FormatString = gstrQtyFormat
        End If

        ' Unit Cost
        If Not detailgridview.Columns("UnitCost") Is Nothing Then
            detailgridview.Columns("UnitCost").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            ' The precision comes from gintDecimalPlaces: with 2 the format is "n2", so 3.456
            ' displays as "3.46".
            detailgridview.Columns("UnitCost").DisplayFormat.FormatString = "n" & gintDecimalPlaces
        End If

        ' Average Cost
        If Not detailgridview.Columns("AverageCost") Is Nothing Then
            detailgridview.Columns("AverageCost").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            detailgridview.Columns("AverageCost").DisplayFormat.FormatString = "n" & gintDecimalPlaces
        End If

        ' Last Cost
        If Not detailgridview.Columns("LastCost") Is Nothing Then
            detailgridview.Columns("LastCost").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            detailgridview.Columns("LastCost").DisplayFormat.FormatString = "n" & gintDecimalPlaces
        End If

        ' Total Cost
        If Not detailgridview.Columns("TotalCost") Is Nothing Then
            detailgridview.Columns("TotalCost").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            ' Cost totals use the shared currency format string rather than a fixed decimal count.
            detailgridview.Columns("TotalCost").DisplayFormat.FormatString = gstrCurrencyFormat
        End If

        ' Ending Balance
        If Not detailgridview.Columns("EndingBalance") Is Nothing Then
            detailgridview.Columns("EndingBalance").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            detailgridview.Columns("EndingBalance").DisplayFormat.FormatString = gstrCurrencyFormat
        End If

        'Major Sum Properties

        'Show group summary
        maingridview.OptionsView.ShowFooter = True
        ' Show the footer summaries.
        If Not maingridview.Columns("OtherCost") Is Nothing Then
            maingridview.Columns("OtherCost").SummaryItem.FieldName = "OtherCost"
            maingridview.Columns("OtherCost").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            ' With gintDecimalPlaces = 2, the footer text is "Total: {0:n2}", so summed values of
            ' 1000 and 500 show as "Total: 1,500.00".
            maingridview.Columns("OtherCost").SummaryItem.DisplayFormat = "Total: {0:n" & gintDecimalPlaces & "}"
        End If

        If Not maingridview.Columns("AccumulatedDepreciation") Is Nothing Then
            maingridview.Columns("AccumulatedDepreciation").SummaryItem.FieldName = "AccumulatedDepreciation"
            maingridview.Columns("AccumulatedDepreciation").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("AccumulatedDepreciation").SummaryItem.DisplayFormat = "Total: {0:n" & gintDecimalPlaces & "}"
        End If

        If Not maingridview.Columns("Amount") Is Nothing Then
            maingridview.Columns("Amount").SummaryItem.FieldName = "Amount"
            maingridview.Columns("Amount").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("Amount").SummaryItem.DisplayFormat = "Total: {0:n" & gintDecimalPlaces & "}"
        End If

        ' Main-column numeric formats below are assigned after this call, so they are the last
        ' formats set on those columns in this method.
        applyreportlayout(maingridview, "IV001_H", gobjUserInfo.UserID, gstrConnectionString)

        'Major Column Formats
        If Not maingridview.Columns("UnitCost") Is Nothing Then
            ' Main-view cost columns use the same "n" plus gintDecimalPlaces precision as the
            ' detail cost columns.
            maingridview.Columns("UnitCost").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("UnitCost").DisplayFormat.FormatString = "n" & gintDecimalPlaces
        End If

        If Not maingridview.Columns("TotalCost") Is Nothing Then
            maingridview.Columns("TotalCost").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("TotalCost").DisplayFormat.FormatString = "n" & gintDecimalPlaces
        End If

        If Not maingridview.Columns("AcquisitionCost") Is Nothing Then
            maingridview.Columns("AcquisitionCost").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("AcquisitionCost").DisplayFormat.FormatString = "n" & gintDecimalPlaces
        End If

    End Sub
#End Region

End Class

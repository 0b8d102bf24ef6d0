' Builds a two-level stock card grid. RunReportIV002 loads two result sets through clsReports into
' a new DataSet and links them with a DataRelation. It then binds the master table to gc and
' recreates gvChild as the detail level. FormatReportGridViewIV002 applies the stored user
' layouts, number formats and footer or group summaries to both views. The detail filter can be
' built from the master rows, so the master query must run before the detail query.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Drawing.Printing
Imports DevExpress.Data
Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Query helper, replaced on every report run.
    ''' </summary>
    Private clsRep As clsReports
    ''' <summary>
    ''' Holds both result sets and the relation between them. It is rebuilt on each run so that
    ''' adding "Relation" again cannot clash with a relation of the same name from the previous run.
    ''' </summary>
    Private dsDefault As DataSet
    ''' <summary>
    ''' Detail view for the "Relation" level, kept so the previous one can be disposed before a new
    ''' one is made.
    ''' </summary>
    Private gvChild As GridView

    ''' <summary>
    ''' Both clauses are ByRef. When the master clause is blank the detail clause is overwritten,
    ''' and the caller sees the new value.
    ''' </summary>
    Public Sub RunReportIV002(ByRef m_strMasterwhereclause As String, ByRef m_strDetailwhereclause As String)
        ' Removes the previous run's columns so PopulateColumns below rebuilds them for the new
        ' schema.
        gv.Columns.Clear()

        dsDefault = Nothing
        dsDefault = New DataSet
        Me.clsRep = New clsReports
        ' With no master filter, the detail query is narrowed to the document numbers found in the
        ' "Parent" result. If "Parent" has no rows, the caller's detail clause is used unchanged.
        If m_strMasterwhereclause.Trim = String.Empty Then
            clsRep.GetInventoryDetailsByItem(oMain.myCurr, oMain.myUnit, dsDefault, m_strMasterwhereclause, True, -1)
            If dsDefault.Tables("Parent").Rows.Count > 0 Then
                ' The list inside IN comes from the strDocNo column of every "Parent" row.
                m_strDetailwhereclause = "AND (St.strDocNo IN (" & clsRep.GetFilterStringByMasterTable(dsDefault.Tables("Parent"), "strDocNo") & "))"
            End If
            clsRep.GetInventoryGoodsMovementTxnDetails(oMain.myCurr, oMain.myUnit, dsDefault, m_strDetailwhereclause, True, False)
        Else
            clsRep.GetInventoryDetailsByItem(oMain.myCurr, oMain.myUnit, dsDefault, m_strMasterwhereclause, True, -1)
            clsRep.GetInventoryGoodsMovementTxnDetails(oMain.myCurr, oMain.myUnit, dsDefault, m_strDetailwhereclause, True, False)
        End If

        If Not dsDefault Is Nothing Then
            ' Without either table no relation can be built, so the method returns and leaves gv
            ' with its columns cleared.
            If dsDefault.Tables("Table") Is Nothing Then Exit Sub
            If dsDefault.Tables("Parent") Is Nothing Then Exit Sub

            Dim prntCol As DataColumn
            Dim chldCol As DataColumn

            ' Each "Table" row is matched to the "Parent" rows whose strSrcDocNo equals its GC_ID.
            ' By default Relations.Add also creates constraints, so duplicate GC_ID values, or
            ' strSrcDocNo values with no matching GC_ID, make the call throw.
            prntCol = dsDefault.Tables("Table").Columns("GC_ID")
            chldCol = dsDefault.Tables("Parent").Columns("strSrcDocNo")

            ' The name "Relation" must equal the level name added to gc.LevelTree below so that
            ' gvChild is used for the detail rows.
            dsDefault.Relations.Add("Relation", prntCol, chldCol)

            gc.DataSource = dsDefault.Tables("Table")


            ' Makes the grid create its main view and data binding now, before the columns and
            ' levels are set up.
            gc.ForceInitialize()

            ' The old detail view is disposed and the level tree cleared, so only one detail view
            ' stays registered for "Relation".
            If Not gvChild Is Nothing Then gvChild.Dispose()
            gvChild = Nothing
            gc.LevelTree.Nodes.Clear()
            gvChild = New GridView(gc)
            gvChild.HorzScrollVisibility = ScrollVisibility.Always
            gvChild.VertScrollVisibility = ScrollVisibility.Always
            gvChild.OptionsView.ColumnAutoWidth = False
            gvChild.OptionsBehavior.Editable = False
            gvChild.BestFitColumns()

            gc.LevelTree.Nodes.Add("Relation", gvChild)

            ' Columns are generated from the table schemas, so their field names are the result
            ' column names that the formatting code looks up.
            gvChild.PopulateColumns(dsDefault.Tables("Parent"))
            gv.PopulateColumns(dsDefault.Tables(0))
            ' Formatting runs after PopulateColumns because it only formats columns that already
            ' exist.
            FormatReportGridViewIV002(Me.gv, gvChild)
        End If

    End Sub

    ''' <summary>
    ''' Applies the defaults and saved layouts first, then the per-column formats. Any column
    ''' missing from a result set is skipped, so the same code works when a query returns fewer
    ''' columns.
    ''' </summary>
    Public Sub FormatReportGridViewIV002(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView, ByRef detailgridview As DevExpress.XtraGrid.Views.Grid.GridView)

        'Format Grid.
        Call ApplyDefaultGridSettings(maingridview, Me.m_strReportType, eMenuPath.Inventory_Report_Stock_Card, oMain.CurrentUser.UserID, oMain.myUnit)
        Call oMain.SetUserGridLayout(maingridview, eMenuPath.Inventory_Report_Stock_Card, oMain.CurrentUser.UserID, oMain.myUnit)
        maingridview.GroupSummary.Clear()

        detailgridview.GroupSummary.Clear()
        If Not detailgridview Is Nothing Then

            Common.ApplyDefaultSkinGridView(detailgridview, Nothing, False, False)


            ' When called from RunReportIV002 the detail view is new, so these handlers are
            ' attached once per view.
            AddHandler detailgridview.DragObjectDrop, AddressOf HandleReportChildDoDragDrop
            AddHandler detailgridview.ColumnWidthChanged, AddressOf HandleReportChildDoColumnWidthChanged
            ' The detail layout is stored under the report type plus "Detail", a separate key from
            ' the main view's layout.
            Call oMain.SetUserGridLayout(detailgridview, Me.m_strReportType & "Detail", oMain.CurrentUser.UserID, oMain.myUnit)
        End If

        If Not detailgridview.Columns("St.monGCost") Is Nothing Then
            detailgridview.Columns("St.monGCost").DisplayFormat.FormatType = FormatType.Custom
            detailgridview.Columns("St.monGCost").DisplayFormat.FormatString = oMain.CurrencyPlaces
        End If
        If Not detailgridview.Columns("St.dblQtyBalance") Is Nothing Then
            detailgridview.Columns("St.dblQtyBalance").DisplayFormat.FormatType = FormatType.Numeric
            ' Builds a standard .NET numeric format. For example, DecimalPlaces 2 gives "n2",
            ' which shows 1234.5 as 1,234.50 in a culture that uses comma group separators.
            detailgridview.Columns("St.dblQtyBalance").DisplayFormat.FormatString = "n" & oMain.DecimalPlaces & ""
        End If
        If Not detailgridview.Columns("St.monGCostBalance") Is Nothing Then
            detailgridview.Columns("St.monGCostBalance").DisplayFormat.FormatType = FormatType.Numeric
            detailgridview.Columns("St.monGCostBalance").DisplayFormat.FormatString = "n" & oMain.DecimalPlaces & ""
        End If
        If Not detailgridview.Columns("AdjGainQty") Is Nothing Then
            detailgridview.Columns("AdjGainQty").DisplayFormat.FormatType = FormatType.Numeric
            detailgridview.Columns("AdjGainQty").DisplayFormat.FormatString = "n" & oMain.DecimalPlaces & ""
        End If
        ' Counts the rows in each group. With 5 rows it shows "5 " followed by CountCaption and
        ' then "Transaction(s)", with no space added between the last two.
        detailgridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Count, "AdjGainQty", Nothing, "{0} " & oMain.CountCaption & "Transaction(s)")
        If Not detailgridview.Columns("Variance") Is Nothing Then
            detailgridview.Columns("Variance").DisplayFormat.FormatType = FormatType.Custom
            detailgridview.Columns("Variance").DisplayFormat.FormatString = oMain.QuantityPlaces
        End If
        If Not detailgridview.Columns("UnitCOGS") Is Nothing Then
            detailgridview.Columns("UnitCOGS").DisplayFormat.FormatType = FormatType.Custom
            detailgridview.Columns("UnitCOGS").DisplayFormat.FormatString = oMain.QuantityPlaces
        End If

        ' The footer must be visible for the column average summaries set below to appear.
        maingridview.OptionsView.ShowFooter = True
        If Not maingridview.Columns("UnitCost") Is Nothing Then
            maingridview.Columns("UnitCost").SummaryItem.FieldName = "UnitCost"
            maingridview.Columns("UnitCost").SummaryItem.SummaryType = SummaryItemType.Average
            ' With DecimalPlaces 2, an average of 10.126 shows as "Avg=10.13".
            maingridview.Columns("UnitCost").SummaryItem.DisplayFormat = "Avg={0:n" & oMain.DecimalPlaces & "}"
        End If
        If Not maingridview.Columns("Quantity") Is Nothing Then
            maingridview.Columns("Quantity").SummaryItem.FieldName = "Quantity"
            maingridview.Columns("Quantity").SummaryItem.SummaryType = SummaryItemType.Average
            maingridview.Columns("Quantity").SummaryItem.DisplayFormat = "Avg={0:n" & oMain.DecimalPlaces & "}"
        End If
        If Not maingridview.Columns("LastUnitCost") Is Nothing Then
            maingridview.Columns("LastUnitCost").SummaryItem.FieldName = "LastUnitCost"
            maingridview.Columns("LastUnitCost").SummaryItem.SummaryType = SummaryItemType.Average
            maingridview.Columns("LastUnitCost").SummaryItem.DisplayFormat = "Avg={0:n" & oMain.DecimalPlaces & "}"
        End If
        If Not maingridview.Columns("TotalTransactionPrice") Is Nothing Then
            maingridview.Columns("TotalTransactionPrice").DisplayFormat.FormatType = FormatType.Custom
            maingridview.Columns("TotalTransactionPrice").DisplayFormat.FormatString = oMain.CurrencyPlaces
        End If
        If Not maingridview.Columns("MovingGrandTotal") Is Nothing Then
            maingridview.Columns("MovingGrandTotal").DisplayFormat.FormatType = FormatType.Custom
            maingridview.Columns("MovingGrandTotal").DisplayFormat.FormatString = oMain.CurrencyPlaces
        End If
        If Not maingridview.Columns("DocGrandTotal") Is Nothing Then
            maingridview.Columns("DocGrandTotal").DisplayFormat.FormatType = FormatType.Custom
            maingridview.Columns("DocGrandTotal").DisplayFormat.FormatString = oMain.CurrencyPlaces
        End If
        If Not maingridview.Columns("Variance") Is Nothing Then
            maingridview.Columns("Variance").DisplayFormat.FormatType = FormatType.Custom
            maingridview.Columns("Variance").DisplayFormat.FormatString = oMain.QuantityPlaces
        End If
        Call oMain.SummaryUserGridLayout(maingridview, eMenuPath.Inventory_Report_Stock_Card, oMain.CurrentUser.UserID, oMain.myUnit)
        If Not maingridview.Columns("dblQtyBalance") Is Nothing Then
            maingridview.Columns("dblQtyBalance").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("dblQtyBalance").DisplayFormat.FormatString = "n" & oMain.DecimalPlaces & ""
        End If
        If Not maingridview.Columns("IN_Qty") Is Nothing Then
            maingridview.Columns("IN_Qty").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("IN_Qty").DisplayFormat.FormatString = "n" & oMain.DecimalPlaces & ""
        End If
        If Not maingridview.Columns("Out_Qty") Is Nothing Then
            maingridview.Columns("Out_Qty").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("Out_Qty").DisplayFormat.FormatString = "n" & oMain.DecimalPlaces & ""
        End If

        ' Group count on GCItem for the main view, using the same text pattern as the detail
        ' count.
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Count, "GCItem", Nothing, "{0} " & oMain.CountCaption & "Transaction(s)")
    End Sub

End Class

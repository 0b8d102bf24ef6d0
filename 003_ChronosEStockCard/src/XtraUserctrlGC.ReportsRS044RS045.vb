' Sets up the DevExpress grid for two stock reports on this user control. RunReportRS045 reloads
' the shared dsGC through clsReports and links purchase-order master rows to goods-receiving
' detail rows with a three-column relation. It then binds gc to the master table, rebuilds the
' detail level view and calls FormatReportgridViewRS045. FormatReportgridViewRS044 only formats a
' view that is already populated; it loads no data. Both format methods call FormatGrid first,
' then set number formats and sums, and finish with FormatStyleFormatCondition.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraLayout
Imports DevExpress.XtraGrid.Views.Grid


Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Reports"
#Region "Financial Reports"

    ''' <summary>
    ''' Created afresh on each RunReportRS045 call; its Get methods fill dsGC.
    ''' </summary>
    Private reports As clsReports
    ''' <summary>
    ''' Passed to GetGoodsReceivingDetails. Being a field, it keeps its value between runs;
    ''' RunReportRS045 sets it to an empty string only when the where clause is blank and grt_hdr
    ''' has rows.
    ''' </summary>
    Private strDel As String
    ''' <summary>
    ''' Replaced by a new DataSet on each run, so the tables and relation from the previous run go
    ''' with the old one.
    ''' </summary>
    Private dsGC As DataSet



#Region "Format Report"


#Region "Financial Report"


#End Region

#End Region

#Region "Run Report"


#End Region

#Region "Financial Report"

#End Region

#End Region

#End Region



    Public Sub FormatReportgridViewRS044(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)

        ' Called before the settings below, so those settings replace anything it set on the same
        ' columns or summaries.
        FormatGrid(maingridview, MsgText(AccessCodes.RS044_RID), CurrentUser.UserID, strGlobalVar)

        ' Clearing first keeps repeated calls from stacking duplicate group sums, and it also
        ' drops any group summaries left after FormatGrid.
        maingridview.GroupSummary.Clear()
        ' Columns(name) returns Nothing for a field the view lacks, so each lookup is checked
        ' before it is used.
        If Not maingridview.Columns("ggpo_qty") Is Nothing Then
            maingridview.Columns("ggpo_qty").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("ggpo_qty").DisplayFormat.FormatString = "###" & "" & strZeroFormat & ""
        End If

        ' The group sum is added whether or not the column exists; {0} is filled with the sum for
        ' each group.
        maingridview.GroupSummary.Add(SummaryItemType.Sum, "ggpo_qty", Nothing, "qty(" & "" & strZeroFormat & ") = {0}")

        If Not maingridview.Columns("ggpo_ord_price") Is Nothing Then
            maingridview.Columns("ggpo_ord_price").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("ggpo_ord_price").DisplayFormat.FormatString = "###" & "" & strZeroFormat & ""
        End If

        maingridview.GroupSummary.Add(SummaryItemType.Sum, "ggpo_ord_price", Nothing, "price(" & "" & strZeroFormat & ") = {0}")

        If Not maingridview.Columns("ggpo_amount") Is Nothing Then
            maingridview.Columns("ggpo_amount").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("ggpo_amount").DisplayFormat.FormatString = "###" & "" & strZeroFormat & ""
        End If
        maingridview.GroupSummary.Add(SummaryItemType.Sum, "ggpo_amount", Nothing, "amount(" & "" & strZeroFormat & ") = {0}")

        ' With the Custom type the column uses strNumberFormat, and filtering by display text
        ' makes the filter list match what the cell shows rather than the raw value.
        If Not maingridview.Columns("gct_cur_qty") Is Nothing Then
            maingridview.Columns("gct_cur_qty").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            maingridview.Columns("gct_cur_qty").DisplayFormat.FormatString = strNumberFormat
            maingridview.Columns("gct_cur_qty").FilterMode = ColumnFilterMode.DisplayText
        End If

        If Not maingridview.Columns("gct_cur_avg_cost") Is Nothing Then
            maingridview.Columns("gct_cur_avg_cost").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            maingridview.Columns("gct_cur_avg_cost").DisplayFormat.FormatString = strNumberFormat
            maingridview.Columns("gct_cur_avg_cost").FilterMode = ColumnFilterMode.DisplayText
        End If

        If Not maingridview.Columns("gct_cur_amount") Is Nothing Then
            maingridview.Columns("gct_cur_amount").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            maingridview.Columns("gct_cur_amount").DisplayFormat.FormatString = strNumberFormat
            maingridview.Columns("gct_cur_amount").FilterMode = ColumnFilterMode.DisplayText
        End If


        ' A column's SummaryItem gives one total for the whole view, unlike the per-group sums
        ' above.
        If Not maingridview.Columns("gct_price") Is Nothing Then
            maingridview.Columns("gct_price").SummaryItem.FieldName = "gct_price"
            maingridview.Columns("gct_price").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("gct_price").SummaryItem.DisplayFormat = "price(" & "" & strZeroFormat & ") = {0}"
        End If

        If Not maingridview.Columns("gct_cur_qty") Is Nothing Then
            maingridview.Columns("gct_cur_qty").SummaryItem.FieldName = "gct_cur_qty"
            maingridview.Columns("gct_cur_qty").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("gct_cur_qty").SummaryItem.DisplayFormat = "qty(" & "" & strZeroFormat & ") = {0}"
        End If

        If Not maingridview.Columns("gct_cur_amount") Is Nothing Then
            maingridview.Columns("gct_cur_amount").SummaryItem.FieldName = "gct_cur_amount"
            maingridview.Columns("gct_cur_amount").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("gct_cur_amount").SummaryItem.DisplayFormat = "amount(" & "" & strZeroFormat & ") = {0}"
        End If

        ' Runs last, after every format and summary has been set.
        FormatStyleFormatCondition(maingridview, MsgText(AccessCodes.RS044_RID), CurrentUser.UserID, strGlobalVar)

    End Sub

    ''' <summary>
    ''' Loads the goods receiving data and binds it as a master-detail grid. The where clause is
    ''' passed unchanged to GetPurchaseOrderSummary in both branches.
    ''' </summary>
    Public Sub RunReportRS045(ByRef m_strMasterwhereclause As String)

        ' Clears the old columns so that PopulateColumns below builds them from the new data.
        gv.Columns.Clear()
        dsGC = Nothing
        dsGC = New DataSet
        reports = New clsReports

        ' Because of Trim, a clause of only spaces counts as blank. Both branches make the same
        ' two calls and differ only in whether strDel may be reset.
        If m_strMasterwhereclause.Trim() = String.Empty Then
            reports.GetPurchaseOrderSummary(strWarehouse, strGlobalVar, dsGC, m_strMasterwhereclause, -1)
            ' Reads grt_hdr, which GetPurchaseOrderSummary must have added to dsGC.
            If dsGC.Tables("grt_hdr").Rows.Count > 0 Then
                strDel = ""
            End If
            reports.GetGoodsReceivingDetails(strWarehouse, strGlobalVar, dsGC, strDel, -1)
        Else
            reports.GetPurchaseOrderSummary(strWarehouse, strGlobalVar, dsGC, m_strMasterwhereclause, -1)
            reports.GetGoodsReceivingDetails(strWarehouse, strGlobalVar, dsGC, strDel, -1)
        End If

        If Not dsGC Is Nothing Then
            ' Stops without binding when either table is missing, so gv is left with no columns.
            If dsGC.Tables("ls_mstr") Is Nothing Then : Exit Sub : End If
            If dsGC.Tables("ggpo_det") Is Nothing Then : Exit Sub : End If

            Dim f1, f2, f3 As DataColumn
            Dim f(2) As DataColumn
            ' These are the parent key columns of ls_mstr. Their order matters because the
            ' relation pairs them by position with the child columns below.
            f1 = dsGC.Tables("ls_mstr").Columns("ggpo_nbr")
            f2 = dsGC.Tables("ls_mstr").Columns("grh_po_nbr")
            f3 = dsGC.Tables("ls_mstr").Columns("ggpo_line")
            f(0) = f1
            f(1) = f2
            f(2) = f3
            '----------------------------
            Dim p1, p2, p3 As DataColumn
            Dim P(2) As DataColumn
            p1 = dsGC.Tables("grt_det").Columns("grh_nbr")
            p2 = dsGC.Tables("grt_det").Columns("grd_trn_nbr")
            p3 = dsGC.Tables("grt_det").Columns("grd_line")
            P(0) = p1
            P(1) = p2
            P(2) = p3
            ' With createConstraints False, no unique or foreign key constraint is added, so
            ' duplicate master keys or orphan detail rows do not throw. For example, a master row
            ' with ggpo_nbr P1, grh_po_nbr T7 and ggpo_line 2 expands to the grt_det rows whose
            ' grh_nbr, grd_trn_nbr and grd_line are P1, T7 and 2.
            dsGC.Relations.Add("ls_mstr-grt_det", f, P, False)
            gc.DataSource = dsGC.Tables("ls_mstr")
            ' Makes the grid build its views for the new source before the level tree is changed.
            gc.ForceInitialize()
            ' Removing the old levels and disposing the previous detail view means a repeated run
            ' replaces the detail level instead of adding another.
            gc.LevelTree.Nodes.Clear()
            If Not detailGridView Is Nothing Then detailGridView.Dispose()
            detailGridView = Nothing
            detailGridView = New DevExpress.XtraGrid.Views.Grid.GridView(gc)

            detailGridView.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
            detailGridView.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
            detailGridView.OptionsView.ColumnAutoWidth = False
            detailGridView.OptionsBehavior.Editable = False
            detailGridView.BestFitColumns()
            ' The node name must equal the relation name added above, or the grid will not use
            ' this view for the detail rows.
            gc.LevelTree.Nodes.Add("ls_mstr-grt_det", detailGridView)

            detailGridView.PopulateColumns((dsGC.Tables("grt_det")))
            ' gv takes its columns from the dataset's first table by index, not by name.
            gv.PopulateColumns((dsGC.Tables(0)))

            FormatReportgridViewRS045(gv, detailGridView)

        End If

    End Sub

    ''' <summary>
    ''' Formats the goods receiving grids. It follows the RS044 pattern, but for the grt columns,
    ''' and also hides grh_doc in the detail view.
    ''' </summary>
    Public Sub FormatReportgridViewRS045(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView, ByRef detailGridView As DevExpress.XtraGrid.Views.Grid.GridView)

        FormatGrid(maingridview, MsgText(AccessCodes.RS045_RID), CurrentUser.UserID, strGlobalVar)

        ' Clears group sums left from FormatGrid or from an earlier call before the two below are
        ' added.
        maingridview.GroupSummary.Clear()
        If Not maingridview.Columns("ggpo_qty") Is Nothing Then
            maingridview.Columns("ggpo_qty").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("ggpo_qty").DisplayFormat.FormatString = "###" & "" & strZeroFormat & ""
        End If

        maingridview.GroupSummary.Add(SummaryItemType.Sum, "ggpo_qty", Nothing, "qty(" & "" & strZeroFormat & ") = {0}")

        If Not maingridview.Columns("ggpo_ord_price") Is Nothing Then
            maingridview.Columns("ggpo_ord_price").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("ggpo_ord_price").DisplayFormat.FormatString = "###" & "" & strZeroFormat & ""
        End If

        maingridview.GroupSummary.Add(SummaryItemType.Sum, "ggpo_ord_price", Nothing, "price(" & "" & strZeroFormat & ") = {0}")


        ' grt_qty and grt_amount use strNumberFormat, and their filters work on display text.
        If Not maingridview.Columns("grt_qty") Is Nothing Then
            maingridview.Columns("grt_qty").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            maingridview.Columns("grt_qty").DisplayFormat.FormatString = strNumberFormat
            maingridview.Columns("grt_qty").FilterMode = ColumnFilterMode.DisplayText
        End If

        If Not maingridview.Columns("grt_amount") Is Nothing Then
            maingridview.Columns("grt_amount").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            maingridview.Columns("grt_amount").DisplayFormat.FormatString = strNumberFormat
            maingridview.Columns("grt_amount").FilterMode = ColumnFilterMode.DisplayText
        End If

        ' Sets footer totals for the whole view; grt_qty is checked again because its format and
        ' its sum are set in separate blocks.
        If Not maingridview.Columns("grt_price") Is Nothing Then
            maingridview.Columns("grt_price").SummaryItem.FieldName = "grt_price"
            maingridview.Columns("grt_price").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("grt_price").SummaryItem.DisplayFormat = "price(" & "" & strZeroFormat & ") = {0}"
        End If

        If Not maingridview.Columns("grt_qty") Is Nothing Then
            maingridview.Columns("grt_qty").SummaryItem.FieldName = "grt_qty"
            maingridview.Columns("grt_qty").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("grt_qty").SummaryItem.DisplayFormat = "qty(" & "" & strZeroFormat & ") = {0}"
        End If

        ' The only change made to the detail view here; its other columns keep the defaults from
        ' PopulateColumns.
        If Not detailGridView.Columns("grh_doc") Is Nothing Then
            detailGridView.Columns("grh_doc").Visible = False
        End If

        ' Applied last, after all formats and summaries, as in RS044.
        FormatStyleFormatCondition(maingridview, MsgText(AccessCodes.RS045_RID), CurrentUser.UserID, strGlobalVar)

    End Sub


End Class

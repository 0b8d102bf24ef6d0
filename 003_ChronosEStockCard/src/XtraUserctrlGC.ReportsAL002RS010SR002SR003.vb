' Builds and formats four reports in a shared grid control: SR002 and SR003 as master-detail
' grids, and AL002 and RS010 as flat grids. Each RunReport method follows the same steps. It
' clears the main view's columns, replaces the shared DataSet and query object, fills the DataSet
' through clsReports, binds the grid, and then calls its own Format method. The master-detail
' reports also link two tables with a DataRelation named "Items" and register a newly built detail
' GridView under that name. SR002 and SR003 both use m_dsReportResult and m_gvItemsDetail, so each
' run replaces what the previous report left.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.Data

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Holds the result tables of the most recent report run, replaced with a new empty DataSet at
    ''' the start of every RunReport method so no relation or table carries over between runs.
    ''' </summary>
    Private m_dsReportResult As DataSet

    ''' <summary>
    ''' Detail-level view for the master-detail reports, rebuilt on each SR002 or SR003 run so
    ''' handlers and settings are attached to a fresh view.
    ''' </summary>
    Private m_gvItemsDetail As GridView

    ''' <summary>
    ''' Both clauses are ByRef, so when the master clause is blank the caller's detail clause
    ''' variable can come back rewritten with the GRN filter built here.
    ''' </summary>
    Public Sub RunReportSR002(ByRef m_strMasterwhereclause As String, ByRef m_strDetailwhereclause As String)

        '--- Clear grid view's columns 
        gv.Columns.Clear()
        m_dsReportResult = Nothing
        m_dsReportResult = New DataSet
        m_objReportQueries = New clsReports

        ' With no master filter the detail query is narrowed to the GRNs the master query actually
        ' returned, instead of using the caller's detail clause unchanged.
        If m_strMasterwhereclause.Trim = String.Empty Then
            m_objReportQueries.GetItemReserveSummarybyItem(gb_ControlUserGroup, gb_ControlUserID, m_dsReportResult, m_strMasterwhereclause, -1)
            ' Assumes the master query added MasterTbl; with zero rows the detail clause is left
            ' exactly as the caller passed it.
            If m_dsReportResult.Tables(MasterTbl).Rows.Count > 0 Then
                ' The IN list is built from the grn_no column of every master row, so detail rows
                ' are limited to GRNs present in the master result.
                m_strDetailwhereclause = " AND a.grn_no in (" & m_objReportQueries.GetFilterStringByMasterTable(m_dsReportResult.Tables(MasterTbl), "grn_no") & ")"
            End If
            m_objReportQueries.GetItemReserveSummaryByItemDetails(gb_ControlUserGroup, gb_ControlUserID, m_dsReportResult, m_strDetailwhereclause)
        Else
            m_objReportQueries.GetItemReserveSummarybyItem(gb_ControlUserGroup, gb_ControlUserID, m_dsReportResult, m_strMasterwhereclause, -1)
            m_objReportQueries.GetItemReserveSummaryByItemDetails(gb_ControlUserGroup, gb_ControlUserID, m_dsReportResult, m_strDetailwhereclause)
        End If
        If m_dsReportResult Is Nothing Then Exit Sub
        ' The relation below needs both the GRNNO and DetailTbl tables, so a run missing either
        ' stops here with the grid already cleared.
        If m_dsReportResult.Tables("GRNNO") Is Nothing Then Exit Sub
        If m_dsReportResult.Tables(DetailTbl) Is Nothing Then Exit Sub

        Dim dcParent As DataColumn
        Dim dcChild As DataColumn
        dcParent = m_dsReportResult.Tables("GRNNO").Columns("item_code")
        dcChild = m_dsReportResult.Tables(DetailTbl).Columns("item_code")
        ' The relation name "Items" must equal the LevelTree node key added below, because the
        ' grid picks the detail view by matching relation name to node key; a fresh DataSet each
        ' run keeps the name from clashing.
        m_dsReportResult.Relations.Add("Items", dcParent, dcChild)

        gc.DataSource = m_dsReportResult.Tables(MasterTbl)
        ' Forces the grid to create its main view and bind to the data source before the level
        ' tree and detail view are set up.
        gc.ForceInitialize()
        m_gvItemsDetail = Nothing
        m_gvItemsDetail = New GridView(gc)
        m_gvItemsDetail.HorzScrollVisibility = ScrollVisibility.Always
        m_gvItemsDetail.VertScrollVisibility = ScrollVisibility.Always
        m_gvItemsDetail.OptionsView.ColumnAutoWidth = False
        m_gvItemsDetail.OptionsBehavior.Editable = False
        m_gvItemsDetail.BestFitColumns()

        ' Clearing first drops any detail view registered by an earlier run so only the new one is
        ' shown under "Items".
        gc.LevelTree.Nodes.Clear()
        gc.LevelTree.Nodes.Add("Items", m_gvItemsDetail)
        m_gvItemsDetail.PopulateColumns(m_dsReportResult.Tables("GRNNO"))
        ' The main view's columns come from the ItemsReserve table while its data source is
        ' MasterTbl, so columns only show data where field names match.
        gv.PopulateColumns(m_dsReportResult.Tables("ItemsReserve"))

        FormatReportgridViewSR002(gv, m_gvItemsDetail)

    End Sub

    Public Sub FormatReportgridViewSR002(ByRef maingridview As GridView, ByRef detailgridview As GridView)

        ' Main view settings are keyed by the control name, while the detail view's are keyed by
        ' report type plus view name, so each report keeps separate detail layouts.
        Call LoadGridViewSetting(maingridview, Me.Name, gb_CurrentUser.UserID, gb_ControlUserID)
        If Not detailgridview Is Nothing Then
            Common.ApplyDefaultSkinGridView(detailgridview, Nothing, False, False)

            ' Handlers are added on every call, which stays single per view only because the
            ' detail view is newly created on each run.
            AddHandler detailgridview.DragObjectDrop, AddressOf HandleReportChildDoDragDrop ' Handle drag and drop of column

            AddHandler detailgridview.ColumnWidthChanged, AddressOf HandleReportChildDoColumnWidthChanged 'handle column width changed
            Call LoadGridViewSetting(detailgridview, m_strReportType & detailgridview.Name, gb_CurrentUser.UserID, gb_ControlUserID)
        End If
        If Not detailgridview.Columns("Difference") Is Nothing Then
            detailgridview.Columns("Difference").DisplayFormat.FormatType = FormatType.Custom
            detailgridview.Columns("Difference").DisplayFormat.FormatString = gb_QtyFormatString
        End If

        ' Footer must be on for the column SummaryItem totals set below to be visible.
        maingridview.OptionsView.ShowFooter = True
        If Not maingridview.Columns("total_bal_reserve") Is Nothing Then
            maingridview.Columns("total_bal_reserve").SummaryItem.FieldName = "total_bal_reserve"
            maingridview.Columns("total_bal_reserve").SummaryItem.SummaryType = SummaryItemType.Sum
        End If
        If Not maingridview.Columns("item_code") Is Nothing Then
            maingridview.Columns("item_code").SummaryItem.FieldName = "item_code"
            maingridview.Columns("item_code").SummaryItem.SummaryType = SummaryItemType.Sum
            ' The footer for item_code uses the Sum summary type with the "(# Item)" display
            ' format.
            maingridview.Columns("item_code").SummaryItem.DisplayFormat = "(# Item)"
        End If

        ' Applied last so stored user preferences can override the default summaries and formats
        ' set above.
        Call LoadUserGridPreference(maingridview, Me.Name, gb_CurrentUser.UserID, gb_ControlUserID)

    End Sub

    ''' <summary>
    ''' Same flow as SR002, except the relation and main data source use the GRN table keyed on
    ''' grn_no, and the detail data comes from the release query.
    ''' </summary>
    Public Sub RunReportSR003(ByRef m_strMasterwhereclause As String, ByRef m_strDetailwhereclause As String)

        '--- Clear grid view's columns 
        gv.Columns.Clear()
        m_dsReportResult = Nothing
        m_dsReportResult = New DataSet
        m_objReportQueries = New clsReports

        If m_strMasterwhereclause.Trim = String.Empty Then
            m_objReportQueries.GetItemReserveDetails(gb_ControlUserGroup, gb_ControlUserID, m_dsReportResult, m_strMasterwhereclause, -1)
            If m_dsReportResult.Tables(MasterTbl).Rows.Count > 0 Then
                ' As in SR002, a blank master clause causes the detail clause to be replaced with
                ' the grn_no list from the master rows, and ByRef returns it to the caller.
                m_strDetailwhereclause = " AND a.grn_no in (" & m_objReportQueries.GetFilterStringByMasterTable(m_dsReportResult.Tables(MasterTbl), "grn_no") & ")"
            End If
            m_objReportQueries.GetItemReleaseDetails(gb_ControlUserGroup, gb_ControlUserID, m_dsReportResult, m_strDetailwhereclause)
        Else
            m_objReportQueries.GetItemReserveDetails(gb_ControlUserGroup, gb_ControlUserID, m_dsReportResult, m_strMasterwhereclause, -1)
            m_objReportQueries.GetItemReleaseDetails(gb_ControlUserGroup, gb_ControlUserID, m_dsReportResult, m_strDetailwhereclause)
        End If
        If m_dsReportResult Is Nothing Then Exit Sub
        If m_dsReportResult.Tables("GRN") Is Nothing Then Exit Sub
        If m_dsReportResult.Tables(DetailTbl) Is Nothing Then Exit Sub

        Dim dcParent As DataColumn
        Dim dcChild As DataColumn
        ' Links each GRN row to its detail rows through grn_no, so expanding a GRN in the grid
        ' shows only its own detail lines.
        dcParent = m_dsReportResult.Tables("GRN").Columns("grn_no")
        dcChild = m_dsReportResult.Tables(DetailTbl).Columns("grn_no")
        m_dsReportResult.Relations.Add("Items", dcParent, dcChild)

        gc.DataSource = m_dsReportResult.Tables("GRN")
        gc.ForceInitialize()
        m_gvItemsDetail = Nothing
        m_gvItemsDetail = New GridView(gc)
        m_gvItemsDetail.HorzScrollVisibility = ScrollVisibility.Always
        m_gvItemsDetail.VertScrollVisibility = ScrollVisibility.Always
        m_gvItemsDetail.OptionsView.ColumnAutoWidth = False
        m_gvItemsDetail.OptionsBehavior.Editable = False
        m_gvItemsDetail.BestFitColumns()

        gc.LevelTree.Nodes.Clear()
        gc.LevelTree.Nodes.Add("Items", m_gvItemsDetail)
        ' Detail view columns come from DetailTbl, but the main view's columns come from MasterTbl
        ' while its rows come from the GRN table.
        m_gvItemsDetail.PopulateColumns(m_dsReportResult.Tables(DetailTbl))
        gv.PopulateColumns(m_dsReportResult.Tables(MasterTbl))

        FormatReportgridViewSR003(gv, m_gvItemsDetail)

    End Sub

    Public Sub FormatReportgridViewSR003(ByRef maingridview As GridView, ByRef detailgridview As GridView)

        Call LoadGridViewSetting(maingridview, Me.Name, gb_CurrentUser.UserID, gb_ControlUserID)
        If Not detailgridview Is Nothing Then
            Common.ApplyDefaultSkinGridView(detailgridview, Nothing, False, False)

            AddHandler detailgridview.DragObjectDrop, AddressOf HandleReportChildDoDragDrop ' Handle drag and drop of column

            AddHandler detailgridview.ColumnWidthChanged, AddressOf HandleReportChildDoColumnWidthChanged 'handle column width changed
            Call LoadGridViewSetting(detailgridview, m_strReportType & detailgridview.Name, gb_CurrentUser.UserID, gb_ControlUserID)
        End If
        If Not detailgridview.Columns("qty") Is Nothing Then
            detailgridview.Columns("qty").DisplayFormat.FormatType = FormatType.Custom
            detailgridview.Columns("qty").DisplayFormat.FormatString = gb_QtyFormatString
            ' Filtering by display text makes the column filter list match the formatted
            ' quantities the user sees rather than raw values.
            detailgridview.Columns("qty").FilterMode = ColumnFilterMode.DisplayText
        End If
        If Not maingridview.Columns("Balance") Is Nothing Then
            ' Balance stays in the data but is hidden from the main view.
            maingridview.Columns("Balance").Visible = False
        End If

        maingridview.OptionsView.ShowFooter = True
        If Not maingridview.Columns("total_qty_registered") Is Nothing Then
            maingridview.Columns("total_qty_registered").SummaryItem.FieldName = "total_qty_registered"
            maingridview.Columns("total_qty_registered").SummaryItem.SummaryType = SummaryItemType.Sum
        End If
        If Not maingridview.Columns("bal_unregistered") Is Nothing Then
            maingridview.Columns("bal_unregistered").SummaryItem.FieldName = "bal_unregistered"
            maingridview.Columns("bal_unregistered").SummaryItem.SummaryType = SummaryItemType.Sum
        End If
        If Not maingridview.Columns("bal_uncounted") Is Nothing Then
            maingridview.Columns("bal_uncounted").SummaryItem.FieldName = "bal_uncounted"
            maingridview.Columns("bal_uncounted").SummaryItem.SummaryType = SummaryItemType.Sum
        End If
        If Not maingridview.Columns("item_code") Is Nothing Then
            ' item_code gets a custom display format using the quantity format string.
            maingridview.Columns("item_code").DisplayFormat.FormatType = FormatType.Custom
            maingridview.Columns("item_code").DisplayFormat.FormatString = gb_QtyFormatString
        End If

        Call LoadUserGridPreference(maingridview, Me.Name, gb_CurrentUser.UserID, gb_ControlUserID)

    End Sub

    ''' <summary>
    ''' Flat report with no detail level; the reference date is passed straight to the alert
    ''' statistic query.
    ''' </summary>
    Public Sub RunReportAL002(ByRef m_strReferenceDate As String)


        gv.Columns.Clear()
        m_dsReportResult = Nothing
        m_dsReportResult = New DataSet

        m_objReportQueries = New clsReports

        m_objReportQueries.GetAlertStatistic(gb_ControlUserGroup, gb_ControlUserID, m_dsReportResult, m_strReferenceDate)
        If m_dsReportResult Is Nothing Then Exit Sub
        ' A DataSet with no tables would fail at Tables(0), so the run stops here with the grid
        ' columns already cleared.
        If m_dsReportResult.Tables.Count = 0 Then Exit Sub

        Dim dvTable1 As DataView
        Dim dvMGR As DataViewManager
        ' Binds through a view created by a DataViewManager over the DataSet rather than binding
        ' the DataTable directly.
        dvMGR = New DataViewManager(m_dsReportResult)
        dvTable1 = dvMGR.CreateDataView(m_dsReportResult.Tables(0))
        gc.DataSource = dvTable1
        gv.PopulateColumns(m_dsReportResult.Tables(0))

        FormatReportgridViewAL002(gv)
    End Sub

    Public Sub FormatReportgridViewAL002(ByRef maingridview As GridView)


        ' The view is editable with buttons always shown, while the loop below makes every column
        ' read-only, so in-cell buttons remain usable without allowing values to change.
        maingridview.ShowButtonMode = ShowButtonModeEnum.ShowAlways
        maingridview.OptionsBehavior.Editable = True

        For ii As Integer = 0 To maingridview.Columns.Count - 1
            maingridview.Columns(ii).OptionsColumn.ReadOnly = True
        Next

        maingridview.OptionsView.ShowFooter = True
        ' Every column except alert_id and Ticked gets a Sum footer in "(# count)" format; for
        ' columns alert_id, Ticked, A and B, only A and B get totals.
        For ii As Integer = 0 To maingridview.Columns.Count - 1
            If maingridview.Columns(ii).FieldName <> "alert_id" And maingridview.Columns(ii).FieldName <> "Ticked" Then
                ' The column is looked up again by its own FieldName, which resolves to the same
                ' column as Columns(ii).
                maingridview.Columns(maingridview.Columns(ii).FieldName).SummaryItem.FieldName = maingridview.Columns(ii).FieldName
                maingridview.Columns(maingridview.Columns(ii).FieldName).SummaryItem.SummaryType = SummaryItemType.Sum
                maingridview.Columns(maingridview.Columns(ii).FieldName).SummaryItem.DisplayFormat = "(# count)"
            End If
        Next

        Call LoadUserGridPreference(maingridview, Me.Name, gb_CurrentUser.UserID, gb_ControlUserID)

    End Sub
    ''' <summary>
    ''' Flat report bound to the first table of the item master maintenance result, with the same
    ''' empty-result exits as AL002.
    ''' </summary>
    Public Sub RunReportRS010(ByRef m_strMasterwhereclause As String)

        gv.Columns.Clear()

        m_dsReportResult = Nothing
        m_dsReportResult = New DataSet
        m_objReportQueries = New clsReports

        If m_strMasterwhereclause.Trim = String.Empty Then
            m_objReportQueries.GetItemMasterMainteneance(gb_ControlUserGroup, gb_ControlUserID, m_dsReportResult, m_strMasterwhereclause, -1)
        Else
            m_objReportQueries.GetItemMasterMainteneance(gb_ControlUserGroup, gb_ControlUserID, m_dsReportResult, m_strMasterwhereclause, -1)
        End If

        ' Nothing and no-table results stop the run before binding, which leaves the grid with no
        ' columns and the remark label unchanged.
        If m_dsReportResult Is Nothing Then Exit Sub
        If m_dsReportResult.Tables.Count = 0 Then Exit Sub
        Dim dvTable1 As DataView
        Dim dvMGR As DataViewManager
        dvMGR = New DataViewManager(m_dsReportResult)
        dvTable1 = dvMGR.CreateDataView(m_dsReportResult.Tables(0))
        gc.DataSource = dvTable1
        gv.PopulateColumns(m_dsReportResult.Tables(0))

        FormatReportgridViewRS010(gv)
        ' The remark is shown only after a successful bind and format, so an empty result never
        ' displays it.
        lblRemark.Visible = True
        lblRemark.Text = "* Remark: Total Ideal Inventory is recommend by system. Please check with your inventory policy."

    End Sub
End Class

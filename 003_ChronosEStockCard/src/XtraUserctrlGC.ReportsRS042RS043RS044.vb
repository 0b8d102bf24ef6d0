' Builds and formats grid reports on the control's shared grid `gc` and its main view `gv`.
' `RunReportRS043` loads a purchase-cost dataset through `clsReports` and binds its first table
' through a `DataViewManager` view before formatting the columns. `RunReportRS044` fills one
' `DataSet` with several queries and links `Master` rows to `SalesOrderDetail` and `Picking` rows
' by a two-column key. It then gives `gc` two fresh detail views as level-tree nodes. The
' formatting routines wrap their column changes in `format_FieldChooser` and `set_FieldChooser`
' calls that use the same report key.
Imports Chronos.clsCommon
Imports Chronos.EStockCard.SharedClass
Imports DevExpress.XtraReports.UI
Imports eStockCardCustomReport
Imports System.Data.SqlClient
Imports Chronos.Localization

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Reports Format And View"

    ''' <summary>
    ''' Kept across `RunReportRS044` calls so the previous run's view can be disposed before a
    ''' replacement is created.
    ''' </summary>
    Private m_gridviewSODetails As DevExpress.XtraGrid.Views.Grid.GridView
    Private m_gridviewSPDetails As DevExpress.XtraGrid.Views.Grid.GridView

    Public Sub FormatReportgridViewRS042(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)
        ' This call and `set_FieldChooser` at the end take the same GRN cost report key, user ID
        ' and login ID.
        format_FieldChooser(maingridview, gc_ac_GRN_Cost_Report, gl_objLoginUser.UserID, loginID)
        ' Clearing first keeps repeated formatting from stacking more sum items onto the view.
        maingridview.GroupSummary.Clear()
        If Not maingridview.Columns("Jumlah Harga") Is Nothing Then

            maingridview.Columns("Jumlah Harga").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            ' With `gl_strDecimalPlaces` = "2" the format is "f2", so 1234.5 displays as 1234.50.
            maingridview.Columns("Jumlah Harga").DisplayFormat.FormatString = "f" & gl_strDecimalPlaces
        End If

        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "Jumlah Harga", Nothing, "JOIN : " & gl_strDecimalPlaces & " : JOIN")
        If Not maingridview.Columns("Kos Pembelian") Is Nothing Then
            ' Hiding the column and removing it from the customization form stops the user from
            ' bringing it back through the field chooser.
            maingridview.Columns("Kos Pembelian").Visible = False
            maingridview.Columns("Kos Pembelian").OptionsColumn.ShowInCustomizationForm = False
        End If

        If Not maingridview.Columns("Nett Total") Is Nothing Then
            maingridview.Columns("Nett Total").SummaryItem.FieldName = "Nett Total"
            maingridview.Columns("Nett Total").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            ' With "2" this gives "SUM : {0:n2}", so 12345.678 shows as "SUM : 12,345.68", with
            ' group separators following the current culture.
            maingridview.Columns("Nett Total").SummaryItem.DisplayFormat = "SUM : {0:n" & gl_strDecimalPlaces & "}"

        End If

        set_FieldChooser(maingridview, gc_ac_GRN_Cost_Report, gl_objLoginUser.UserID, loginID)
    End Sub

    Public Sub RunReportRS043(ByRef m_strMasterwhereclause As String)

        Dim dv As DataView
        ' Columns from any earlier report are cleared and `m_ds` is replaced, so no old tables or
        ' columns carry over.
        gv.Columns.Clear()
        m_ds = Nothing
        m_ds = New DataSet

        m_clsReports = New clsReports()
        If m_strMasterwhereclause.Trim = String.Empty Then

            m_clsReports.GetGrnCostReport(gl_strLoginCompanyCode, loginID, m_ds, m_strMasterwhereclause, "", -1)

        Else

            m_clsReports.GetGrnCostReport(gl_strLoginCompanyCode, loginID, m_ds, m_strMasterwhereclause, "", -1)
        End If

        If Not m_ds Is Nothing Then
            ' With no tables the method returns before binding and leaves `gv` with no columns.
            If m_ds.Tables.Count = 0 Then
                Return
            End If
            Dim manager As DataViewManager
            manager = New DataViewManager(m_ds)

            ' The view comes from the manager so it follows the manager's view settings for that
            ' table.
            dv = manager.CreateDataView(m_ds.Tables(0))
            gc.DataSource = dv
            ' Columns must exist before formatting, because the formatter looks columns up by name
            ' and skips any it cannot find.
            gv.PopulateColumns(m_ds.Tables(0))

            FormatReportgridViewRS043(gv)
        End If
    End Sub

    Public Sub FormatReportgridViewRS043(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)
        ' Same steps as the RS042 formatter, but uses the purchase summary report key and hides no
        ' column.
        format_FieldChooser(maingridview, gc_ac_Purchase_Summary_Report, gl_objLoginUser.UserID, loginID)
        maingridview.GroupSummary.Clear()
        If Not maingridview.Columns("Jumlah Harga") Is Nothing Then

            maingridview.Columns("Jumlah Harga").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("Jumlah Harga").DisplayFormat.FormatString = "f" & gl_strDecimalPlaces
        End If

        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "Jumlah Harga", Nothing, "JOIN : " & gl_strDecimalPlaces & " : JOIN")

        If Not maingridview.Columns("Nett Total") Is Nothing Then
            maingridview.Columns("Nett Total").SummaryItem.FieldName = "Nett Total"
            maingridview.Columns("Nett Total").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("Nett Total").SummaryItem.DisplayFormat = "SUM : {0:n" & gl_strDecimalPlaces & "}"

        End If

        set_FieldChooser(maingridview, gc_ac_Purchase_Summary_Report, gl_objLoginUser.UserID, loginID)
    End Sub

    Public Sub RunReportRS044(ByRef m_strMasterwhereclause As String, ByRef m_strDetailwhereclause As String)

        gv.Columns.Clear()
        m_ds = Nothing
        m_ds = New DataSet

        m_clsReports = New clsReports()
        If m_strMasterwhereclause.Trim = String.Empty Then


            ' Every query call adds to the same `m_ds`, and the tables read below are looked up by
            ' name in it.
            m_clsReports.GetSalesOrderDetailsReport(gl_strLoginCompanyCode, loginID, m_ds, m_strMasterwhereclause, -1)
            ' If the query leaves no table named `SalesOrder`, this lookup throws
            ' `NullReferenceException`.
            If m_ds.Tables("SalesOrder").Rows.Count > 0 Then
            End If

            m_clsReports.GetSalesPicking(gl_strLoginCompanyCode, loginID, m_ds, m_strDetailwhereclause, -1)

            m_clsReports.GetSalesDelivery(gl_strLoginCompanyCode, loginID, m_ds, m_strDetailwhereclause, -1)

        Else

            m_clsReports.GetSalesOrderDetailsReport(gl_strLoginCompanyCode, loginID, m_ds, m_strMasterwhereclause, -1)
            If m_ds.Tables("SalesOrder").Rows.Count > 0 Then
            End If

            m_clsReports.GetSalesPicking(gl_strLoginCompanyCode, loginID, m_ds, m_strDetailwhereclause, -1)

            m_clsReports.GetSalesDelivery(gl_strLoginCompanyCode, loginID, m_ds, m_strDetailwhereclause, -1)
        End If


        If Not m_ds Is Nothing Then
            ' A missing `Master`, `SalesOrderDetail` or `Picking` table ends the run before any
            ' relation or view is built.
            If m_ds.Tables("Master") Is Nothing Then
                Return
            End If

            If m_ds.Tables("SalesOrderDetail") Is Nothing Then
                Return
            End If

            If m_ds.Tables("Picking") Is Nothing Then
                Return
            End If
            ' In VB `(1)` declares indexes 0 to 1, giving the two slots of the composite key.
            Dim salesorderPrimary(1) As DataColumn
            Dim salesorderforeign(1) As DataColumn
            Dim salesorderforeign1(1) As DataColumn

            ' Each `Master` row is keyed by `TRX` plus `RECORDTYPE`, and each child matches it
            ' through `REFERENCE2` plus `RECORDTYPE`.
            salesorderPrimary(0) = m_ds.Tables("Master").Columns("TRX")
            salesorderPrimary(1) = m_ds.Tables("Master").Columns("RECORDTYPE")

            salesorderforeign(0) = m_ds.Tables("SalesOrderDetail").Columns("REFERENCE2")
            salesorderforeign(1) = m_ds.Tables("SalesOrderDetail").Columns("RECORDTYPE")

            salesorderforeign1(0) = m_ds.Tables("Picking").Columns("REFERENCE2")
            salesorderforeign1(1) = m_ds.Tables("Picking").Columns("RECORDTYPE")



            ' Passing `False` creates no unique or foreign-key constraints, so duplicate master
            ' keys or children without a parent do not throw.
            m_ds.Relations.Add("SalesOrderDetail", salesorderPrimary, salesorderforeign, False)
            m_ds.Relations.Add("Picking", salesorderPrimary, salesorderforeign1, False)

            ' `ForceInitialize` makes the grid build its main view against `Master` before the
            ' level tree is replaced.
            gc.DataSource = m_ds.Tables("Master")
            gc.ForceInitialize()
            ' Level nodes are matched by relation name, so the node names added below must equal
            ' the relation names "SalesOrderDetail" and "Picking".
            gc.LevelTree.Nodes.Clear()
            ' The old detail view is disposed before a new one is created, so each run leaves one
            ' view per relation.
            If Not m_gridviewSODetails Is Nothing Then m_gridviewSODetails.Dispose()
            m_gridviewSODetails = Nothing

            m_gridviewSODetails = New DevExpress.XtraGrid.Views.Grid.GridView(gc)
            m_gridviewSODetails.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
            m_gridviewSODetails.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
            m_gridviewSODetails.OptionsView.ColumnAutoWidth = False
            m_gridviewSODetails.OptionsBehavior.Editable = False
            m_gridviewSODetails.BestFitColumns()
            m_gridviewSODetails.ViewCaption = "Sales Orders"

            gc.LevelTree.Nodes.Add("SalesOrderDetail", m_gridviewSODetails)

            If Not m_gridviewSPDetails Is Nothing Then m_gridviewSPDetails.Dispose()
            m_gridviewSPDetails = Nothing

            m_gridviewSPDetails = New DevExpress.XtraGrid.Views.Grid.GridView(gc)
            m_gridviewSPDetails.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
            m_gridviewSPDetails.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
            m_gridviewSPDetails.OptionsView.ColumnAutoWidth = False
            m_gridviewSPDetails.OptionsBehavior.Editable = False
            m_gridviewSPDetails.BestFitColumns()
            m_gridviewSPDetails.ViewCaption = "Picking"

            gc.LevelTree.Nodes.Add("Picking", m_gridviewSPDetails)
            ' Columns come from the child tables themselves, so they match the rows the relations
            ' return.
            m_gridviewSODetails.PopulateColumns(m_ds.Tables("SalesOrderDetail"))
            m_gridviewSPDetails.PopulateColumns(m_ds.Tables("Picking"))

            ' `gv` takes its columns from `m_ds.Tables(0)`, the first table the report calls
            ' added, while `gc` is bound to `Master`.
            gv.PopulateColumns(m_ds.Tables(0))

            ' Detail tabs let an expanded master row switch between its "Sales Orders" and
            ' "Picking" children.
            gv.OptionsDetail.ShowDetailTabs = True
            FormatReportgridViewRS044(gv)
        End If
    End Sub

#End Region

End Class

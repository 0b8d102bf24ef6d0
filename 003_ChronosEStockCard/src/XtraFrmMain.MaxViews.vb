' Opens enlarged pop-up copies of three on-form report grids: alert detail, month end and stock
' take. Each method starts from the source grid's main view, casts its DataSource to a DataView,
' takes the DataView's Table.DataSet, and binds a new grid in a fresh XtraFrmMaxView to Tables(0)
' of that DataSet. The pop-up therefore shows the same DataTable objects without loading the data
' again. Each method then hands formatting back to the source control's report-formatting method,
' applies ApplyDefaultSkinGridView, makes the view read-only and shows the window. The casts need
' the source grid to hold a DataView-backed source; any other DataSource makes CType throw.
Imports DevExpress
Imports DevExpress.Xpo
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraGrid.Views

Partial Public Class XtraFrmMain
    Inherits DevExpress.XtraEditors.XtraForm

    Private ctrlStockTake As XtraUserctrlStkTake

    Private tabMthEnd As DevExpress.XtraTab.XtraTabPage
    Private tabAlert As DevExpress.XtraTab.XtraTabPage
    Private TabStkTake As DevExpress.XtraTab.XtraTabPage

    ''' <summary>
    ''' Builds a three-page TabControl with one new grid for each table. The form-level TapCtrl
    ''' field is assigned to the new TabControl, which is then added to the pop-up window.
    ''' </summary>
    Private Sub ShowAlertDetailMaxView()
        Dim frm As XtraFrmMaxView = New XtraFrmMaxView
        Dim inventoryDataSource As Object, itemReserve As Object, shelfLife As Object
        Dim objDataSetInventory As DataSet, objDataSetItemReserve As DataSet, objDataSetShelfLife As DataSet

        ' These form-level grid and view fields are replaced on every call, so afterwards they
        ' refer to the pop-up's grids, not to any earlier ones.
        gridInv = New DevExpress.XtraGrid.GridControl
        gridItemReserve = New DevExpress.XtraGrid.GridControl
        gridShelfLife = New DevExpress.XtraGrid.GridControl

        viewInv = New DevExpress.XtraGrid.Views.Grid.GridView(gridInv)
        viewItemReserve = New DevExpress.XtraGrid.Views.Grid.GridView(gridItemReserve)
        viewShelfLife = New DevExpress.XtraGrid.Views.Grid.GridView(gridShelfLife)

        Me.TapCtrl = New TabControl()

        Dim InvPage As New TabPage()
        Dim ItemReservePage As New TabPage()
        Dim ShelfLifePage As New TabPage()

        ' TurnOff the Detail Tab
        viewInv.OptionsDetail.ShowDetailTabs = False
        viewItemReserve.OptionsDetail.ShowDetailTabs = False
        viewShelfLife.OptionsDetail.ShowDetailTabs = False


        inventoryDataSource = ctrlAlertDetail.gcInv.DataSource
        itemReserve = ctrlAlertDetail.gcItemReserve.DataSource
        shelfLife = ctrlAlertDetail.gcShelfLife.DataSource
        ' The new grid is bound to the underlying table rather than to the DataView, so any
        ' RowFilter or Sort on that DataView is not carried into the pop-up.
        objDataSetInventory = CType(CType(ctrlAlertDetail.gcInv.MainView, Grid.GridView).DataSource, DataView).Table.DataSet

        Me.gridInv.DataSource = objDataSetInventory.Tables(0)

        Me.gridInv.ForceInitialize()


        objDataSetItemReserve = CType(CType(ctrlAlertDetail.gcItemReserve.MainView, Grid.GridView).DataSource, DataView).Table.DataSet
        Me.gridItemReserve.DataSource = objDataSetItemReserve.Tables(0)
        Me.gridItemReserve.ForceInitialize()

        objDataSetShelfLife = CType(CType(ctrlAlertDetail.gcShelfLife.MainView, Grid.GridView).DataSource, DataView).Table.DataSet
        Me.gridShelfLife.DataSource = objDataSetShelfLife.Tables(0)
        Me.gridShelfLife.ForceInitialize()

        ' The view is registered as the MainView and added to the ViewCollection. PopulateColumns
        ' then creates one column per DataColumn, and this happens before the report-specific
        ' formatting below runs.
        Me.gridInv.MainView = viewInv
        Me.gridInv.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {viewInv})
        viewInv.GridControl = gridInv
        viewInv.PopulateColumns(objDataSetInventory.Tables(0))

        Me.gridItemReserve.MainView = viewItemReserve
        Me.gridItemReserve.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {viewItemReserve})
        viewItemReserve.GridControl = gridItemReserve
        viewItemReserve.PopulateColumns(objDataSetItemReserve.Tables(0))

        Me.gridShelfLife.MainView = viewShelfLife
        Me.gridShelfLife.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {viewShelfLife})
        viewShelfLife.GridControl = gridShelfLife
        viewShelfLife.PopulateColumns(objDataSetShelfLife.Tables(0))

        ' Only the AL001 report type gets the alert-detail formatting. For other types the grids
        ' keep the columns just populated.
        If ctrlAlertDetail.m_strReportType = DECREPTYPE.AL001 Then
            ctrlAlertDetail.FormatReportgridViewAL001ForInv(viewInv)
            ctrlAlertDetail.FormatReportgridViewAL001ForItemReserve(viewItemReserve)
            ctrlAlertDetail.FormatReportgridViewAL001ForShelfLife(viewShelfLife)
        End If

        InvPage.Controls.Add(gridInv)
        ItemReservePage.Controls.Add(gridItemReserve)
        ShelfLifePage.Controls.Add(gridShelfLife)

        TapCtrl.TabPages.Add(InvPage)
        TapCtrl.TabPages.Add(ItemReservePage)
        TapCtrl.TabPages.Add(ShelfLifePage)

        ApplyDefaultSkinGridView(viewInv, gridInv, False, False)
        ApplyDefaultSkinGridView(viewItemReserve, gridItemReserve, False, False)
        ApplyDefaultSkinGridView(viewShelfLife, gridShelfLife, False, False)

        ' Columns.View is the view itself, so this line switches off editing on the whole grid.
        viewInv.Columns.View.OptionsBehavior.Editable = False
        viewItemReserve.Columns.View.OptionsBehavior.Editable = False
        viewShelfLife.Columns.View.OptionsBehavior.Editable = False

        frm.Controls.Add(TapCtrl)
        Me.TapCtrl.BringToFront()
        ' The window title is taken from the TpSO tab's caption.
        frm.Text = TpSO.Text
        TapCtrl.Dock = DockStyle.Fill
        frm.Show()
    End Sub

    ''' <summary>
    ''' Shows the month-end grid in a pop-up, with an optional master-detail level. gvl starts as a
    ''' standalone GridView, so it is never Nothing. It is either attached as the detail level or
    ''' left unattached, and in both cases it is passed to FormatReportgridViewIV007.
    ''' </summary>
    Private Sub ShowMthEndMaxView()
        Dim frm As XtraFrmMaxView = New XtraFrmMaxView
        Dim objDataSource As Object = Nothing
        Dim objDataSet As DataSet = Nothing
        Dim gvl As New DevExpress.XtraGrid.Views.Grid.GridView

        UserCtrlMthEnd = New XtraUserCtrlMthEndMaxView

        objDataSource = ctrlMonthEnd.gc.DataSource
        ' The month-end source uses a BandedGridView. Its DataSet holds the master rows in
        ' Tables(0), and the child rows used below in Tables(1).
        objDataSet = CType(CType(ctrlMonthEnd.gc.MainView, BandedGrid.BandedGridView).DataSource, DataView).Table.DataSet


        'objDataSet is a Dataset with 2 datatables, 1 datasetrelation
        UserCtrlMthEnd.gc.DataSource = objDataSet.Tables(0)

        UserCtrlMthEnd.gc.ForceInitialize()

        ' A detail level is built only when the DataSet has at least one relation. Only the first
        ' relation is used.
        If objDataSet.Relations.Count > 0 AndAlso Not (objDataSet.Relations.Item(0) Is Nothing) Then

            gvl = New DevExpress.XtraGrid.Views.Grid.GridView(UserCtrlMthEnd.gc)
            gvl.Columns.Clear()
            gvl.OptionsDetail.ShowDetailTabs = False
            gvl.OptionsDetail.SmartDetailHeight = True
            gvl.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
            gvl.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
            gvl.OptionsView.ColumnAutoWidth = False

            gvl.OptionsBehavior.Editable = False

            gvl.BestFitColumns()
            ' The level node is keyed by the relation's name. This is how the grid knows to show
            ' gvl for the child rows of each master row.
            UserCtrlMthEnd.gc.LevelTree.Nodes.Add(objDataSet.Relations.Item(0).RelationName, gvl)
            ' The detail view's columns are built from Tables(1), the child table of the relation.
            gvl.PopulateColumns(objDataSet.Tables(1))

        End If

        ctrlMonthEnd.FormatReportgridViewIV007(UserCtrlMthEnd.gv, gvl)

        frm.Controls.Add(UserCtrlMthEnd)
        UserCtrlMthEnd.BringToFront()
        frm.Text = TpMonthEnd.Text
        UserCtrlMthEnd.Dock = DockStyle.Fill

        ApplyDefaultSkinGridView(UserCtrlMthEnd.gv, UserCtrlMthEnd.gc, False, False)

        If gvl IsNot Nothing Then
            ' Nothing is passed as the grid control argument because gvl does not have its own
            ' GridControl on the form.
            ApplyDefaultSkinGridView(gvl, Nothing, False, False)
            gvl.Columns.View.OptionsBehavior.Editable = False
        End If

        UserCtrlMthEnd.gv.Columns.View.OptionsBehavior.Editable = False

        frm.Show()
    End Sub

    ''' <summary>
    ''' Same pattern with a single grid: the stock-take rows are copied by reference from
    ''' ctrlStkTake into a new XtraUserCtrlStkTakeMaxView.
    ''' </summary>
    Private Sub ShowStkTakeMaxView()
        Dim frm As XtraFrmMaxView = New XtraFrmMaxView
        Dim objDataSource As Object
        Dim objDataSet As DataSet

        objDataSource = Nothing
        objDataSet = Nothing

        UserCtrlStkTakeMaxView = New XtraUserCtrlStkTakeMaxView

        objDataSource = ctrlStkTake.gc.DataSource
        objDataSet = CType(CType(ctrlStkTake.gc.MainView, Grid.GridView).DataSource, DataView).Table.DataSet

        UserCtrlStkTakeMaxView.gc.DataSource = objDataSet.Tables(0)
        UserCtrlStkTakeMaxView.gc.ForceInitialize()

        ' Formatting is applied to the new control's view, not to the original. It runs after
        ' ForceInitialize, once the binding to Tables(0) is in place.
        ctrlStkTake.FormatReportgridViewST002(UserCtrlStkTakeMaxView.gv)

        UserCtrlStkTakeMaxView.Dock = DockStyle.Fill
        frm.Controls.Add(UserCtrlStkTakeMaxView)
        UserCtrlStkTakeMaxView.BringToFront()
        frm.Text = TpStkTake.Text
        ApplyDefaultSkinGridView(UserCtrlStkTakeMaxView.gv, UserCtrlStkTakeMaxView.gc, False, False)

        UserCtrlStkTakeMaxView.gv.Columns.View.OptionsBehavior.Editable = False

        frm.Show()
    End Sub

End Class

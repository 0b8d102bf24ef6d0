' Runs a set of stock and supplier reports inside the shared grid of the XtraUserctrlGC user
' control. Each RunReport method clears the grid view's columns and creates a fresh shared
' DataSet. It then passes the where clause to a clsReports fetch method and binds the first
' returned table to the grid through a DataView. Next it builds one grid column per table column
' and calls the matching FormatReportgridView method. That formatting step relies on the columns
' already existing, so it must come after PopulateColumns.
Imports DevExpress.LookAndFeel
Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Data
Imports System.IO.Ports
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Menu
Imports System.Windows.Forms
Imports DevExpress.LookAndFeel.Repository
Imports DevExpress.Utils
Imports Chronos.EStockCard.GeneralFunctions


Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Report data object replaced by every RunReport call; it keeps only the most recent instance,
    ''' and the filled data lives in the shared ds field.
    ''' </summary>
    Private clsrpt As clsReports

#Region "Reports"

#Region "RS010 Item UOM Conversion"

    ''' <summary>
    ''' Makes the grid view editable, then locks every column and unlocks only the three UOM
    ''' columns, so the view-level switch affects just those columns.
    ''' </summary>
    Public Sub FormatReportgridViewRS010(ByRef maingridview As GridView)

        ' Applies the shared layout for this report, keyed by a resource string and the current
        ' user, before any per-column options are changed.
        GeneralFunctions.FormatGridView(maingridview, LoadStringResxValue("mgt_y_Confram"), gdrCurrentUser.UserID, strConnstring)
        ' Always shows editor buttons in editable cells, so the unlocked UOM columns display their
        ' buttons without first being focused.
        maingridview.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        maingridview.OptionsBehavior.Editable = True

        ' Turns off editing for every column first; the lines below re-enable only the named ones,
        ' so columns added later stay read-only by default.
        For intx = 0 To maingridview.Columns.Count - 1
            maingridview.Columns(intx).OptionsColumn.AllowEdit = False
        Next

        ' Columns are looked up by their resource-string names, so the result set must contain a
        ' column with exactly this name for the option to be set.
        maingridview.Columns(LoadStringResxValue("mgt_l_iconframUOM")).OptionsColumn.AllowEdit = True
        maingridview.Columns(LoadStringResxValue("mgt_l_iconframDSC")).OptionsColumn.ReadOnly = True

        maingridview.Columns(LoadStringResxValue("mgt_l_iconfram3rdUOM")).OptionsColumn.AllowEdit = True
        maingridview.Columns(LoadStringResxValue("mgt_l_iconfram3rdDSC")).OptionsColumn.ReadOnly = True

        maingridview.Columns(LoadStringResxValue("mgt_l_iconfram4thUOM")).OptionsColumn.AllowEdit = True
        maingridview.Columns(LoadStringResxValue("mgt_l_iconfram4thDSC")).OptionsColumn.ReadOnly = True

        ' Runs after all column options are set, with a second resource key, so saved per-user
        ' settings are applied to the finished layout.
        GeneralFunctions.ApplyGridViewSettings(maingridview, LoadStringResxValue("mgt_y_Confram2"), gdrCurrentUser.UserID, strConnstring)

    End Sub
#End Region

#Region "RS002 FIFO Report/Query"

    ''' <summary>
    ''' Loads the report data into a new DataSet, binds the first table to the grid and formats it;
    ''' the where clause is passed through unchanged, with -1 as the final argument.
    ''' </summary>
    Public Sub RunReportRS002(ByRef m_strMasterwhereclause As String)
        ' Columns are cleared before rebinding so headers from the previous report do not remain
        ' when the new table has a different shape.
        gv.Columns.Clear()
        ds = Nothing
        ' A new DataSet is created so the fetch fills an empty container rather than adding tables
        ' to the previous report's data.
        ds = New DataSet

        clsrpt = New clsReports
        If m_strMasterwhereclause.Trim = String.Empty Then
            clsrpt.GetItemUOMConversion(gdrUserAccess, strConnstring, ds, m_strMasterwhereclause, -1)
        Else
            clsrpt.GetItemUOMConversion(gdrUserAccess, strConnstring, ds, m_strMasterwhereclause, -1)
        End If
        ' If the fetch returns no tables, the method exits with the columns cleared but without
        ' resetting gc.DataSource.
        If Not ds Is Nothing Then
            If ds.Tables.Count = 0 Then Exit Sub
            Dim objMasterDv As DataView
            Dim objDvManager As New DataViewManager(ds)
            ' The view built by the DataViewManager, not the raw table, becomes the grid's data
            ' source, so row filtering and sorting work on that view.
            objMasterDv = objDvManager.CreateDataView(ds.Tables(0))
            gc.DataSource = objMasterDv
            ' Creates one grid column per DataColumn of the first table; the format call below
            ' looks columns up by name and depends on this step.
            gv.PopulateColumns(ds.Tables(0))
            FormatReportgridViewRS002(gv)
        End If

    End Sub

    ''' <summary>
    ''' Applies only the shared layout and saved user settings, with no per-column changes for this
    ''' report.
    ''' </summary>
    Public Sub FormatReportgridViewRS002(ByRef maingridview As GridView)

        GeneralFunctions.FormatGridView(maingridview, LoadStringResxValue("mgt_y_Purchase"), gdrCurrentUser.UserID, strConnstring)
        GeneralFunctions.ApplyGridViewSettings(maingridview, LoadStringResxValue("mgt_y_Purchase2"), gdrCurrentUser.UserID, strConnstring)

    End Sub
#End Region

#Region "RS001 Stock Card Report"

    ''' <summary>
    ''' Follows the same clear, fetch, bind, populate and format sequence as the other report
    ''' runners, using the item-grouping fetch.
    ''' </summary>
    Public Sub RunReportRS001(ByRef m_strMasterwhereclause As String)
        gv.Columns.Clear()
        ds = Nothing
        ds = New DataSet
        clsrpt = New clsReports
        If m_strMasterwhereclause.Trim = String.Empty Then
            clsrpt.GetItemGrouping(gdrUserAccess, strConnstring, ds, m_strMasterwhereclause, -1)
        Else
            clsrpt.GetItemGrouping(gdrUserAccess, strConnstring, ds, m_strMasterwhereclause, -1)
        End If
        If Not ds Is Nothing Then
            If ds.Tables.Count = 0 Then Exit Sub
            Dim objMasterDv As DataView
            Dim objDvManager As New DataViewManager(ds)
            objMasterDv = objDvManager.CreateDataView(ds.Tables(0))
            gc.DataSource = objMasterDv
            gv.PopulateColumns(ds.Tables(0))
            FormatReportgridViewRS001(gv)
        End If

    End Sub

    Public Sub FormatReportgridViewRS001(ByRef maingridview As GridView)

        GeneralFunctions.FormatGridView(maingridview, LoadStringResxValue("mgt_y_StockReceipt"), gdrCurrentUser.UserID, strConnstring)
        GeneralFunctions.ApplyGridViewSettings(maingridview, LoadStringResxValue("mgt_y_StockReceipt2"), gdrCurrentUser.UserID, strConnstring)

    End Sub
#End Region

#Region "RS009 List of Alternate Items Report"

    ''' <summary>
    ''' Uses the same sequence with the alternate-items fetch, then shows a remark label whose text
    ''' comes from a resource string.
    ''' </summary>
    Public Sub RunReportRS009(ByRef m_strMasterwhereclause As String)
        gv.Columns.Clear()
        ds = Nothing
        ds = New DataSet
        clsrpt = New clsReports
        If m_strMasterwhereclause.Trim = String.Empty Then
            clsrpt.GetAlternateItems(gdrUserAccess, strConnstring, ds, m_strMasterwhereclause, -1)
        Else
            clsrpt.GetAlternateItems(gdrUserAccess, strConnstring, ds, m_strMasterwhereclause, -1)
        End If
        If Not ds Is Nothing Then
            If ds.Tables.Count = 0 Then Exit Sub
            Dim objMasterDv As DataView
            Dim objDvManager As New DataViewManager(ds)
            objMasterDv = objDvManager.CreateDataView(ds.Tables(0))
            gc.DataSource = objMasterDv
            gv.PopulateColumns(ds.Tables(0))
            FormatReportgridViewRS009(gv)
            ' The remark is set only when data was returned; when there are no tables, the label
            ' keeps its earlier state.
            lblRemark.Visible = True
            lblRemark.Text = LoadStringResxValue("mgt_y_ItemListAlternate2")
        End If

    End Sub

    Public Sub FormatReportgridViewRS009(ByRef maingridview As GridView)

        GeneralFunctions.FormatGridView(maingridview, LoadStringResxValue("mgt_y_ItemListAlternate"), gdrCurrentUser.UserID, strConnstring)
        GeneralFunctions.ApplyGridViewSettings(maingridview, LoadStringResxValue("mgt_y_ItemListAlternate3"), gdrCurrentUser.UserID, strConnstring)

    End Sub
#End Region

#Region "RS004 List of Suppliers"
    ''' <summary>
    ''' Uses the same sequence with the supplier fetch, then shows the supplier remark text under
    ''' the grid.
    ''' </summary>
    Public Sub RunReportRS004(ByRef m_strMasterwhereclause As String)
        gv.Columns.Clear()
        ds = Nothing
        ds = New DataSet
        clsrpt = New clsReports
        If m_strMasterwhereclause.Trim = String.Empty Then
            clsrpt.GetSupplierMasterMainteneance(gdrUserAccess, strConnstring, ds, m_strMasterwhereclause, -1)
        Else
            clsrpt.GetSupplierMasterMainteneance(gdrUserAccess, strConnstring, ds, m_strMasterwhereclause, -1)
        End If
        If Not ds Is Nothing Then
            If ds.Tables.Count = 0 Then Exit Sub
            Dim objMasterDv As DataView
            Dim objDvManager As New DataViewManager(ds)
            objMasterDv = objDvManager.CreateDataView(ds.Tables(0))
            gc.DataSource = objMasterDv
            gv.PopulateColumns(ds.Tables(0))
            FormatReportgridViewRS004(gv)
            lblRemark.Visible = True
            lblRemark.Text = LoadStringResxValue("mgt_y_Suppliers2")
        End If

    End Sub

    ''' <summary>
    ''' Uses the same lock-all-then-unlock pattern as the RS010 formatting, leaving only the
    ''' supplier code column editable.
    ''' </summary>
    Public Sub FormatReportgridViewRS004(ByRef maingridview As GridView)

        GeneralFunctions.FormatGridView(maingridview, LoadStringResxValue("mgt_y_Suppliers"), gdrCurrentUser.UserID, strConnstring)
        maingridview.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        maingridview.OptionsBehavior.Editable = True

        For intx = 0 To maingridview.Columns.Count - 1
            maingridview.Columns(intx).OptionsColumn.AllowEdit = False
        Next

        maingridview.Columns(LoadStringResxValue("mgt_l_suppliercode")).OptionsColumn.AllowEdit = True
        maingridview.Columns(LoadStringResxValue("mgt_l_supplierID")).OptionsColumn.ReadOnly = True

        GeneralFunctions.ApplyGridViewSettings(maingridview, LoadStringResxValue("mgt_y_Suppliers3"), gdrCurrentUser.UserID, strConnstring)

    End Sub

#End Region

#Region "RS027 Purchases by Supplier (Summary)"
    ''' <summary>
    ''' Runs the purchase-by-supplier summary fetch, then formats totals and shows a remark label.
    ''' </summary>
    Public Sub RunReportRS027(ByRef m_strMasterwhereclause As String)
        gv.Columns.Clear()
        ds = Nothing
        ds = New DataSet
        clsrpt = New clsReports
        If m_strMasterwhereclause.Trim = String.Empty Then
            clsrpt.GetPurchaseBySupplierSumm(gdrUserAccess, strConnstring, ds, m_strMasterwhereclause, -1)
        Else
            clsrpt.GetPurchaseBySupplierSumm(gdrUserAccess, strConnstring, ds, m_strMasterwhereclause, -1)
        End If
        If Not ds Is Nothing Then
            If ds.Tables.Count = 0 Then Exit Sub
            Dim objMasterDv As DataView
            Dim objDvManager As New DataViewManager(ds)
            objMasterDv = objDvManager.CreateDataView(ds.Tables(0))
            gc.DataSource = objMasterDv
            gv.PopulateColumns(ds.Tables(0))
            FormatReportgridViewRS027(gv)
            lblRemark.Visible = True
            lblRemark.Text = LoadStringResxValue("mgt_y_PurchasesBySup2")
        End If

    End Sub

    ''' <summary>
    ''' Adds numeric formatting and a footer sum on top of the shared layout, then applies the saved
    ''' user settings last.
    ''' </summary>
    Public Sub FormatReportgridViewRS027(ByRef maingridview As GridView)

        GeneralFunctions.FormatGridView(maingridview, LoadStringResxValue("mgt_y_PurchasesBySup3"), gdrCurrentUser.UserID, strConnstring)

        ' The numeric display format is applied only when the column named by this resource key
        ' exists in the result; otherwise formatting is skipped.
        If Not (maingridview.Columns(LoadStringResxValue("mgt_l_PurchasesBySup7")) Is Nothing) Then
            maingridview.Columns(LoadStringResxValue("mgt_l_PurchasesBySup5")).DisplayFormat.FormatType = FormatType.Numeric
            ' The format string is built from two resource strings placed around
            ' strCommaSingleDecimalFinalString, so the decimal pattern is set outside this method.
            maingridview.Columns(LoadStringResxValue("mgt_l_PurchasesBySup6")).DisplayFormat.FormatString = LoadStringResxValue("mgt_y_Stock ReportRS027") & strCommaSingleDecimalFinalString & LoadStringResxValue("mgt_y_Stock ReportRS032")
        End If

        ' The footer is switched on whether or not the summary block below runs.
        maingridview.OptionsView.ShowFooter = True
        If Not (maingridview.Columns(LoadStringResxValue("mgt_l_PurchasesBySup10")) Is Nothing) Then
            ' The summary reads the field named by the mgt_s_Purchases resource. With Sum
            ' selected, rows of 10.5 and 4.5 would show 15 in the footer, using the same display
            ' pattern as the cells.
            maingridview.Columns(LoadStringResxValue("mgt_l_PurchasesBySup9")).SummaryItem.FieldName = LoadStringResxValue("mgt_s_Purchases")
            maingridview.Columns(LoadStringResxValue("mgt_l_PurchasesBySup8")).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns(LoadStringResxValue("mgt_l_PurchasesBySup11")).SummaryItem.DisplayFormat = LoadStringResxValue("mgt_y_Stock ReportRS027") & strCommaSingleDecimalFinalString & LoadStringResxValue("mgt_y_Stock ReportRS032")
        End If

        GeneralFunctions.ApplyGridViewSettings(maingridview, LoadStringResxValue("mgt_y_PurchasesBySup7"), gdrCurrentUser.UserID, strConnstring)

    End Sub
#End Region

#Region "RS028 Purchases by Supplier (Detailed)"
    ''' <summary>
    ''' Runs the detailed purchase-by-supplier fetch, using the same sequence as the summary report,
    ''' then shows its own remark text.
    ''' </summary>
    Public Sub RunReportRS028(ByRef m_strMasterwhereclause As String)
        gv.Columns.Clear()
        ds = Nothing
        ds = New DataSet
        clsrpt = New clsReports
        If m_strMasterwhereclause.Trim = String.Empty Then
            clsrpt.GetPurchaseBySupplierDetails(gdrUserAccess, strConnstring, ds, m_strMasterwhereclause, -1)
        Else
            clsrpt.GetPurchaseBySupplierDetails(gdrUserAccess, strConnstring, ds, m_strMasterwhereclause, -1)
        End If
        If Not ds Is Nothing Then
            If ds.Tables.Count = 0 Then Exit Sub
            Dim objMasterDv As DataView
            Dim objDvManager As New DataViewManager(ds)
            objMasterDv = objDvManager.CreateDataView(ds.Tables(0))
            gc.DataSource = objMasterDv
            gv.PopulateColumns(ds.Tables(0))
            FormatReportgridViewRS028(gv)
            lblRemark.Visible = True
            lblRemark.Text = LoadStringResxValue("mgt_y_PurchasesBySup3Detailed2")

        End If

    End Sub

#End Region

#End Region
End Class

' Loads and formats result grids for sales and stock reports in a shared user control. Each run
' routine resets the shared grid view gv and DataSet ds, fetches rows through a new clsReports
' with the caller's where clause, and binds a view of the first table to gc. It then builds
' columns from that table and hands the view to its matching formatting routine. Each formatting
' routine applies a saved layout by name, hides key columns, sets number formats and footer sums,
' then applies selection options under the same layout name. Columns must exist before formatting,
' because every column step is skipped when its column is absent.
Option Explicit On

Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPivotGrid
Imports DevExpress.Chart.Export
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Designer
Imports DevExpress.XtraCharts.Printing
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports DevExpress.XtraRichEdit
Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Report data source for this control, replaced by a new instance on every run.
    ''' </summary>
    Dim myReports As clsReports
    ''' <summary>
    ''' Formats the RS016 details grid under the layout name gvRS016Details. Any column missing from
    ''' the bound data is skipped without error.
    ''' </summary>
    Sub FormatReportgridViewRS016Details(ByRef maingridview As GridView)

        FormatDevGridView(maingridview, "gvRS016Details", g_objUser.UserID, g_DBCurrentConnectionString)
        maingridview.GroupSummary.Clear()
        ' The group caption is built from strRecordCount's value at this moment, so later changes
        ' to that variable do not update it.
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Count, "Description", Nothing, "(Jumlah Product=" & strRecordCount & ")")

        Dim strcolumnitem0 As String = "MINMAXKEY"
        If maingridview.Columns(strcolumnitem0) IsNot Nothing Then
            maingridview.Columns(strcolumnitem0).Visible = False
        End If

        ' Key columns and the initial-balance quantity stay in the data but are hidden from view.
        strcolumnitem0 = "MINMAXRECORDKEY"
        If maingridview.Columns(strcolumnitem0) IsNot Nothing Then
            maingridview.Columns(strcolumnitem0).Visible = False
        End If

        strcolumnitem0 = "QTY_INITIALBAL"
        If maingridview.Columns(strcolumnitem0) IsNot Nothing Then
            maingridview.Columns(strcolumnitem0).Visible = False
        End If

        strcolumnitem0 = "QTY_PUR"
        If maingridview.Columns(strcolumnitem0) IsNot Nothing Then
            maingridview.Columns(strcolumnitem0).DisplayFormat.FormatType = FormatType.Custom
            maingridview.Columns(strcolumnitem0).DisplayFormat.FormatString = g_strNumericQtyPicture
        End If

        strcolumnitem0 = "AMT_PUR"
        If maingridview.Columns(strcolumnitem0) IsNot Nothing Then
            maingridview.Columns(strcolumnitem0).DisplayFormat.FormatType = FormatType.Numeric
            ' Currency format with g_CurrencyDecimalPoint digits; for example, a value of 2 gives
            ' "c2", which shows 1234.5 as a two-decimal currency string.
            maingridview.Columns(strcolumnitem0).DisplayFormat.FormatString = "c" & g_CurrencyDecimalPoint
        End If

        strcolumnitem0 = "AMT_PUR_F"
        If maingridview.Columns(strcolumnitem0) IsNot Nothing Then
            maingridview.Columns(strcolumnitem0).DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns(strcolumnitem0).DisplayFormat.FormatString = "c" & g_CurrencyDecimalPoint
        End If

        strcolumnitem0 = "QTY_SAL"
        If maingridview.Columns(strcolumnitem0) IsNot Nothing Then
            maingridview.Columns(strcolumnitem0).DisplayFormat.FormatType = FormatType.Numeric
            ' Sold quantity is always shown with exactly two decimals, unlike QTY_PUR, which uses
            ' the shared quantity picture.
            maingridview.Columns(strcolumnitem0).DisplayFormat.FormatString = "n2"
        End If

        strcolumnitem0 = "AMT_SAL"
        If maingridview.Columns(strcolumnitem0) IsNot Nothing Then
            maingridview.Columns(strcolumnitem0).DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns(strcolumnitem0).DisplayFormat.FormatString = "c" & g_CurrencyDecimalPoint
        End If

        maingridview.OptionsView.ShowFooter = True


        strcolumnitem0 = "QTY_ONHAND"
        If maingridview.Columns(strcolumnitem0) IsNot Nothing Then
            maingridview.Columns(strcolumnitem0).SummaryItem.FieldName = "QTY_ONHAND"
            maingridview.Columns(strcolumnitem0).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            ' The on-hand total reuses the currency decimal count; with 2 it becomes
            ' "TOTAL={0:n2}", so a sum of 1234.5 shows as TOTAL=1,234.50 in a culture that uses a
            ' comma group separator.
            maingridview.Columns(strcolumnitem0).SummaryItem.DisplayFormat = "TOTAL={0:n" & g_CurrencyDecimalPoint & "}"
        End If

        FormatDeveGridSelectionOption(maingridview, "gvRS016Details", g_objUser.UserID, g_DBCurrentConnectionString)

    End Sub


    ''' <summary>
    ''' Runs the RS017 quotation summary into the shared grid and labels it as filtered by order
    ''' date.
    ''' </summary>
    Sub RunReportRS017(ByRef m_strMasterwhereclause As String)
		' Old columns are cleared first so that PopulateColumns builds only the new table's
		' columns.
		gv.Columns.Clear()
		ds = Nothing
		ds = New DataSet
		myReports = New clsReports
		
		' A blank clause and a filled one lead to the same call.
		If m_strMasterwhereclause.Trim = String.Empty Then
			myReports.GetSalesQuotationSummary(g_UserID, g_DBCurrentConnectionString, ds, m_strMasterwhereclause, -1)
		Else
			myReports.GetSalesQuotationSummary(g_UserID, g_DBCurrentConnectionString, ds, m_strMasterwhereclause, -1)
		End If

		If Not ds Is Nothing Then
			' With no table returned, the routine exits with the grid's columns already cleared
			' and its data source unchanged.
			If ds.Tables.Count = 0 Then
				Exit Sub
			End If
			Dim dv3 As DataView
			Dim dsViewMgr2 As New DataViewManager(ds)
			dv3 = dsViewMgr2.CreateDataView(ds.Tables(0))
			gc.DataSource = dv3
			' Columns are generated here, before formatting, because every formatting step looks
			' each column up by name.
			gv.PopulateColumns(ds.Tables(0))
			FormatReportgridViewRS017(gv)
			lblRemark.Visible = True
			lblRemark.Text = "Report option: Order Date"
		End If

	End Sub
    ''' <summary>
    ''' Formats the RS017 summary grid under the layout name gvRS017Summary.
    ''' </summary>
    Sub FormatReportgridViewRS017(ByRef maingridview As GridView)

        FormatDevGridView(maingridview, "gvRS017Summary", g_objUser.UserID, g_DBCurrentConnectionString)
        maingridview.GroupSummary.Clear()
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Count, "Description", Nothing, "(Jumlah Product=" & strRecordCount & ")")

        ' Column order is set after the saved layout is loaded and before the visibility and
        ' format changes that follow.
        FormatQuotationSummaryColumnOrder("RS017")
       
        ' Order, account, barcode and lot identifiers are hidden but remain available in the bound
        ' rows.
        Dim strcolumnitem0 As String = "SONO"
        If maingridview.Columns(strcolumnitem0) IsNot Nothing Then
            maingridview.Columns(strcolumnitem0).Visible = False
        End If

        strcolumnitem0 = "SALESACTKEY"
        If maingridview.Columns(strcolumnitem0) IsNot Nothing Then
            maingridview.Columns(strcolumnitem0).Visible = False
        End If

        strcolumnitem0 = "PRODACTKEY"
        If maingridview.Columns(strcolumnitem0) IsNot Nothing Then
            maingridview.Columns(strcolumnitem0).Visible = False
        End If

        strcolumnitem0 = "BARCODE"
        If maingridview.Columns(strcolumnitem0) IsNot Nothing Then
            maingridview.Columns(strcolumnitem0).Visible = False
        End If

        strcolumnitem0 = "LOTNO"
        If maingridview.Columns(strcolumnitem0) IsNot Nothing Then
            maingridview.Columns(strcolumnitem0).Visible = False
        End If

        strcolumnitem0 = "SALESPRICE"
        If maingridview.Columns(strcolumnitem0) IsNot Nothing Then
            maingridview.Columns(strcolumnitem0).DisplayFormat.FormatType = FormatType.Custom
            ' Sales price uses the stock number picture rather than a currency format.
            maingridview.Columns(strcolumnitem0).DisplayFormat.FormatString = g_strNumericStockPicture
        End If

        strcolumnitem0 = "AMOUNT"
        If maingridview.Columns(strcolumnitem0) IsNot Nothing Then
            maingridview.Columns(strcolumnitem0).DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns(strcolumnitem0).DisplayFormat.FormatString = "c" & g_CurrencyDecimalPoint
        End If

        maingridview.OptionsView.ShowFooter = True

        ''footer
        strcolumnitem0 = "AMOUNT"
        ' AMOUNT is looked up again here to attach a footer sum; its display uses the same decimal
        ' count as the currency format above.
        If maingridview.Columns(strcolumnitem0) IsNot Nothing Then
            maingridview.Columns(strcolumnitem0).SummaryItem.FieldName = "AMOUNT"
            maingridview.Columns(strcolumnitem0).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns(strcolumnitem0).SummaryItem.DisplayFormat = "TOTAL={0:n" & g_CurrencyDecimalPoint & "}"
        End If

        ' Selection options are applied last, under the same layout name used by
        ' FormatDevGridView.
        FormatDeveGridSelectionOption(maingridview, "gvRS017Summary", g_objUser.UserID, g_DBCurrentConnectionString)

    End Sub

    ''' <summary>
    ''' Runs the RS020 packing summary, following the same steps as RS017, and labels the result as
    ''' filtered by packing date.
    ''' </summary>
    Sub RunReportRS020(ByRef m_strMasterwhereclause As String)
		gv.Columns.Clear()
		ds = Nothing
		ds = New DataSet
		myReports = New clsReports
		
		If m_strMasterwhereclause.Trim = String.Empty Then
			myReports.GetSalesPackingSummary(g_UserID, g_DBCurrentConnectionString, ds, m_strMasterwhereclause, -1)
		Else
			myReports.GetSalesPackingSummary(g_UserID, g_DBCurrentConnectionString, ds, m_strMasterwhereclause, -1)
		End If

		If Not ds Is Nothing Then
			' If no table comes back, the grid is left with its columns cleared.
			If ds.Tables.Count = 0 Then
				Exit Sub
			End If
			Dim dv3 As DataView
			Dim dsViewMgr2 As New DataViewManager(ds)
			dv3 = dsViewMgr2.CreateDataView(ds.Tables(0))
			gc.DataSource = dv3
			gv.PopulateColumns(ds.Tables(0))
			' The RS020 formatter runs only after PopulateColumns has created the columns it
			' formats.
			FormatReportgridViewRS020(gv)
			lblRemark.Visible = True
			lblRemark.Text = "Report option: Packing Date"
		End If

	End Sub
End Class

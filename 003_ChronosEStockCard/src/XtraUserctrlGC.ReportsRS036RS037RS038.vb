' Runs stock-card reports for this user control and formats the grids that show them. Each
' RunReport routine starts a fresh clsReports, passes it the session, the report format setting,
' the caller's where clause and -1 along with a new DataSet, and then binds the first returned
' table to gc through a DataView. Next, gv builds its columns from that table, the report's own
' format routine runs, and lblRemark is shown. Each format routine opens with FormatGridView and
' ends with SaveColumnWithView, both called with a report-specific integer key and the current
' user ID. In between it only changes columns that the lookup actually finds.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid
Imports System.IO.Path

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Shared by every run routine and replaced with a new instance at the start of each run, so it
    ''' never carries state from one report into the next.
    ''' </summary>
    Dim clsReports As clsReports
    ''' <summary>
    ''' Holds the dataset of the latest run. The grid's DataView is built over its first table, so
    ''' the grid reads whatever this field held when binding happened.
    ''' </summary>
    Dim dsTemp As DataSet

#Region "Reports"

    ''' <summary>
    ''' Formats the RS036 columns: number and price display, one hidden column, then saves the
    ''' layout.
    ''' </summary>
    Public Sub FormatReportgridViewRS036(ByRef maingridview As GridView)
        FormatGridView(maingridview, CType(2111394, Integer), objGlobal.UserID, gv_ReportObjectStringFormat)
        If maingridview.Columns(CType(2111432, String)) IsNot Nothing Then
            maingridview.Columns(CType(2111444, String)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(CType(2111456, String)).DisplayFormat.FormatString = gv_DisplayFormatString
        End If
        If maingridview.Columns(CType(2111468, String)) IsNot Nothing Then
            maingridview.Columns(CType(2111494, String)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(CType(2111520, String)).DisplayFormat.FormatString = CType(2111546, String) + gv_CurrencyToFormat + CType(2111556, String)
        End If
        If maingridview.Columns(CType(2111562, String)) IsNot Nothing Then
            maingridview.Columns(CType(2111584, String)).Visible = False
        End If
        SaveColumnWithView(maingridview, CType(2111606, Integer), objGlobal.UserID, gv_ReportObjectStringFormat)
    End Sub
    ''' <summary>
    ''' Loads the sales picking lock report into gc and formats it with FormatReportgridViewRS037.
    ''' The where clause is passed ByRef, but this routine itself does not change it.
    ''' </summary>
    Public Sub RunReportRS037(ByRef m_strMasterwhereclause As String)
        ' Clearing the old columns first means PopulateColumns only builds columns for the new
        ' table. Otherwise columns from the previous report would remain in the view.
        gv.Columns.Clear()
        dsTemp = Nothing
        dsTemp = New DataSet
        clsReports = New clsReports
        ' Whether or not the clause is blank after trimming, the same call with the same arguments
        ' is made.
        If m_strMasterwhereclause.Trim = String.Empty Then
            clsReports.GetSalesPickingLock(gobjSession, gv_ReportObjectStringFormat, dsTemp, m_strMasterwhereclause, -1)
        Else
            clsReports.GetSalesPickingLock(gobjSession, gv_ReportObjectStringFormat, dsTemp, m_strMasterwhereclause, -1)

        End If
        ' When the call returns no tables, the routine exits before binding. The columns have
        ' already been cleared, and lblRemark keeps its earlier state.
        If dsTemp IsNot Nothing Then
            If dsTemp.Tables.Count = 0 Then
                Exit Sub
            Else
                Dim dvTemp As DataView
                ' Only the first table is shown. It is wrapped in a DataView that the
                ' DataViewManager creates over the whole dataset.
                Dim dvmTemp As DataViewManager = New DataViewManager(dsTemp)
                dvTemp = dvmTemp.CreateDataView(dsTemp.Tables(0))
                gc.DataSource = dvTemp
                ' One grid column is created per DataTable column. The format routine then finds
                ' these columns by name, so this line must run before formatting.
                gv.PopulateColumns(CType(dsTemp.Tables(0), DataTable))
                FormatReportgridViewRS037(gv)
                lblRemark.Visible = True
                lblRemark.Text = CType(2111644, String)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Formats the RS037 view. It sets numeric and date display formats, and it hides two columns
    ''' and keeps them out of the customization form so the user cannot show them again. It then
    ''' saves the layout and makes the grid read-only.
    ''' </summary>
    Public Sub FormatReportgridViewRS037(ByRef maingridview As GridView)
        FormatGridView(maingridview, CType(2111770, Integer), objGlobal.UserID, gv_ReportObjectStringFormat)
        ' Each block first checks that a column lookup does not return Nothing. This lets the
        ' routine cope with a result set that lacks that column.
        If maingridview.Columns(CType(2111824, String)) IsNot Nothing Then
            maingridview.Columns(CType(2111836, String)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(CType(2111848, String)).DisplayFormat.FormatString = gv_DisplayFormatString
        End If
        If maingridview.Columns(CType(2111860, String)) IsNot Nothing Then
            ' The format string is put together by placing the global date-time format between two
            ' fixed pieces, so changing gv_DateTimeFormatString changes all three date columns.
            maingridview.Columns(CType(2111884, String)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
            maingridview.Columns(CType(2111908, String)).DisplayFormat.FormatString = CType(2111932, String) + gv_DateTimeFormatString + CType(2111942, String)
        End If
        If maingridview.Columns(CType(2111948, String)) IsNot Nothing Then
            maingridview.Columns(CType(2111976, String)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
            maingridview.Columns(CType(2112004, String)).DisplayFormat.FormatString = CType(2112032, String) + gv_DateTimeFormatString + CType(2112042, String)
        End If
        If maingridview.Columns(CType(2112048, String)) IsNot Nothing Then
            maingridview.Columns(CType(2112078, String)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
            maingridview.Columns(CType(2112108, String)).DisplayFormat.FormatString = CType(2112138, String) + gv_DateTimeFormatString + CType(2112148, String)
        End If
        If maingridview.Columns(CType(2112154, String)) IsNot Nothing Then
            ' Setting Visible alone would still let the column be shown again from the
            ' customization form. The next line also removes it from there.
            maingridview.Columns(CType(2112178, String)).Visible = False
            maingridview.Columns(CType(2112202, String)).OptionsColumn.ShowInCustomizationForm = False
        End If
        If maingridview.Columns(CType(2112226, String)) IsNot Nothing Then
            maingridview.Columns(CType(2112250, String)).Visible = False
            maingridview.Columns(CType(2112274, String)).OptionsColumn.ShowInCustomizationForm = False
        End If
        SaveColumnWithView(maingridview, CType(2112298, Integer), objGlobal.UserID, gv_ReportObjectStringFormat)
        ' Editing is turned off after the layout is saved, which keeps the report grid view-only.
        maingridview.OptionsBehavior.Editable = False

    End Sub

    ''' <summary>
    ''' Loads the purchase bill summary report into gc. It follows the same clear, fetch, bind,
    ''' populate and format sequence as RunReportRS037.
    ''' </summary>
    Public Sub RunReportRS038(ByRef m_strMasterwhereclause As String)
        gv.Columns.Clear()
        dsTemp = Nothing
        dsTemp = New DataSet
        clsReports = New clsReports
        If m_strMasterwhereclause.Trim = String.Empty Then
            clsReports.GetPurchaseBillSummary(gobjSession, gv_ReportObjectStringFormat, dsTemp, m_strMasterwhereclause, -1)
        Else
            clsReports.GetPurchaseBillSummary(gobjSession, gv_ReportObjectStringFormat, dsTemp, m_strMasterwhereclause, -1)

        End If
        If dsTemp IsNot Nothing Then
            If dsTemp.Tables.Count = 0 Then
                Exit Sub
            Else
                Dim dvTemp As DataView
                Dim dvmTemp As DataViewManager = New DataViewManager(dsTemp)
                dvTemp = dvmTemp.CreateDataView(dsTemp.Tables(0))
                gc.DataSource = dvTemp
                gv.PopulateColumns(CType(dsTemp.Tables(0), DataTable))
                FormatReportgridViewRS038(gv)
                lblRemark.Visible = True
                lblRemark.Text = CType(2112352, String)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Formats the RS038 view. It adds sum group summaries and sum footer summaries on two columns,
    ''' sets display formats, saves the layout and makes the grid read-only.
    ''' </summary>
    Public Sub FormatReportgridViewRS038(ByRef maingridview As GridView)
        FormatGridView(maingridview, CType(2112480, Integer), objGlobal.UserID, gv_ReportObjectStringFormat)

        ' Calling Add on its own would pile up duplicate group summaries each time the report runs
        ' again. Clearing first keeps exactly the two below.
        maingridview.GroupSummary.Clear()
        ' The column argument is Nothing, so these sums are not tied to a particular column. The
        ' display format wraps the global currency format between fixed pieces.
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, CType(2112528, String), Nothing, CType(2112560, String) + gv_CurrencyToFormat + CType(2112614, String))
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, CType(2112622, String), Nothing, CType(2112646, String) + gv_CurrencyToFormat + CType(2112692, String))

        If maingridview.Columns(CType(2112700, String)) IsNot Nothing Then
            maingridview.Columns(CType(2112732, String)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
            maingridview.Columns(CType(2112764, String)).DisplayFormat.FormatString = CType(2112796, String) + gv_CurrencyToFormat + CType(2112806, String)
        End If
        If maingridview.Columns(CType(2112812, String)) IsNot Nothing Then
            ' Sets up a footer summary for this column. The sum runs over the named field and is
            ' shown with the currency-based format.
            maingridview.Columns(CType(2112844, String)).SummaryItem.FieldName = CType(2112876, String)
            maingridview.Columns(CType(2112908, String)).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns(CType(2112940, String)).SummaryItem.DisplayFormat = CType(2112972, String) + gv_CurrencyToFormat + CType(2112982, String)
        End If

        If maingridview.Columns(CType(2112988, String)) IsNot Nothing Then
            maingridview.Columns(CType(2113012, String)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
            maingridview.Columns(CType(2113036, String)).DisplayFormat.FormatString = CType(2113060, String) + gv_CurrencyToFormat + CType(2113070, String)
        End If
        If maingridview.Columns(CType(2113076, String)) IsNot Nothing Then
            maingridview.Columns(CType(2113100, String)).SummaryItem.FieldName = CType(2113124, String)
            maingridview.Columns(CType(2113148, String)).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns(CType(2113172, String)).SummaryItem.DisplayFormat = CType(2113196, String) + gv_CurrencyToFormat + CType(2113206, String)
        End If

        ' The layout is saved only after the summaries and formats are applied, so the saved view
        ' includes them.
        SaveColumnWithView(maingridview, CType(2113212, Integer), objGlobal.UserID, gv_ReportObjectStringFormat)
        maingridview.OptionsBehavior.Editable = False
    End Sub

    ''' <summary>
    ''' Loads the purchase bill details report. It uses GetPurchaseBillDetails and
    ''' FormatReportgridViewRS038Details, and otherwise follows the same steps and early exit as the
    ''' summary run.
    ''' </summary>
    Public Sub RunReportRS038Details(ByRef m_strMasterwhereclause As String)
        gv.Columns.Clear()
        dsTemp = Nothing
        dsTemp = New DataSet
        clsReports = New clsReports
        If m_strMasterwhereclause.Trim = String.Empty Then
            clsReports.GetPurchaseBillDetails(gobjSession, gv_ReportObjectStringFormat, dsTemp, m_strMasterwhereclause, -1)
        Else
            clsReports.GetPurchaseBillDetails(gobjSession, gv_ReportObjectStringFormat, dsTemp, m_strMasterwhereclause, -1)

        End If
        ' If no tables come back, the routine stops here, just as the other run routines do.
        If dsTemp IsNot Nothing Then
            If dsTemp.Tables.Count = 0 Then
                Exit Sub
            Else
                Dim dvTemp As DataView
                Dim dvmTemp As DataViewManager = New DataViewManager(dsTemp)
                dvTemp = dvmTemp.CreateDataView(dsTemp.Tables(0))
                gc.DataSource = dvTemp
                gv.PopulateColumns(CType(dsTemp.Tables(0), DataTable))
                FormatReportgridViewRS038Details(gv)
                lblRemark.Visible = True
                lblRemark.Text = CType(2113260, String)
            End If
        End If
    End Sub

#End Region

End Class

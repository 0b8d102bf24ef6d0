' Loads and lays out inventory reports on the grid control gc and its view gv. RunReportIV012 and
' RunReportIV013 each clear the view's columns and fetch a fresh DataSet into dsReports through
' clsReports. Each then binds one named table, rebuilds the columns from the first table and
' passes the view to its formatting routine. Every formatting routine first applies the stored
' list layout through FormatMainListGridView, then adds group summaries and numeric display
' formats. The columns must already exist before formatting, because each format step skips any
' column the view lacks.
Imports System.Data.SqlClient
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base


Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Holds the DataSet from the latest report run; each Run method replaces it, so the grid
    ''' always binds to the newest data.
    ''' </summary>
    Private dsReports As DataSet


    ''' <summary>
    ''' Applies the stored layout, one group summary and a numeric format for amount. For example,
    ''' with ImportExportDecimalPrecision set to 2, the format string becomes "n2", so 1234.5 shows
    ''' as 1,234.50 under the current culture's separators.
    ''' </summary>
    Public Sub FormatReportGridViewIV011(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)
        FormatMainListGridView(maingridview, ModuleID.ReportIV011, CurrentUser.UserID, ApplicationID)

        ' Clearing first keeps repeated calls from stacking duplicate group summaries on the same
        ' view.
        maingridview.GroupSummary.Clear()
        ' In the display text, GroupSummaryTag goes between the label and the bold {0}, and the
        ' grid fills {0} with the group's computed value.
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "stockcardno", Nothing, "Count Stock Cards: " & GroupSummaryTag & "<b>{0}</b>")
        If Not maingridview.Columns("amount") Is Nothing Then
            maingridview.Columns("amount").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("amount").DisplayFormat.FormatString = "n" & ImportExportDecimalPrecision & ""
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the grid for report IV012 from the InventoryOverview table; the where clause is
    ''' passed through unchanged.
    ''' </summary>
    Public Sub RunReportIV012(ByRef m_strMasterwhereclause As String)
        ' Dropping the previous report's columns lets PopulateColumns build only the columns of
        ' the new table.
        gv.Columns.Clear()
        dsReports = Nothing
        dsReports = New DataSet
        objReports = New clsReports

        If m_strMasterwhereclause.Trim = String.Empty Then
            objReports.GetInventoryOverview(ConnStr, ApplicationID, dsReports, m_strMasterwhereclause, -1)
        Else
            objReports.GetInventoryOverview(ConnStr, ApplicationID, dsReports, m_strMasterwhereclause, -1)
        End If

        ' DataSet.Tables by name returns Nothing when GetInventoryOverview adds no table with that
        ' name.
        gc.DataSource = dsReports.Tables("InventoryOverview")
        ' Forcing initialization before PopulateColumns ensures the view is attached to the new
        ' data source.
        gc.ForceInitialize()
        ' Columns come from the first table, so this relies on InventoryOverview being the
        ' DataSet's first table.
        gv.PopulateColumns(dsReports.Tables(0))
        FormatReportGridViewIV012(gv)

    End Sub


    ''' <summary>
    ''' Same sequence as RunReportIV012, but the grid is bound to the StorageReport table and
    ''' formatted with the IV013 routine.
    ''' </summary>
    Public Sub RunReportIV013(ByRef m_strMasterwhereclause As String)
        gv.Columns.Clear()
        dsReports = Nothing
        dsReports = New DataSet
        objReports = New clsReports

        If m_strMasterwhereclause.Trim = String.Empty Then
            objReports.GetStorageReport(ConnStr, ApplicationID, dsReports, m_strMasterwhereclause, -1)
        Else
            objReports.GetStorageReport(ConnStr, ApplicationID, dsReports, m_strMasterwhereclause, -1)
        End If

        gc.DataSource = dsReports.Tables("StorageReport")
        gc.ForceInitialize()
        ' As in IV012, columns come from Tables(0), which must be the bound StorageReport table
        ' for the layout to match.
        gv.PopulateColumns(dsReports.Tables(0))
        FormatReportGridViewIV013(gv)

    End Sub


    ''' <summary>
    ''' Formats report IV013: stored layout, eight group summaries, numeric formats, footer sums for
    ''' five money columns, and then the banded view setup.
    ''' </summary>
    Public Sub FormatReportGridViewIV013(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)
        FormatMainListGridView(maingridview, ModuleID.ReportIV013, CurrentUser.UserID, ApplicationID)

        ' Cleared for the same reason as in IV011, so that a repeated call does not duplicate the
        ' group summaries.
        maingridview.GroupSummary.Clear()
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "stockcardno", Nothing, "Count Stock Cards: " & GroupSummaryTag & "<b>{0}</b>")
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "amount", Nothing, "Amount Total: " & GroupSummaryTag & "<b>{0}</b>")
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "profit", Nothing, "Profit Total: " & GroupSummaryTag & "<b>{0}</b>")
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "estvat", Nothing, "Amount Total: " & GroupSummaryTag & "<b>{0}</b>")
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "fixdiscount", Nothing, "Discount Total: " & GroupSummaryTag & "<b>{0}</b>")
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "fixadditive", Nothing, "Additive Total: " & GroupSummaryTag & "<b>{0}</b>")
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "TOTAL", Nothing, "Total: " & GroupSummaryTag & "<b>{0}</b>")
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "quantity", Nothing, "Quantity Total: " & GroupSummaryTag & "<b>{0}</b>")
        ' Each Nothing check lets this routine run against a data table that omits the column.
        If Not maingridview.Columns("stockcardno") Is Nothing Then
            maingridview.Columns("stockcardno").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("stockcardno").DisplayFormat.FormatString = "n" & ImportExportDecimalPrecision & ""
        End If
        If Not maingridview.Columns("amount") Is Nothing Then
            maingridview.Columns("amount").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("amount").DisplayFormat.FormatString = "n" & ImportExportDecimalPrecision & ""
        End If
        If Not maingridview.Columns("profit") Is Nothing Then
            maingridview.Columns("profit").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("profit").DisplayFormat.FormatString = "n" & ImportExportDecimalPrecision & ""
        End If
        If Not maingridview.Columns("estvat") Is Nothing Then
            maingridview.Columns("estvat").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("estvat").DisplayFormat.FormatString = "n" & ImportExportDecimalPrecision & ""
        End If
        If Not maingridview.Columns("fixdiscount") Is Nothing Then
            maingridview.Columns("fixdiscount").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("fixdiscount").DisplayFormat.FormatString = "n" & ImportExportDecimalPrecision & ""
        End If
        If Not maingridview.Columns("fixadditive") Is Nothing Then
            maingridview.Columns("fixadditive").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("fixadditive").DisplayFormat.FormatString = "n" & ImportExportDecimalPrecision & ""
        End If
        If Not maingridview.Columns("TOTAL") Is Nothing Then
            maingridview.Columns("TOTAL").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("TOTAL").DisplayFormat.FormatString = "n" & ImportExportDecimalPrecision & ""
        End If
        If Not maingridview.Columns("quantity") Is Nothing Then
            maingridview.Columns("quantity").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("quantity").DisplayFormat.FormatString = "n" & ImportExportDecimalPrecision & ""
        End If

        ' The footer must be visible for the column SummaryItem sums below to appear. Only amount,
        ' profit, estvat, fixdiscount and fixadditive get footer sums; stockcardno, TOTAL and
        ' quantity have group sums only.
        maingridview.OptionsView.ShowFooter = True
        If Not maingridview.Columns("amount") Is Nothing Then
            maingridview.Columns("amount").SummaryItem.FieldName = "amount"
            maingridview.Columns("amount").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            ' The display format wraps the precision in a composite format; precision 3 gives
            ' "{0:n3}", so a sum of 10.5 shows as 10.500.
            maingridview.Columns("amount").SummaryItem.DisplayFormat = "{0:n" & ImportExportDecimalPrecision & "}"
        End If
        If Not maingridview.Columns("profit") Is Nothing Then
            maingridview.Columns("profit").SummaryItem.FieldName = "profit"
            maingridview.Columns("profit").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("profit").SummaryItem.DisplayFormat = "{0:n" & ImportExportDecimalPrecision & "}"
        End If
        If Not maingridview.Columns("estvat") Is Nothing Then
            maingridview.Columns("estvat").SummaryItem.FieldName = "estvat"
            maingridview.Columns("estvat").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("estvat").SummaryItem.DisplayFormat = "{0:n" & ImportExportDecimalPrecision & "}"
        End If
        If Not maingridview.Columns("fixdiscount") Is Nothing Then
            maingridview.Columns("fixdiscount").SummaryItem.FieldName = "fixdiscount"
            maingridview.Columns("fixdiscount").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("fixdiscount").SummaryItem.DisplayFormat = "{0:n" & ImportExportDecimalPrecision & "}"
        End If
        If Not maingridview.Columns("fixadditive") Is Nothing Then
            maingridview.Columns("fixadditive").SummaryItem.FieldName = "fixadditive"
            maingridview.Columns("fixadditive").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("fixadditive").SummaryItem.DisplayFormat = "{0:n" & ImportExportDecimalPrecision & "}"
        End If

        ' Runs last, after every column has its format and summary.
        SetAdvBandedView(maingridview, ModuleID.ReportIV013, CurrentUser.UserID, ApplicationID)

    End Sub

End Class

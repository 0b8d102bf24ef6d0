' Loads inventory and shelf-life reports into the control's shared grid (gc with view gv) and sets
' each report's column formats and summaries. Each RunReport method clears the grid's columns and
' queries a new clsReports object for a DataSet, which it stores in the shared ds. It binds the
' first table through a DataViewManager view, generates columns from that table, and then calls
' that report's formatting method. The order matters because the formatting methods look up
' columns by field name and skip any that are absent. The formatting methods shown run between
' lpFormatDetailGrid and lpSaveDetailGrid, using a report code, the current user ID and the
' company name.
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Report data source shared by the RunReport methods; each run replaces it with a new
    ''' clsReports instance.
    ''' </summary>
    Dim obj As clsReports

    ''' <summary>
    ''' Sets group sums for the amount columns, fixed display formats on selected columns and footer
    ''' totals on some of them, all between the load and save calls for the "IV012" layout.
    ''' </summary>
    Public Sub FormatReportGridViewIV012(ByRef maingridview As GridView)

        Call lpFormatDetailGrid(maingridview, "IV012", gUser.UserID, gsCompanyName)

        ' for the grid
        maingridview.GroupSummary.Clear()
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "AMount", Nothing, _
                                              "[" & g_WB & "]{0:#,##0.00}")
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "Amount1", Nothing, _
                                            "[" & g_WB & "]{0:#,##0.00}")
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "Amount2", Nothing, _
                                            "[" & g_WB & "]{0:#,##0.00}")
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "Amount3", Nothing, _
                                           "[" & g_WB & "]{0:#,##0.00}")
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "Amount4", Nothing, _
                                              "[" & g_WB & "]{0:#,##0.00}")
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "Amount5", Nothing, _
                                           "[" & g_WB & "]{0:#,##0.00}")
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "Amount6", Nothing, _
                                             "[" & g_WB & "]{0:#,##0.00}")
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "Amount7", Nothing, _
                                             "[" & g_WB & "]{0:#,##0.00}")

        ' Columns.Item returns Nothing for a field that is not in the view, so each block is
        ' skipped when the report data lacks that column.
        If Not maingridview.Columns.Item("Amount") Is Nothing Then
            maingridview.Columns.Item("Amount").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            ' The decimal part comes from gcurrency_radix. For example, if it were "00" the format
            ' would be "{0:#,##0.00}" and 1234.5 would show as 1,234.50.
            maingridview.Columns.Item("Amount").DisplayFormat.FormatString = "{0:#,##0." & gcurrency_radix & "}"
        End If

        If Not maingridview.Columns.Item("TotalAmount") Is Nothing Then
            maingridview.Columns.Item("TotalAmount").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns.Item("TotalAmount").DisplayFormat.FormatString = "{0:#,##0." & gcurrency_radix & "}"
        End If

        If Not maingridview.Columns.Item("Amount21") Is Nothing Then
            maingridview.Columns.Item("Amount21").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns.Item("Amount21").DisplayFormat.FormatString = "{0:#,##0." & gcurrency_radix & "}"
        End If

        If Not maingridview.Columns.Item("Amount22") Is Nothing Then
            maingridview.Columns.Item("Amount22").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns.Item("Amount22").DisplayFormat.FormatString = "{0:#,##0." & gcurrency_radix & "}"
        End If

        If Not maingridview.Columns.Item("Amount25") Is Nothing Then
            maingridview.Columns.Item("Amount25").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns.Item("Amount25").DisplayFormat.FormatString = "{0:#,##0." & gcurrency_radix & "}"
        End If

        If Not maingridview.Columns.Item("Amount26") Is Nothing Then
            maingridview.Columns.Item("Amount26").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns.Item("Amount26").DisplayFormat.FormatString = "{0:#,##0." & gcurrency_radix & "}"
        End If

        If Not maingridview.Columns.Item("Amount101") Is Nothing Then
            maingridview.Columns.Item("Amount101").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns.Item("Amount101").DisplayFormat.FormatString = "{0:#,##0." & gcurrency_radix & "}"
        End If

        If Not maingridview.Columns.Item("Amount102") Is Nothing Then
            maingridview.Columns.Item("Amount102").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns.Item("Amount102").DisplayFormat.FormatString = "{0:#,##0." & gcurrency_radix & "}"
        End If

        ' Footer summaries are only visible when the footer is shown. Amount, TotalAmount and
        ' Amount102 get a display format above but no footer total below.
        maingridview.OptionsView.ShowFooter = True
        If Not maingridview.Columns.Item("Amount21") Is Nothing Then
            ' Each footer total sums its own column and uses the same gcurrency_radix format as
            ' the cell display.
            maingridview.Columns.Item("Amount21").SummaryItem.FieldName = "Amount21"
            maingridview.Columns.Item("Amount21").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns.Item("Amount21").SummaryItem.DisplayFormat = "{0:#,##0." & gcurrency_radix & "}"
        End If

        If Not maingridview.Columns.Item("Amount22") Is Nothing Then
            maingridview.Columns.Item("Amount22").SummaryItem.FieldName = "Amount22"
            maingridview.Columns.Item("Amount22").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns.Item("Amount22").SummaryItem.DisplayFormat = "{0:#,##0." & gcurrency_radix & "}"
        End If

        If Not maingridview.Columns.Item("Amount25") Is Nothing Then
            maingridview.Columns.Item("Amount25").SummaryItem.FieldName = "Amount25"
            maingridview.Columns.Item("Amount25").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns.Item("Amount25").SummaryItem.DisplayFormat = "{0:#,##0." & gcurrency_radix & "}"
        End If

        If Not maingridview.Columns.Item("Amount26") Is Nothing Then
            maingridview.Columns.Item("Amount26").SummaryItem.FieldName = "Amount26"
            maingridview.Columns.Item("Amount26").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns.Item("Amount26").SummaryItem.DisplayFormat = "{0:#,##0." & gcurrency_radix & "}"
        End If

        If Not maingridview.Columns.Item("Amount101") Is Nothing Then
            maingridview.Columns.Item("Amount101").SummaryItem.FieldName = "Amount101"
            maingridview.Columns.Item("Amount101").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns.Item("Amount101").SummaryItem.DisplayFormat = "{0:#,##0." & gcurrency_radix & "}"
        End If

        ' Runs after all formatting so that the stored layout for "IV012" reflects these settings.
        Call lpSaveDetailGrid(maingridview, "IV012", gUser.UserID, gsCompanyName)

    End Sub

    ''' <summary>
    ''' Fills the grid with the GetEmptyLocation result for the given filter, then applies the IV010
    ''' formatting.
    ''' </summary>
    Public Sub RunReportIV010(ByRef strwhere As String)

        ' Clears the previous report's columns so that PopulateColumns builds only this report's
        ' columns.
        gv.Columns.Clear()
        ds = Nothing
        ds = New DataSet
        obj = New clsReports

        ' The DataSet created above is replaced by the returned one.
        ds = obj.GetEmptyLocation(gsDBName, strwhere)

        ' When the query returns nothing or no tables, the method exits before binding or
        ' formatting, leaving the grid with no columns.
        If (ds Is Nothing OrElse ds.Tables.Count = 0) Then
            Exit Sub
        End If

        ' Only the first table is bound; any further tables in the DataSet are not displayed.
        Dim dataviewmgr As New DataViewManager(ds)
        Dim dataview As DataView
        dataview = dataviewmgr.CreateDataView(ds.Tables(0))
        gc.DataSource = dataview

        ' Creates one grid column per DataTable column, which the formatter then finds by field
        ' name.
        gv.PopulateColumns(ds.Tables(0))

        Call FormatReportGridViewIV010(gv)

    End Sub
    ''' <summary>
    ''' Follows the same steps as RunReportIV010, but uses GetLocationItem as the data source and
    ''' applies the IV011 formatting.
    ''' </summary>
    Public Sub RunReportIV011(ByRef strwhere As String)

        gv.Columns.Clear()
        ds = Nothing
        ds = New DataSet
        obj = New clsReports

        ds = obj.GetLocationItem(gsDBName, strwhere)

        If (ds Is Nothing OrElse ds.Tables.Count = 0) Then
            Exit Sub
        End If

        Dim dataviewmgr As New DataViewManager(ds)
        Dim dataview As DataView
        dataview = dataviewmgr.CreateDataView(ds.Tables(0))
        gc.DataSource = dataview

        gv.PopulateColumns(ds.Tables(0))

        Call FormatReportGridViewIV011(gv)

    End Sub
    ''' <summary>
    ''' Loads shelf-life data into the shared ds and shows its first table. GetShelfLife receives ds
    ''' and fills it instead of returning it, with -1 passed as the last argument.
    ''' </summary>
    Public Sub RunReportSL001(ByRef m_strMasterwhereclause As String, ByRef m_strDetailwhereclause As String)
        gv.Columns.Clear()
        ds = Nothing
        ds = New DataSet
        obj = New clsReports

        ' Both branches make the same call, so the trimmed master clause does not change which
        ' query runs.
        If (m_strMasterwhereclause.Trim = String.Empty) Then
            obj.GetShelfLife(gsDBName, gsCompanyName, ds, m_strMasterwhereclause, -1)
        Else
            obj.GetShelfLife(gsDBName, gsCompanyName, ds, m_strMasterwhereclause, -1)
        End If

        ' The null check comes first, then the table check. A DataSet with no tables returns
        ' before anything is bound.
        If Not ds Is Nothing Then
            If (ds.Tables.Count = 0) Then
                Exit Sub
            End If

            Dim dataviewmgr As New DataViewManager(ds)
            Dim dataview As DataView
            dataview = dataviewmgr.CreateDataView(ds.Tables(0))
            gc.DataSource = dataview

            gv.PopulateColumns(ds.Tables(0))

            ' Formatting runs only after columns exist, because it looks them up by name.
            Call FormatReportgridViewSL001(gv)
        End If
    End Sub
    ''' <summary>
    ''' Applies the "SL001" layout. It formats the two expiry date columns with the application's
    ''' medium date format and the expiry price with the currency format, skipping any column that
    ''' is not present.
    ''' </summary>
    Public Sub FormatReportgridViewSL001(ByRef maingridview As GridView)

        Call lpFormatDetailGrid(maingridview, "SL001", gUser.UserID, gsCompanyName)

        If Not maingridview.Columns.Item("EXPIRYLASTSALEDATE") Is Nothing Then
            ' Custom format type is required so that gMediumDateFormat is treated as a date
            ' pattern rather than a numeric one.
            maingridview.Columns.Item("EXPIRYLASTSALEDATE").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            maingridview.Columns.Item("EXPIRYLASTSALEDATE").DisplayFormat.FormatString = gMediumDateFormat
        End If

        If Not maingridview.Columns.Item("EXPIRYLASTPURCHASEDATE") Is Nothing Then
            maingridview.Columns.Item("EXPIRYLASTPURCHASEDATE").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            maingridview.Columns.Item("EXPIRYLASTPURCHASEDATE").DisplayFormat.FormatString = gMediumDateFormat
        End If

        If Not maingridview.Columns.Item("EXPIRYPRICE") Is Nothing Then
            maingridview.Columns.Item("EXPIRYPRICE").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns.Item("EXPIRYPRICE").DisplayFormat.FormatString = "{0:#,##0." & gcurrency_radix & "}"
        End If

        ' Saves the "SL001" layout after the column formats are applied, matching the load call at
        ' the start of the method.
        Call lpSaveDetailGrid(maingridview, "SL001", gUser.UserID, gsCompanyName)

    End Sub

End Class

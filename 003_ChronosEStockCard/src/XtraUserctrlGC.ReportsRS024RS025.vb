' Loads and formats DevExpress grid views for two stock card reports. RunReportRS025 clears the
' grid gv, fills the dataset field through clsReports, binds a DataView over its first table to
' gc, builds columns from that table and then calls FormatReportgridViewRS025.
' FormatReportgridViewRS024 applies the same kind of column formats and footer totals to whatever
' view it is given, without loading any data. Column keys and format fragments come from
' GetResString and are combined with the shared pattern fields strperqty, strperUOM and
' strParDecimal. Formatting must run after the columns exist, because every guarded block is
' skipped when its lookup finds no column.
#Region "Imports"

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid.Views.Grid
#End Region

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Holds the dataset from the most recent RS025 run. It is replaced on every run, and the grid
    ''' is bound to a view over its first table.
    ''' </summary>
    Private dsStockCardViewSearchAdvanced As DataSet

    ''' <summary>
    ''' Sets display formats, footer totals and conditional formatting on an already populated view.
    ''' Each block runs only when its guard lookup returns a column, so a view missing some report
    ''' columns is left partly formatted rather than failing.
    ''' </summary>
    Public Sub FormatReportgridViewRS024(ByRef maingridview As GridView)
        ' Passes the view, a report key, the current user's ID and the connection string. The
        ' explicit formats set below come after this call, so they win for any property they also
        ' set.
        Call General.SetGridColumnProperty(maingridview, GetResString(2105894), CurrentUser.UserID, eStockCardSQLDBConnectionstr)
        If maingridview.Columns(GetResString(2105940)) IsNot Nothing Then
            maingridview.Columns(GetResString(2105956)).Visible = False
        End If

        If maingridview.Columns(GetResString(2105972)) IsNot Nothing Then
            ' A Custom format type takes strperqty as its pattern as it stands. The Numeric blocks
            ' below instead wrap strperUOM between two resource fragments.
            maingridview.Columns(GetResString(2106000)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            maingridview.Columns(GetResString(2106028)).DisplayFormat.FormatString = strperqty
        End If

        If maingridview.Columns(GetResString(2106056)) IsNot Nothing Then
            maingridview.Columns(GetResString(2106080)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            maingridview.Columns(GetResString(2106104)).DisplayFormat.FormatString = strperqty
        End If

        If maingridview.Columns(GetResString(2106128)) IsNot Nothing Then
            maingridview.Columns(GetResString(2106162)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(GetResString(2106196)).DisplayFormat.FormatString = GetResString(2106230) & strperUOM & GetResString(2106240)
        End If

        If maingridview.Columns(GetResString(2106246)) IsNot Nothing Then
            maingridview.Columns(GetResString(2106274)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(GetResString(2106302)).DisplayFormat.FormatString = GetResString(2106330) & strperUOM & GetResString(2106340)
        End If

        If maingridview.Columns(GetResString(2106346)) IsNot Nothing Then
            maingridview.Columns(GetResString(2106372)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(GetResString(2106398)).DisplayFormat.FormatString = GetResString(2106424) & strperUOM & GetResString(2106434)
        End If

        If maingridview.Columns(GetResString(2106440)) IsNot Nothing Then
            maingridview.Columns(GetResString(2106472)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(GetResString(2106504)).DisplayFormat.FormatString = GetResString(2106536) & strperUOM & GetResString(2106546)
        End If

        If maingridview.Columns(GetResString(2106552)) IsNot Nothing Then
            maingridview.Columns(GetResString(2106582)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(GetResString(2106612)).DisplayFormat.FormatString = GetResString(2106642) & strperUOM & GetResString(2106652)
        End If

        ' A column SummaryItem is shown only in the footer, so the footer is turned on before the
        ' three totals are set up.
        maingridview.OptionsView.ShowFooter = True

        If maingridview.Columns(GetResString(2106658)) IsNot Nothing Then
            maingridview.Columns(GetResString(2106684)).SummaryItem.FieldName = GetResString(2106710)
            ' Sums the column over all rows in the view, using the same resource-built
            ' unit-of-measure pattern as the cell formats.
            maingridview.Columns(GetResString(2106736)).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns(GetResString(2106762)).SummaryItem.DisplayFormat = GetResString(2106788) & strperUOM & GetResString(2106798)
        End If

        If maingridview.Columns(GetResString(2106804)) IsNot Nothing Then
            maingridview.Columns(GetResString(2106836)).SummaryItem.FieldName = GetResString(2106868)
            maingridview.Columns(GetResString(2106900)).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns(GetResString(2106932)).SummaryItem.DisplayFormat = GetResString(2106964) & strperUOM & GetResString(2106974)
        End If

        If maingridview.Columns(GetResString(2106980)) IsNot Nothing Then
            maingridview.Columns(GetResString(2107014)).SummaryItem.FieldName = GetResString(2107048)
            maingridview.Columns(GetResString(2107082)).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns(GetResString(2107116)).SummaryItem.DisplayFormat = GetResString(2107150) & strperUOM & GetResString(2107160)
        End If

        ' Runs last, after the formats and totals, so it sees the finished column set.
        Call General.ConditionFormattingGrid(maingridview, GetResString(2107166), CurrentUser.UserID, eStockCardSQLDBConnectionstr)
    End Sub

    ''' <summary>
    ''' Rebuilds the grid for report RS025 from the given filter string and optional reference date.
    ''' Columns are generated from whatever the first returned table contains rather than being
    ''' fixed in advance.
    ''' </summary>
    Public Sub RunReportRS025(ByRef m_strMasterwhereclause As String, Optional ByRef m_strRefDate As String = "")
        ' Clearing the columns and group summaries is needed because FormatReportgridViewRS025
        ' adds three group summaries on every call. Without this, repeated runs would stack
        ' duplicate group totals and keep columns from an earlier result.
        gv.Columns.Clear()
        gv.GroupSummary.Clear()
        dsStockCardViewSearchAdvanced = Nothing
        dsStockCardViewSearchAdvanced = New DataSet
        objclsReports = New clsReports

        ' Both branches make the same call, with -1 as the last argument, and the filter is passed
        ' through unchanged even when it is blank.
        If m_strMasterwhereclause.Trim = String.Empty Then
            Call objclsReports.GetCustPaymentDetails(ConnectionString, eStockCardSQLDBConnectionstr, dsStockCardViewSearchAdvanced, m_strMasterwhereclause, m_strRefDate, -1)
        Else
            Call objclsReports.GetCustPaymentDetails(ConnectionString, eStockCardSQLDBConnectionstr, dsStockCardViewSearchAdvanced, m_strMasterwhereclause, m_strRefDate, -1)
        End If
        If Not dsStockCardViewSearchAdvanced Is Nothing Then
            ' With no tables, the method returns after the columns were already cleared. gc keeps
            ' its previous DataSource, and the remark label is not touched.
            If dsStockCardViewSearchAdvanced.Tables.Count = 0 Then
                Return
            End If
            Dim myDataView As DataView
            Dim myDataViewManager As New DataViewManager(dsStockCardViewSearchAdvanced)
            ' The DataView comes from a DataViewManager over the whole dataset but covers only
            ' Tables(0); any further tables are ignored.
            myDataView = myDataViewManager.CreateDataView(dsStockCardViewSearchAdvanced.Tables(0))
            gc.DataSource = myDataView
            ' PopulateColumns must follow binding and precede formatting, since the format method
            ' finds columns by name.
            gv.PopulateColumns(dsStockCardViewSearchAdvanced.Tables(0))
            Call Me.FormatReportgridViewRS025(gv)
            lblRemark.Visible = True
            ' The remark is shown only after a successful bind, so it never appears on the
            ' early-return path.
            lblRemark.Text = GetResString(2107212)
        End If
    End Sub

    ''' <summary>
    ''' Formats the RS025 view: three group sums, hidden and formatted columns, footer totals,
    ''' conditional formatting and a default sort.
    ''' </summary>
    Public Sub FormatReportgridViewRS025(ByRef maingridview As GridView)
        Call General.SetGridColumnProperty(maingridview, GetResString(2107352), CurrentUser.UserID, eStockCardSQLDBConnectionstr)
        ' Group summaries have no column guard. Each sums the named field per group with a
        ' strParDecimal-based pattern, and a field missing from the data simply yields no value.
        ' Nothing is passed as the show-in-column argument.
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, GetResString(2107398), Nothing, GetResString(2107432) & strParDecimal & GetResString(2107466))
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, GetResString(2107474), Nothing, GetResString(2107500) & strParDecimal & GetResString(2107534))
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, GetResString(2107542), Nothing, GetResString(2107574) & strParDecimal & GetResString(2107608))

        ' These two blocks hide columns, so they stay in the data and in the group sums but are
        ' not displayed.
        If maingridview.Columns(GetResString(2107616)) IsNot Nothing Then
            maingridview.Columns(GetResString(2107648)).Visible = False
        End If

        If maingridview.Columns(GetResString(2107680)) IsNot Nothing Then
            maingridview.Columns(GetResString(2107710)).Visible = False
        End If

        If maingridview.Columns(GetResString(2107740)) IsNot Nothing Then
            maingridview.Columns(GetResString(2107768)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            maingridview.Columns(GetResString(2107796)).DisplayFormat.FormatString = strperqty
        End If

        If maingridview.Columns(GetResString(2107824)) IsNot Nothing Then
            maingridview.Columns(GetResString(2107858)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(GetResString(2107892)).DisplayFormat.FormatString = GetResString(2107926) & strperUOM & GetResString(2107936)
        End If

        If maingridview.Columns(GetResString(2107942)) IsNot Nothing Then
            maingridview.Columns(GetResString(2107970)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(GetResString(2107998)).DisplayFormat.FormatString = GetResString(2108026) & strperUOM & GetResString(2108036)
        End If

        If maingridview.Columns(GetResString(2108042)) IsNot Nothing Then
            maingridview.Columns(GetResString(2108068)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(GetResString(2108094)).DisplayFormat.FormatString = GetResString(2108120) & strperUOM & GetResString(2108130)
        End If

        If maingridview.Columns(GetResString(2108136)) IsNot Nothing Then
            maingridview.Columns(GetResString(2108168)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(GetResString(2108200)).DisplayFormat.FormatString = GetResString(2108232) & strperUOM & GetResString(2108242)
        End If

        If maingridview.Columns(GetResString(2108248)) IsNot Nothing Then
            maingridview.Columns(GetResString(2108274)).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            maingridview.Columns(GetResString(2108300)).DisplayFormat.FormatString = strperqty
        End If

        ' Same footer setup as RS024: the footer must be visible for the per-column Sum totals
        ' below to appear.
        maingridview.OptionsView.ShowFooter = True
        If maingridview.Columns(GetResString(2108326)) IsNot Nothing Then
            maingridview.Columns(GetResString(2108352)).SummaryItem.FieldName = GetResString(2108378)
            maingridview.Columns(GetResString(2108404)).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns(GetResString(2108430)).SummaryItem.DisplayFormat = GetResString(2108456) & strperUOM & GetResString(2108466)
        End If

        If maingridview.Columns(GetResString(2108472)) IsNot Nothing Then
            maingridview.Columns(GetResString(2108504)).SummaryItem.FieldName = GetResString(2108536)
            maingridview.Columns(GetResString(2108568)).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns(GetResString(2108600)).SummaryItem.DisplayFormat = GetResString(2108632) & strperUOM & GetResString(2108642)
        End If

        If maingridview.Columns(GetResString(2108648)) IsNot Nothing Then
            maingridview.Columns(GetResString(2108682)).SummaryItem.FieldName = GetResString(2108716)
            maingridview.Columns(GetResString(2108750)).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns(GetResString(2108784)).SummaryItem.DisplayFormat = GetResString(2108818) & strperUOM & GetResString(2108828)
        End If

        Call General.ConditionFormattingGrid(maingridview, GetResString(2108834), CurrentUser.UserID, eStockCardSQLDBConnectionstr)

        ' Making this column sort index 0 gives it the first sort key, ascending. Unlike the
        ' blocks above, these two lines have no existence check, so they assume the column was
        ' generated from the data.
        maingridview.Columns(GetResString(2108880)).SortIndex = 0
        maingridview.Columns(GetResString(2108914)).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub
End Class

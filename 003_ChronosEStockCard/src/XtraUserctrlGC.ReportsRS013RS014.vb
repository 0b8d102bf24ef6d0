' Formats and fills a DevExpress grid for two stock reports. The RS013 routine restores the user's
' saved layout, hides ID columns and rebuilds group summaries. It then sets number formats and
' footer sums, works out a footer ratio and saves the layout back. RunReportRS014 clears the grid
' and parses a date range from a pipe-separated argument. It asks a new clsReports for an item
' profitability summary in a new DataSet, binds the first table and rebuilds the columns before
' formatting.
Imports Chronos.EStockCard.clsEStockCardCommonFunctions
Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Report object that runs the query; RunReportRS014 replaces it on each call.
    ''' </summary>
    Private m_or As clsReports
    ''' <summary>
    ''' Holds the query result; RunReportRS014 replaces it on each call before the query fills it.
    ''' </summary>
    Private m_dsgridview As System.Data.DataSet

    Public Sub FormatReportgridViewRS013(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)
        ' The saved layout is loaded first so that every setting below overrides what it restores.
        pbUserLayoutLoad(maingridview, "", pbCurrentUser.UserID, pbUserName)
        ' The ID columns stay in the data source and are only hidden from view.
        If maingridview.Columns.Item("UnitID") IsNot Nothing Then maingridview.Columns.Item("UnitID").Visible = False
        If maingridview.Columns.Item("Oun_ID") IsNot Nothing Then maingridview.Columns.Item("Oun_ID").Visible = False
        ' Clearing first keeps repeated calls from adding the same group summaries again.
        maingridview.GroupSummary.Clear()
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "ItemID", Nothing, "(Products:{0}" & pbkey & ")")
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Count, "ITemCode", Nothing, "(Products:{0}" & pbkey & ")")
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Count, "ITemName", Nothing, "(Products:{0}" & pbkey & ")")
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Count, "sCategory_Name", Nothing, Chr(13) & "Category")
        ' Each format is set only when the field exists, because the Item lookup returns Nothing
        ' for an absent field.
        If maingridview.Columns.Item("Begin_Qty") IsNot Nothing Then maingridview.Columns.Item("Begin_Qty").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric : maingridview.Columns.Item("Begin_Qty").DisplayFormat.FormatString = "#,###,###,###,###,###,##0.00" & pbQty & ""
        If maingridview.Columns.Item("Begin_Cost") IsNot Nothing Then maingridview.Columns.Item("Begin_Cost").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric : maingridview.Columns.Item("Begin_Cost").DisplayFormat.FormatString = "" & pbkey & ""
        If maingridview.Columns.Item("Beg_Tran_Cost") IsNot Nothing Then maingridview.Columns.Item("Beg_Tran_Cost").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric : maingridview.Columns.Item("Beg_Tran_Cost").DisplayFormat.FormatString = pbUcFilterUC
        ' This replaces the Begin_Cost format set a few lines above, so the format built from
        ' pbQty is the one that remains.
        If maingridview.Columns.Item("Begin_Cost") IsNot Nothing Then maingridview.Columns.Item("Begin_Cost").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric : maingridview.Columns.Item("Begin_Cost").DisplayFormat.FormatString = "" & pbQty & ""
        If maingridview.Columns.Item("AverageCost") IsNot Nothing Then maingridview.Columns.Item("AverageCost").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric : maingridview.Columns.Item("AverageCost").DisplayFormat.FormatString = "" & pbQty & ""
        If maingridview.Columns.Item("Begin_Tran_Cost") IsNot Nothing Then maingridview.Columns.Item("Begin_Tran_Cost").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric : maingridview.Columns.Item("Begin_Tran_Cost").DisplayFormat.FormatString = "f"
        'Summary
        maingridview.OptionsView.ShowFooter = True
        ' These footer sums are set before the ratio below, which reads their SummaryValue.
        If maingridview.Columns.Item("Begin_Qty") IsNot Nothing Then maingridview.Columns.Item("Begin_Qty").SummaryItem.FieldName = "Begin_Qty" : maingridview.Columns.Item("Begin_Qty").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum : maingridview.Columns.Item("Begin_Qty").SummaryItem.DisplayFormat = "{0:#,###,###,###,###,###,##0.00" & pbQty & "}"
        If maingridview.Columns.Item("Begin_Cost") IsNot Nothing Then maingridview.Columns.Item("Begin_Cost").SummaryItem.FieldName = "Begin_Cost" : maingridview.Columns.Item("Begin_Cost").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum : maingridview.Columns.Item("Begin_Cost").SummaryItem.DisplayFormat = "{0:#,###,###,###,###,###,##0.00" & pbQty & "}"
        If maingridview.Columns.Item("AverageCost") IsNot Nothing Then maingridview.Columns.Item("AverageCost").SummaryItem.FieldName = "AverageCost" : maingridview.Columns.Item("AverageCost").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum : maingridview.Columns.Item("AverageCost").SummaryItem.DisplayFormat = "{0:#,###,###,###,###,###,##0.00" & pbQty & "}"
        ' Begin_Tran_Cost gets no sum of its own. Its footer text comes from the AverageCost and
        ' Begin_Qty totals.
        If maingridview.Columns.Item("Begin_Tran_Cost") IsNot Nothing Then
            If CDbl(maingridview.Columns.Item("Begin_Qty").SummaryItem.SummaryValue) <> "0" Then
                ' Only runs when the Begin_Qty total is non-zero. The ratio is worked out once
                ' from the current footer sums and stored as fixed footer text, so it does not
                ' follow later filtering. For example, 250 / 1000 * 100 gives "25.00".
                maingridview.Columns.Item("Begin_Tran_Cost").SummaryItem.FieldName = "Begin_Tran_Cost" : maingridview.Columns.Item("Begin_Tran_Cost").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Custom : maingridview.Columns.Item("Begin_Tran_Cost").SummaryItem.DisplayFormat = Format(CDbl(maingridview.Columns.Item("AverageCost").SummaryItem.SummaryValue) / CDbl(maingridview.Columns.Item("Begin_Qty").SummaryItem.SummaryValue) * 100, "#,###,###,###,###,###,##0.00")
                If maingridview.Columns.Item("Begin_Tran_Cost").SummaryItem.DisplayFormat = "0" Then maingridview.Columns.Item("Begin_Tran_Cost").SummaryItem.DisplayFormat = ""
            End If
        End If
        ' Saving after formatting stores these column and summary settings with the user's layout.
        pbUserLayoutSave(maingridview, "", pbCurrentUser.UserID, pbUserName)

    End Sub
    Public Sub RunReportRS014(ByRef m_strMasterwhereclause As String, ByRef m_strDetailwhereclause As String, ByRef m_strReferenceDate As String, ByRef m_strUnitCurrencyField As String, ByRef m_strUnitCostField As String, ByRef m_strUnitCost As String)
        ' The columns are removed so that they can be rebuilt from whatever schema the new query
        ' returns.
        Call gv.Columns.Clear()
        m_dsgridview = Nothing : m_dsgridview = New System.Data.DataSet
        m_or = New clsReports

        ' This argument carries the date range, such as "yyyy-MM-dd|yyyy-MM-dd" split on "|".
        Dim strdates As String = m_strUnitCurrencyField.Trim()
        Dim vardates() As String = strdates.Split("|"c)
        ' Year is read from characters 0 to 3, month from 5 to 6 and day from 8 to 9, so the
        ' separator characters are never read. A value with no "|" makes vardates(1) throw. A part
        ' shorter than ten characters, or one with non-digits, makes Substring or CInt throw.
        Dim FromDate As New Date(CInt(vardates(0).Substring(0, 4)), CInt(vardates(0).Substring(5, 2)), CInt(vardates(0).Substring(8, 2)))
        Dim ToDate As New Date(CInt(vardates(1).Substring(0, 4)), CInt(vardates(1).Substring(5, 2)), CInt(vardates(1).Substring(8, 2)))

        If m_strMasterwhereclause.Trim = String.Empty Then
            ' The parsed FromDate and ToDate are passed with the remaining filter strings, and
            ' m_dsgridview receives the result.
            m_or.GetItemProfitabilitySummary(pbServerName, pbUserName, m_dsgridview, m_strUnitCost, m_strUnitCostField, m_strReferenceDate, FromDate, ToDate, m_strMasterwhereclause, m_strDetailwhereclause, -1)
        Else
            m_or.GetItemProfitabilitySummary(pbServerName, pbUserName, m_dsgridview, m_strUnitCost, m_strUnitCostField, m_strReferenceDate, FromDate, ToDate, m_strMasterwhereclause, m_strDetailwhereclause, -1)
        End If
        If m_dsgridview IsNot Nothing Then
            ' With no tables the method returns before binding, and the grid keeps its cleared
            ' columns.
            If m_dsgridview.Tables.Count = 0 Then Exit Sub
            Dim dvTS_Main As System.Data.DataView
            Dim dvmgr As New System.Data.DataViewManager(m_dsgridview)
            ' Only the first table is shown, through a view created by the DataViewManager.
            dvTS_Main = dvmgr.CreateDataView(m_dsgridview.Tables(0))
            gc.DataSource = dvTS_Main
            ' Columns are generated from the first table's schema to replace the ones cleared at
            ' the start.
            gv.PopulateColumns(m_dsgridview.Tables(0))
            FormatReportgridViewRS014(gv)

        End If

    End Sub

End Class

' Runs and formats grid reports on this user control. Each RunReport method clears the existing
' columns, fills a fresh DataSet through a new clsReports call, and binds a DataView over its
' first table. It then generates columns from that table's schema and passes the view to the
' matching FormatReportgridView method. The RS formatters follow one order: hide columns listed
' for the report key, user and financial year; set number formats and footer sums for known
' columns; call FormatGridView; wrap headers; hide OptionVersion; and make the view read-only.
' Every column change is guarded by a null check, so a result that lacks a column simply skips it.
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Report data-access object, shared by the RunReport methods. Each run replaces it with a new
    ''' clsReports before querying, so no instance carries over between runs.
    ''' </summary>
    Dim m_objReport As clsReports

    'SELLING AND UTILITIES

    Sub FormatReportgridViewRS038Details(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)
        'columns not to be displayed but required
        GlobalVariables.HideGridColumns(maingridview, "RS038Details", GlobalVariables.gv_objUser.UserID, GlobalVariables.gv_strCurrentFinYear)
        If Not maingridview.Columns("UnitPrice") Is Nothing Then
            maingridview.Columns("UnitPrice").DisplayFormat.FormatType = FormatType.Numeric
            ' Money columns put the currency symbol text after the c2 pattern, while Qty uses the
            ' shared currency format string instead.
            maingridview.Columns("UnitPrice").DisplayFormat.FormatString = "c2" & " " & GlobalVariables.gv_strCurrSymbolText & " "
        End If
        If Not maingridview.Columns("TotalCost") Is Nothing Then
            maingridview.Columns("TotalCost").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("TotalCost").DisplayFormat.FormatString = "c2" & " " & GlobalVariables.gv_strCurrSymbolText & " "
        End If
        If Not maingridview.Columns("Qty") Is Nothing Then
            maingridview.Columns("Qty").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("Qty").DisplayFormat.FormatString = GlobalVariables.gv_strStringFormatCurrency
        End If
        If Not maingridview.Columns("NetTotalAmount") Is Nothing Then
            maingridview.Columns("NetTotalAmount").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("NetTotalAmount").DisplayFormat.FormatString = "c2" & " " & GlobalVariables.gv_strCurrSymbolText & " "
        End If
        If Not maingridview.Columns("Total_Garden_Amount") Is Nothing Then
            ' Adds a footer Sum for this column. With "{0:n2}", a total of 1234.5 shows as
            ' 1,234.50 followed by the currency symbol text, in a culture that groups digits with
            ' commas.
            maingridview.Columns("Total_Garden_Amount").SummaryItem.FieldName = "Total_Garden_Amount"
            maingridview.Columns("Total_Garden_Amount").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("Total_Garden_Amount").SummaryItem.DisplayFormat = "{0:n2} " + GlobalVariables.gv_strCurrSymbolText + " "
        End If
        If Not maingridview.Columns("Total_Asset_Amount") Is Nothing Then
            maingridview.Columns("Total_Asset_Amount").SummaryItem.FieldName = "Total_Asset_Amount"
            maingridview.Columns("Total_Asset_Amount").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("Total_Asset_Amount").SummaryItem.DisplayFormat = "{0:n2} " + GlobalVariables.gv_strCurrSymbolText + " "
        End If
        ' Called after the explicit formats and before DoGridStandard and the OptionVersion
        ' hiding, so those later steps are applied on top of whatever it sets.
        GlobalVariables.FormatGridView(maingridview, "RS038Details", GlobalVariables.gv_objUser.UserID, GlobalVariables.gv_strCurrentFinYear)
        'let standard
        DoGridStandard(maingridview)
        ' Hidden and removed from the customization form after FormatGridView runs, so the user
        ' cannot bring OptionVersion back through the column chooser.
        If Not maingridview.Columns("OptionVersion") Is Nothing Then
            maingridview.Columns("OptionVersion").Visible = False
            maingridview.Columns("OptionVersion").OptionsColumn.ShowInCustomizationForm = False
        End If
        ' Set last, so the report grid is display-only whatever the earlier calls configured.
        maingridview.OptionsBehavior.Editable = False
    End Sub

    Sub RunReportRS039(ByRef m_strMasterwhereclause As String)
        ' Old columns are removed so that PopulateColumns builds the column set only from the new
        ' result's schema, not merged with the previous report's columns.
        gv.Columns.Clear()
        m_dsReport = Nothing
        ' A fresh DataSet goes to GetSalesPickingDetail to fill, so no tables from an earlier
        ' report remain in it.
        m_dsReport = New DataSet
        m_objReport = New clsReports
        If m_strMasterwhereclause.Trim = String.Empty = True Then
            m_objReport.GetSalesPickingDetail(GlobalVariables.gv_CPMServerName, GlobalVariables.gv_strCurrentFinYear, m_dsReport, m_strMasterwhereclause, -1)
        Else
            m_objReport.GetSalesPickingDetail(GlobalVariables.gv_CPMServerName, GlobalVariables.gv_strCurrentFinYear, m_dsReport, m_strMasterwhereclause, -1)
        End If
        If m_dsReport IsNot Nothing Then
            ' If the query produced no table, the method exits before binding or formatting,
            ' leaving the columns cleared.
            If m_dsReport.Tables.Count = 0 Then Exit Sub
            Dim dataviewManager As New DataViewManager(m_dsReport)
            ' The DataView wraps only the first table; any further tables in the DataSet are not
            ' shown.
            Dim dv As DataView = dataviewManager.CreateDataView(m_dsReport.Tables(0))
            gc.DataSource = dv
            ' Columns are generated after binding and before formatting, because the formatter
            ' finds columns by field name and skips those that do not exist.
            gv.PopulateColumns(TryCast(m_dsReport.Tables(0), DataTable))
            Me.FormatReportgridViewRS039(gv)
        End If
    End Sub

    Sub FormatReportgridViewRS039(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)
        'columns not to be displayed but required
        GlobalVariables.HideGridColumns(maingridview, "RS039", GlobalVariables.gv_objUser.UserID, GlobalVariables.gv_strCurrentFinYear)
        If Not maingridview.Columns("Value") Is Nothing Then
            maingridview.Columns("Value").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("Value").DisplayFormat.FormatString = GlobalVariables.gv_strStringFormatCurrency
        End If
        If Not maingridview.Columns("SValue") Is Nothing Then
            maingridview.Columns("SValue").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("SValue").DisplayFormat.FormatString = GlobalVariables.gv_strStringFormatCurrency
        End If
        If Not maingridview.Columns("Value1") Is Nothing Then
            maingridview.Columns("Value1").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("Value1").DisplayFormat.FormatString = GlobalVariables.gv_strStringFormatCurrency
        End If
        If Not maingridview.Columns("Value2") Is Nothing Then
            maingridview.Columns("Value2").DisplayFormat.FormatType = FormatType.Numeric
            ' Value2 to Value5 use the c2 pattern followed by the currency code, whereas Value,
            ' SValue and Value1 use the shared currency format string.
            maingridview.Columns("Value2").DisplayFormat.FormatString = "c2" & " " & GlobalVariables.gv_strCurrCode & " "
        End If
        If Not maingridview.Columns("Value3") Is Nothing Then
            maingridview.Columns("Value3").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("Value3").DisplayFormat.FormatString = "c2" & " " & GlobalVariables.gv_strCurrCode & " "
        End If
        If Not maingridview.Columns("Value4") Is Nothing Then
            maingridview.Columns("Value4").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("Value4").DisplayFormat.FormatString = "c2" & " " & GlobalVariables.gv_strCurrCode & " "
        End If
        If Not maingridview.Columns("Value5") Is Nothing Then
            maingridview.Columns("Value5").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("Value5").DisplayFormat.FormatString = "c2" & " " & GlobalVariables.gv_strCurrCode & " "
        End If

        If Not maingridview.Columns("Value_SetText") Is Nothing Then
            ' Shows this column through the RepRichTextEdit repository editor with its button
            ' always visible, so each cell renders as rich text rather than plain text.
            maingridview.Columns("Value_SetText").ColumnEdit = RepRichTextEdit
            maingridview.Columns("Value_SetText").ShowButtonMode = ShowButtonModeEnum.ShowAlways
            maingridview.Columns("Value_SetText").Caption = "Value_SetText"
        End If

        ' Row heights follow the cell content, which lets multi-line rich text in Value_SetText
        ' show in full instead of being cut to one line.
        maingridview.OptionsView.RowAutoHeight = True


        GlobalVariables.FormatGridView(maingridview, "RS039", GlobalVariables.gv_objUser.UserID, GlobalVariables.gv_strCurrentFinYear)
        'let standard
        DoGridStandard(maingridview)
        If Not maingridview.Columns("OptionVersion") Is Nothing Then
            maingridview.Columns("OptionVersion").Visible = False
            maingridview.Columns("OptionVersion").OptionsColumn.ShowInCustomizationForm = False
        End If
        maingridview.OptionsBehavior.Editable = False

        ' Runs last, so the labels it applies to column captions are not overwritten by the
        ' earlier calls, including the Value_SetText caption set above.
        Common.ReplaceGridColumnNameWithLookupSettingLabel(GlobalVariables.gv_CPMServerName, maingridview, GlobalVariables.gv_strCurrentFinYear, Nothing, True, Common.LabelSettingSet.INONly)
    End Sub

    ''' <summary>
    ''' Turns on word wrap for every column header, hidden ones included, so long captions break
    ''' onto several lines in the header.
    ''' </summary>
    Sub DoGridStandard(ByRef gv As GridView)
        For Each col As GridColumn In gv.Columns
            col.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Next
    End Sub

    'STOCK

    Sub RunReportST037(ByRef m_strMasterwhereclause As String)
        ' Same flow as RunReportRS039, filled here by GetInventoryAdjSumm and formatted by
        ' FormatReportgridViewST037.
        gv.Columns.Clear()
        m_dsReport = Nothing
        m_dsReport = New DataSet
        m_objReport = New clsReports
        If m_strMasterwhereclause.Trim = String.Empty = True Then
            m_objReport.GetInventoryAdjSumm(GlobalVariables.gv_CPMServerName, GlobalVariables.gv_strCurrentFinYear, m_dsReport, m_strMasterwhereclause, -1)
        Else
            m_objReport.GetInventoryAdjSumm(GlobalVariables.gv_CPMServerName, GlobalVariables.gv_strCurrentFinYear, m_dsReport, m_strMasterwhereclause, -1)
        End If
        If m_dsReport IsNot Nothing Then
            If m_dsReport.Tables.Count = 0 Then Exit Sub
            Dim dataviewManager As New DataViewManager(m_dsReport)
            Dim dv As DataView = dataviewManager.CreateDataView(m_dsReport.Tables(0))
            gc.DataSource = dv
            gv.PopulateColumns(TryCast(m_dsReport.Tables(0), DataTable))
            FormatReportgridViewST037(gv)
        End If
    End Sub

    Sub FormatReportgridViewST037(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)
        'columns not to be displayed but required
        GlobalVariables.HideGridColumns(maingridview, "ST037", GlobalVariables.gv_objUser.UserID, GlobalVariables.gv_strCurrentFinYear)
        If Not maingridview.Columns("CostPrice") Is Nothing Then
            ' CostPrice uses FormatType.Custom with the shared currency format string, unlike the
            ' Numeric type used for the money columns in the RS formatters.
            maingridview.Columns("CostPrice").DisplayFormat.FormatType = FormatType.Custom
            maingridview.Columns("CostPrice").DisplayFormat.FormatString = GlobalVariables.gv_strStringFormatCurrency
        End If
        If Not maingridview.Columns("LocationCode") Is Nothing Then
            ' LocationCode stays in the bound data but is hidden from view before FormatGridView
            ' runs.
            maingridview.Columns("LocationCode").Visible = False
        End If
        ' ST037 formatting ends here; unlike the RS formatters, it does not wrap headers, hide
        ' OptionVersion or set the view read-only.
        GlobalVariables.FormatGridView(maingridview, "ST037", GlobalVariables.gv_objUser.UserID, GlobalVariables.gv_strCurrentFinYear)
    End Sub


    Sub RunReportST038(ByRef m_strMasterwhereclause As String)

        ' Same flow for ST038: GetInventoryReorderAdvice fills the fresh DataSet, and the
        ' populated view goes to FormatReportgridViewST038.
        gv.Columns.Clear()
        m_dsReport = Nothing
        m_dsReport = New DataSet
        m_objReport = New clsReports
        If m_strMasterwhereclause.Trim = String.Empty = True Then
            m_objReport.GetInventoryReorderAdvice(GlobalVariables.gv_CPMServerName, GlobalVariables.gv_strCurrentFinYear, m_dsReport, m_strMasterwhereclause, -1)
        Else
            m_objReport.GetInventoryReorderAdvice(GlobalVariables.gv_CPMServerName, GlobalVariables.gv_strCurrentFinYear, m_dsReport, m_strMasterwhereclause, -1)
        End If
        If m_dsReport IsNot Nothing Then
            If m_dsReport.Tables.Count = 0 Then Exit Sub
            Dim dataviewManager As New DataViewManager(m_dsReport)
            Dim dv As DataView = dataviewManager.CreateDataView(m_dsReport.Tables(0))
            gc.DataSource = dv
            gv.PopulateColumns(TryCast(m_dsReport.Tables(0), DataTable))
            FormatReportgridViewST038(gv)
        End If
    End Sub

End Class

' Fetches report data through clsReports (GetCustStatement, GetSuppStatement and
' GetPickSlipReport), binds the first returned table for display, and applies per-report column
' formatting. Each RunReport method follows one sequence: clear the existing columns, replace the
' shared FinalDataset and clsReports instance, fetch using the caller's where clause, and stop if
' nothing came back. Otherwise it binds a DataView, builds columns from the table schema, and
' calls its formatter. Each formatter places its column-specific settings between FormatReportGrid
' and FormatReportGridQtyColumnsFromSource, both keyed by a grid name and the active user. A
' separate formatter applies number and currency formats to the daily stock card by stock point
' columns.
Imports eStockCardCustomReport
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Recreated at the start of every RunReport call, so nothing from an earlier fetch carries
    ''' over through this object.
    ''' </summary>
    Private objGetMasterlist As clsReports
    ''' <summary>
    ''' Shared by all three RunReport methods. Each run replaces it with a new DataSet for the fetch
    ''' to fill, and the bound DataView keeps reading from it until the next run.
    ''' </summary>
    Private FinalDataset As DataSet

#Region "Daily Stock Card By Stock Point - ST038"

    ''' <summary>
    ''' Each column is looked up by its caption constant and skipped when absent, so a layout
    ''' without one of these columns still formats the rest without a null reference. Net pull-out
    ''' uses the quantity decimal count and the cost and value columns use the general one. With
    ''' g_intQtyDecimalPlaces = 3 the string becomes {0:n3}, so 1234.5 shows as 1,234.500 in a
    ''' culture using comma grouping.
    ''' </summary>
    Public Sub FormatReportgridViewST038(ByRef maingridview As GridView)

        ' Runs before the per-column settings, so any display format it sets on these same columns
        ' is overwritten by the assignments below.
        Call FormatReportGrid(maingridview, EtxtGridviewName.DailyStockCardbyStockPoint, ActiveUserProfile.UserID, g_CommandTimeout)

        If Not maingridview.Columns(EtxtColumnCaption.DailyStockCardbyStockPoint_NetPullOut) Is Nothing Then
            maingridview.Columns(EtxtColumnCaption.DailyStockCardbyStockPoint_NetPullOut).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(EtxtColumnCaption.DailyStockCardbyStockPoint_NetPullOut).DisplayFormat.FormatString = "{0:n" & g_intQtyDecimalPlaces & "}"
        End If

        If Not maingridview.Columns(EtxtColumnCaption.DailyStockCardbyStockPoint_UnitCost) Is Nothing Then
            maingridview.Columns(EtxtColumnCaption.DailyStockCardbyStockPoint_UnitCost).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            ' With g_intDecimalPlaces = 2 this yields {0:c2}, so 15 shows as 15.00 with the
            ' current culture's currency symbol.
            maingridview.Columns(EtxtColumnCaption.DailyStockCardbyStockPoint_UnitCost).DisplayFormat.FormatString = "{0:c" & g_intDecimalPlaces & "}"
        End If

        If Not maingridview.Columns(EtxtColumnCaption.DailyStockCardbyStockPoint_AverageCost) Is Nothing Then
            maingridview.Columns(EtxtColumnCaption.DailyStockCardbyStockPoint_AverageCost).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(EtxtColumnCaption.DailyStockCardbyStockPoint_AverageCost).DisplayFormat.FormatString = "{0:c" & g_intDecimalPlaces & "}"
        End If

        If Not maingridview.Columns(EtxtColumnCaption.DailyStockCardbyStockPoint_BegInventory_Value) Is Nothing Then
            maingridview.Columns(EtxtColumnCaption.DailyStockCardbyStockPoint_BegInventory_Value).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(EtxtColumnCaption.DailyStockCardbyStockPoint_BegInventory_Value).DisplayFormat.FormatString = "{0:c" & g_intDecimalPlaces & "}"
        End If

        If Not maingridview.Columns(EtxtColumnCaption.DailyStockCardbyStockPoint_QtyPurch_Value) Is Nothing Then
            maingridview.Columns(EtxtColumnCaption.DailyStockCardbyStockPoint_QtyPurch_Value).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(EtxtColumnCaption.DailyStockCardbyStockPoint_QtyPurch_Value).DisplayFormat.FormatString = "{0:c" & g_intDecimalPlaces & "}"
        End If

        ' Runs last, so wherever it sets a property that was also set above, its value is the one
        ' that stays.
        Call FormatReportGridQtyColumnsFromSource(maingridview, EtxtGridviewName.DailyStockCardbyStockPoint, ActiveUserProfile.UserID, g_CommandTimeout)

    End Sub

    ''' <summary>
    ''' m_strMasterwhereclause is taken ByRef but only read here. It is trimmed solely for the
    ''' emptiness test, and the untrimmed value is what gets passed on.
    ''' </summary>
    Public Sub RunReportRS040(ByRef m_strMasterwhereclause As String)

        ' Clearing before the fetch drops the previous report's columns, so PopulateColumns later
        ' builds only from the new table's schema. If the fetch returns nothing, the view is left
        ' with no columns.
        gv.Columns.Clear()
        FinalDataset = Nothing
        FinalDataset = New DataSet
        objGetMasterlist = New clsReports

        If m_strMasterwhereclause.Trim = String.Empty Then
            objGetMasterlist.GetCustStatement(g_DBLocalActive, g_CommandTimeout, FinalDataset, m_strMasterwhereclause, "", -1)
        Else
            objGetMasterlist.GetCustStatement(g_DBLocalActive, g_CommandTimeout, FinalDataset, m_strMasterwhereclause, "", -1)
        End If

        ' A missing dataset or one with no tables ends the run before binding and before the
        ' formatter is called.
        If FinalDataset Is Nothing Then
            Exit Sub
        ElseIf FinalDataset.Tables.Count = 0 Then
            Exit Sub
        End If

        ' Only the first table is shown. Going through a DataView lets sorting and filtering apply
        ' to the view without reordering or removing the DataTable's rows.
        Dim objDataviewManager As New DataViewManager(FinalDataset)
        Dim objDataView As DataView = objDataviewManager.CreateDataView(FinalDataset.Tables(0))

        gc.DataSource = objDataView
        ' Columns must exist before formatting, because the formatter looks them up by caption
        ' constant and silently skips any it cannot find.
        gv.PopulateColumns(FinalDataset.Tables(0))

        Call FormatReportgridViewRS040(gv)

    End Sub

    ''' <summary>
    ''' Formats the member list, which also receives its group sums and footer totals here.
    ''' </summary>
    Public Sub FormatReportgridViewRS040(ByRef maingridview As GridView)
        Call FormatReportGrid(maingridview, EtxtGridviewName.MemberList, ActiveUserProfile.UserID, g_CommandTimeout)

        ' Cleared first because Add appends. Formatting the same view again on a later run would
        ' otherwise stack duplicate group totals.
        maingridview.GroupSummary.Clear()

        If Not maingridview.Columns(EtxtColumnCaption.MemberList_creditlimit) Is Nothing Then
            maingridview.Columns(EtxtColumnCaption.MemberList_creditlimit).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(EtxtColumnCaption.MemberList_creditlimit).DisplayFormat.FormatString = "{0:c" & g_intDecimalPlaces & "}"
        End If

        If Not maingridview.Columns(EtxtColumnCaption.MemberList_balance) Is Nothing Then
            ' Balance uses the application-wide currency format string instead of a built {0:cN}
            ' pattern. DisplayText filtering makes filters match the formatted text shown in the
            ' cell rather than the raw number.
            maingridview.Columns(EtxtColumnCaption.MemberList_balance).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            maingridview.Columns(EtxtColumnCaption.MemberList_balance).DisplayFormat.FormatString = g_strCurrencyFormat
            maingridview.Columns(EtxtColumnCaption.MemberList_balance).FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        End If

        ' The group sum is registered whether or not the balance column exists. Its label uses the
        ' general decimal count, so with 2 places a group totalling 1500 reads Sum Total: followed
        ' by the currency-formatted 1,500.00.
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, EtxtColumnCaption.MemberList_balance, Nothing, "Sum Total: {0:c" & g_intDecimalPlaces & "}")

        If Not maingridview.Columns(EtxtColumnCaption.MemberList_salesytd) Is Nothing Then
            maingridview.Columns(EtxtColumnCaption.MemberList_salesytd).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(EtxtColumnCaption.MemberList_salesytd).DisplayFormat.FormatString = "{0:c" & g_intDecimalPlaces & "}"
        End If

        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, EtxtColumnCaption.MemberList_salesytd, Nothing, "Sum Total: {0:c" & g_intDecimalPlaces & "}")

        ' Cells here use g_intDecimalPlaces while the footer total uses g_intQtyDecimalPlaces.
        ' With values 2 and 3, a cell uses {0:c2} and the footer uses {0:c3}.
        If Not maingridview.Columns(EtxtColumnCaption.MemberList_Invest_Area) Is Nothing Then
            maingridview.Columns(EtxtColumnCaption.MemberList_Invest_Area).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(EtxtColumnCaption.MemberList_Invest_Area).DisplayFormat.FormatString = "{0:c" & g_intDecimalPlaces & "}"
            maingridview.Columns(EtxtColumnCaption.MemberList_Invest_Area).SummaryItem.FieldName = EtxtColumnCaption.MemberList_Invest_Area
            maingridview.Columns(EtxtColumnCaption.MemberList_Invest_Area).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns(EtxtColumnCaption.MemberList_Invest_Area).SummaryItem.DisplayFormat = "{0:c" & g_intQtyDecimalPlaces & "}"
        End If

        ' Only a footer sum is configured for this column; no cell display format is set for it
        ' here.
        If Not maingridview.Columns(EtxtColumnCaption.MemberList_Rent_Area) Is Nothing Then
            maingridview.Columns(EtxtColumnCaption.MemberList_Rent_Area).SummaryItem.FieldName = EtxtColumnCaption.MemberList_Rent_Area
            maingridview.Columns(EtxtColumnCaption.MemberList_Rent_Area).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns(EtxtColumnCaption.MemberList_Rent_Area).SummaryItem.DisplayFormat = "{0:c" & g_intQtyDecimalPlaces & "}"
        End If

        Call FormatReportGridQtyColumnsFromSource(maingridview, EtxtGridviewName.MemberList, ActiveUserProfile.UserID, g_CommandTimeout)

    End Sub

    ''' <summary>
    ''' Same sequence as RunReportRS040, but fetches through GetSuppStatement and formats with the
    ''' supplier list layout.
    ''' </summary>
    Public Sub RunReportRS041(ByRef m_strMasterwhereclause As String)

        gv.Columns.Clear()
        FinalDataset = Nothing
        FinalDataset = New DataSet
        objGetMasterlist = New clsReports

        If m_strMasterwhereclause.Trim = String.Empty Then
            objGetMasterlist.GetSuppStatement(g_DBLocalActive, g_CommandTimeout, FinalDataset, m_strMasterwhereclause, "", -1)
        Else
            objGetMasterlist.GetSuppStatement(g_DBLocalActive, g_CommandTimeout, FinalDataset, m_strMasterwhereclause, "", -1)
        End If

        ' Same guard as the other runs: no dataset or no tables means nothing is bound and no
        ' formatting happens.
        If FinalDataset Is Nothing Then
            Exit Sub
        ElseIf FinalDataset.Tables.Count = 0 Then
            Exit Sub
        End If

        Dim objDataviewManager As New DataViewManager(FinalDataset)
        Dim objDataView As DataView = objDataviewManager.CreateDataView(FinalDataset.Tables(0))

        gc.DataSource = objDataView
        gv.PopulateColumns(FinalDataset.Tables(0))

        Call FormatReportgridViewRS041(gv)
    End Sub

    ''' <summary>
    ''' Mirrors the member list formatter using supplier caption constants, and sums the purchytd
    ''' column where the member version sums salesytd.
    ''' </summary>
    Public Sub FormatReportgridViewRS041(ByRef maingridview As GridView)

        Call FormatReportGrid(maingridview, EtxtGridviewName.SupplierList, ActiveUserProfile.UserID, g_CommandTimeout)

        ' Cleared before the Add calls below, so repeated formatting does not accumulate duplicate
        ' group summaries.
        maingridview.GroupSummary.Clear()

        If Not maingridview.Columns(EtxtColumnCaption.SupplierList_creditlimit) Is Nothing Then
            maingridview.Columns(EtxtColumnCaption.SupplierList_creditlimit).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(EtxtColumnCaption.SupplierList_creditlimit).DisplayFormat.FormatString = "{0:c" & g_intDecimalPlaces & "}"
        End If

        If Not maingridview.Columns(EtxtColumnCaption.SupplierList_balance) Is Nothing Then
            maingridview.Columns(EtxtColumnCaption.SupplierList_balance).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            maingridview.Columns(EtxtColumnCaption.SupplierList_balance).DisplayFormat.FormatString = g_strCurrencyFormat
            maingridview.Columns(EtxtColumnCaption.SupplierList_balance).FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        End If

        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, EtxtColumnCaption.SupplierList_balance, Nothing, "Sum Total: {0:c" & g_intDecimalPlaces & "}")

        If Not maingridview.Columns(EtxtColumnCaption.SupplierList_purchytd) Is Nothing Then
            maingridview.Columns(EtxtColumnCaption.SupplierList_purchytd).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(EtxtColumnCaption.SupplierList_purchytd).DisplayFormat.FormatString = "{0:c" & g_intDecimalPlaces & "}"
        End If

        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, EtxtColumnCaption.SupplierList_purchytd, Nothing, "Sum Total: {0:c" & g_intDecimalPlaces & "}")

        ' As in the member list, cells use the general decimal count while the footer sum uses the
        ' quantity decimal count.
        If Not maingridview.Columns(EtxtColumnCaption.SupplierList_Invest_Area) Is Nothing Then
            maingridview.Columns(EtxtColumnCaption.SupplierList_Invest_Area).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(EtxtColumnCaption.SupplierList_Invest_Area).DisplayFormat.FormatString = "{0:c" & g_intDecimalPlaces & "}"
            maingridview.Columns(EtxtColumnCaption.SupplierList_Invest_Area).SummaryItem.FieldName = EtxtColumnCaption.SupplierList_Invest_Area
            maingridview.Columns(EtxtColumnCaption.SupplierList_Invest_Area).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns(EtxtColumnCaption.SupplierList_Invest_Area).SummaryItem.DisplayFormat = "{0:c" & g_intQtyDecimalPlaces & "}"
        End If

        If Not maingridview.Columns(EtxtColumnCaption.SupplierList_Rent_Area) Is Nothing Then
            maingridview.Columns(EtxtColumnCaption.SupplierList_Rent_Area).SummaryItem.FieldName = EtxtColumnCaption.SupplierList_Rent_Area
            maingridview.Columns(EtxtColumnCaption.SupplierList_Rent_Area).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns(EtxtColumnCaption.SupplierList_Rent_Area).SummaryItem.DisplayFormat = "{0:c" & g_intQtyDecimalPlaces & "}"
        End If

        Call FormatReportGridQtyColumnsFromSource(maingridview, EtxtGridviewName.SupplierList, ActiveUserProfile.UserID, g_CommandTimeout)

    End Sub

    ''' <summary>
    ''' Same sequence again, fetching through GetPickSlipReport and finishing with
    ''' FormatReportgridViewRS042.
    ''' </summary>
    Public Sub RunReportRS042(ByRef m_strMasterwhereclause As String)

        gv.Columns.Clear()
        FinalDataset = Nothing
        FinalDataset = New DataSet
        objGetMasterlist = New clsReports

        If m_strMasterwhereclause.Trim = String.Empty Then
            objGetMasterlist.GetPickSlipReport(g_DBLocalActive, g_CommandTimeout, FinalDataset, m_strMasterwhereclause, "", -1)
        Else
            objGetMasterlist.GetPickSlipReport(g_DBLocalActive, g_CommandTimeout, FinalDataset, m_strMasterwhereclause, "", -1)
        End If

        ' No dataset or no tables means nothing is bound and the formatter is not reached.
        If FinalDataset Is Nothing Then
            Exit Sub
        ElseIf FinalDataset.Tables.Count = 0 Then
            Exit Sub
        End If

        Dim objDataviewManager As New DataViewManager(FinalDataset)
        Dim objDataView As DataView = objDataviewManager.CreateDataView(FinalDataset.Tables(0))

        gc.DataSource = objDataView
        gv.PopulateColumns(FinalDataset.Tables(0))

        Call FormatReportgridViewRS042(gv)

    End Sub

#End Region

End Class

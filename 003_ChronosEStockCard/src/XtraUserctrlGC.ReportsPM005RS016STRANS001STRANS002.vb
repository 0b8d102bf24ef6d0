' Builds and formats grid reports inside the shared user control: a stock monitoring layout, stock
' transfers by transaction and by date, and a sales-by-item summary with its details. Each
' RunReport method clears gv's columns, swaps in a fresh m_dataset, has a new clsReports fill it
' for gCurrentDatabase and gSystemLanguage, binds a table to gc, rebuilds gv's columns from the
' first table and passes gv to its FormatReportgridView method. The format methods call
' FormatColDevGridControl and LoadDevGridControlLayout with the user and language, and set display
' formats, footers and summaries. gc, gv, m_dataset and oReports are shared across runs, so each
' run replaces the previous report's state.
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraPivotGrid.Selection
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraCharts
Imports System.Drawing.Imaging
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Holds the clsReports created by the latest RunReport call; every run assigns a new instance,
    ''' so no report data carries over through this field.
    ''' </summary>
    Dim oReports As clsReports


#Region "Reports"

#Region "PurchasingReceiving"


#Region "Stock Monitoring"
    ''' <summary>
    ''' Only formats, it loads nothing, so the columns must already exist on maingridview; each
    ''' column step is skipped when its lookup returns Nothing.
    ''' </summary>
    Public Sub FormatReportgridViewPM005(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)

        ' Runs before any column-specific formatting, so the explicit formats set below are
        ' applied after whatever this call sets.
        FormatColDevGridControl(maingridview, Resources.ProdConstants.My.Resources.rsProdItemCode, SystemSettings.UserID, gSystemLanguage)

        If maingridview.Columns("EndBal_Quantity") IsNot Nothing Then
            maingridview.Columns("EndBal_Quantity").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("EndBal_Quantity").DisplayFormat.FormatString = gQtyFormat
        End If

        maingridview.OptionsView.ShowFooter = True

        ' Clearing first stops repeated calls on the same view from stacking duplicate group
        ' summaries.
        maingridview.GroupSummary.Clear()
        ' Passing Nothing as the show-in column places these summaries in the group row rather
        ' than under a column; the label text is joined with gItemCountFormat to form the display
        ' format.
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Count, Resources.ProdConstants.My.Resources.rsProdItemCode, Nothing, "Item Count = " & gItemCountFormat & "")
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "ROP", Nothing, "RP Count = " & gItemCountFormat & "")


        ' The cost and price formats below are assigned after this layout call, so they are the
        ' values those columns end with.
        LoadDevGridControlLayout(maingridview, Resources.ProdConstants.My.Resources.rsProdUnitCost, SystemSettings.UserID, gSystemLanguage)
        If maingridview.Columns(Resources.ProdConstants.My.Resources.rsProdUnitCost) IsNot Nothing Then
            maingridview.Columns(Resources.ProdConstants.My.Resources.rsProdUnitCost).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            ' Wrapping gDecimalPlacesForUnitCostAndPrice in empty strings leaves it unchanged as
            ' the format string; the same setting is reused for total on-hand cost and sale price.
            maingridview.Columns(Resources.ProdConstants.My.Resources.rsProdUnitCost).DisplayFormat.FormatString = "" & gDecimalPlacesForUnitCostAndPrice & ""
        End If

        If maingridview.Columns(Resources.ProdConstants.My.Resources.rsProdTotalOnHandCost) IsNot Nothing Then
            maingridview.Columns(Resources.ProdConstants.My.Resources.rsProdTotalOnHandCost).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(Resources.ProdConstants.My.Resources.rsProdTotalOnHandCost).DisplayFormat.FormatString = "" & gDecimalPlacesForUnitCostAndPrice & ""
        End If


        If maingridview.Columns(Resources.ProdConstants.My.Resources.rsProdSalePrice) IsNot Nothing Then
            maingridview.Columns(Resources.ProdConstants.My.Resources.rsProdSalePrice).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(Resources.ProdConstants.My.Resources.rsProdSalePrice).DisplayFormat.FormatString = "" & gDecimalPlacesForUnitCostAndPrice & ""
        End If
        ' The reorder point column is shown with the currency format rather than the quantity
        ' format.
        If maingridview.Columns("Super_Reorder_Point") IsNot Nothing Then
            maingridview.Columns("Super_Reorder_Point").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("Super_Reorder_Point").DisplayFormat.FormatString = "" & gCurrencyFormat & ""
        End If
        If maingridview.Columns("") IsNot Nothing Then
            maingridview.Columns("").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("").DisplayFormat.FormatString = "" & gCurrencyFormat & ""
        End If
        If maingridview.Columns("") IsNot Nothing Then
            maingridview.Columns("").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("").DisplayFormat.FormatString = "" & gCurrencyFormat & ""
        End If
        If maingridview.Columns("") IsNot Nothing Then
            maingridview.Columns("").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("").DisplayFormat.FormatString = "" & gCurrencyFormat & ""
        End If
        If maingridview.Columns("") IsNot Nothing Then
            maingridview.Columns("").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("").DisplayFormat.FormatString = "" & gDecimalPlacesForUnitCostAndPrice & ""
        End If

    End Sub

#End Region

#Region "STRANS001 - Stock Transfer By Txn"


    ''' <summary>
    ''' Fills and shows the stock transfer by transaction report. The where clause is only read,
    ''' though it is passed ByRef. On any early exit gv is left with no columns while gc keeps its
    ''' previous data source, because the clear runs first.
    ''' </summary>
    Public Sub RunReportSTRANS001(ByRef m_strMasterwhereclause As String)
        ' Removing the old report's columns before loading keeps them from mixing with the columns
        ' PopulateColumns builds for the new table.
        gv.Columns.Clear()
        m_dataset = Nothing
        m_dataset = New DataSet

        oReports = New clsReports


        ' Trim needs a non-Nothing clause; a Nothing argument raises a NullReferenceException here
        ' before anything is fetched.
        If m_strMasterwhereclause.Trim = String.Empty Then
            'No user filter set; For code filtering only
            oReports.GetStockTransferByTxn(gCurrentDatabase, gSystemLanguage, m_dataset, _
                           m_strMasterwhereclause, -1)
        Else
            'If user filter is selected; Use masterwhere for code filtering and use userfilter table for user filter conditions
            oReports.GetStockTransferByTxn(gCurrentDatabase, gSystemLanguage, m_dataset, _
                           m_strMasterwhereclause, -1)
        End If


        If m_dataset Is Nothing Then
            Exit Sub
        End If

        ' Both named tables must be present for the report to show; the criteria table is not
        ' bound, but its absence still stops the run.
        If m_dataset.Tables("StockTransferByTxn") Is Nothing Then
            Exit Sub
        End If

        If m_dataset.Tables("StockTransferCriteria") Is Nothing Then
            Exit Sub
        End If

        ' Columns come from Tables(0) while the data source is the named table, so the grid lines
        ' up only when StockTransferByTxn is the first table the fill adds.
        gc.DataSource = m_dataset.Tables("StockTransferByTxn")
        ' Forces the grid to finish initializing against the new source before columns are
        ' regenerated and formatted.
        gc.ForceInitialize()
        gv.PopulateColumns(m_dataset.Tables(0))

        FormatReportgridViewSTRANS001(gv)

    End Sub

    ''' <summary>
    ''' Applies the transfer quantity format and footer, then the layout call keyed on the transfer
    ''' number column.
    ''' </summary>
    Public Sub FormatReportgridViewSTRANS001(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)

        FormatColDevGridControl(maingridview, Resources.ProdConstants.My.Resources.rsProdSTQuantity, SystemSettings.UserID, gSystemLanguage)
        If Not maingridview.Columns(Resources.ProdConstants.My.Resources.rsProdSTQuantity) Is Nothing Then
            maingridview.Columns(Resources.ProdConstants.My.Resources.rsProdSTQuantity).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            maingridview.Columns(Resources.ProdConstants.My.Resources.rsProdSTQuantity).DisplayFormat.FormatString = gQtyFormat

            ' DisplayText filtering makes the column's filter list compare the formatted quantity
            ' text, so entries match what gQtyFormat shows.
            maingridview.Columns(Resources.ProdConstants.My.Resources.rsProdSTQuantity).FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        End If

        maingridview.OptionsView.ShowFooter = True

        LoadDevGridControlLayout(maingridview, Resources.ProdConstants.My.Resources.rsProdTransferNo, SystemSettings.UserID, gSystemLanguage)

    End Sub


#End Region

#Region "STRANS002 - Stock Transfer By Date"
    ''' <summary>
    ''' Same flow as STRANS001 but for StockTransferDetail; only that table has to exist for the
    ''' report to bind.
    ''' </summary>
    Public Sub RunReportSTRANS002(ByRef m_strMasterwhereclause As String)
        gv.Columns.Clear()
        m_dataset = Nothing
        m_dataset = New DataSet

        oReports = New clsReports

        ' Both branches make the same call, passing the clause and -1 as the last argument.
        If m_strMasterwhereclause.Trim = String.Empty Then
            oReports.GetStockTransferDetail(gCurrentDatabase, gSystemLanguage, m_dataset, _
                           m_strMasterwhereclause, -1)
        Else
            oReports.GetStockTransferDetail(gCurrentDatabase, gSystemLanguage, m_dataset, _
                           m_strMasterwhereclause, -1)
        End If


        If m_dataset Is Nothing Then
            Exit Sub
        End If

        If m_dataset.Tables("StockTransferDetail") Is Nothing Then
            Exit Sub
        End If

        If m_dataset.Tables("StockTransferDetail") Is Nothing Then
            Exit Sub
        End If


        ' As with STRANS001, columns are built from Tables(0), so StockTransferDetail is expected
        ' to be the first table.
        gc.DataSource = m_dataset.Tables("StockTransferDetail")
        gc.ForceInitialize()
        gv.PopulateColumns(m_dataset.Tables(0))

        FormatReportgridViewSTRANS002(gv)

    End Sub

    ''' <summary>
    ''' Formats the transfer detail grid: quantity as in STRANS001, base unit cost with the unit
    ''' cost decimals, and a per-group transfer count.
    ''' </summary>
    Public Sub FormatReportgridViewSTRANS002(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)

        FormatColDevGridControl(maingridview, Resources.ProdConstants.My.Resources.rsProdSTQuantity, SystemSettings.UserID, gSystemLanguage)
        If Not maingridview.Columns(Resources.ProdConstants.My.Resources.rsProdSTQuantity) Is Nothing Then
            maingridview.Columns(Resources.ProdConstants.My.Resources.rsProdSTQuantity).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            maingridview.Columns(Resources.ProdConstants.My.Resources.rsProdSTQuantity).DisplayFormat.FormatString = gQtyFormat

            maingridview.Columns(Resources.ProdConstants.My.Resources.rsProdSTQuantity).FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        End If

        If Not maingridview.Columns("BaseUnitCost") Is Nothing Then
            maingridview.Columns("BaseUnitCost").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("BaseUnitCost").DisplayFormat.FormatString = "" & gDecimalPlacesForUnitCostAndPrice & ""
        End If


        'Setting Summary and Total on Grid's footer.

        maingridview.GroupSummary.Clear()
        ' Counting on the transfer number column gives each group row the number of transfer lines
        ' it holds.
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Count, Resources.ProdConstants.My.Resources.rsProdTransferNo, Nothing, "Transfer Count = " & gItemCountFormat & "")

        maingridview.OptionsView.ShowFooter = True

        ' The layout call comes after all formats here, unlike PM005, so anything it sets on these
        ' columns is applied last.
        LoadDevGridControlLayout(maingridview, Resources.ProdConstants.My.Resources.rsProdItemCode, SystemSettings.UserID, gSystemLanguage)

    End Sub

#End Region


#End Region

#Region "RS016 Sales Summary Reports"

    ''' <summary>
    ''' Fills the sales-by-item summary and binds a DataView of the first table, so any dataset with
    ''' at least one table passes the checks regardless of the table's name.
    ''' </summary>
    Public Sub RunReportRS016(ByRef m_strMasterwhereclause As String)
        gv.Columns.Clear()
        m_dataset = Nothing
        m_dataset = New System.Data.DataSet

        oReports = New clsReports

        If m_strMasterwhereclause.Trim = String.Empty Then
            'No user filter set; For code filtering only
            oReports.GetSalesByItemSummary(gCurrentDatabase, gSystemLanguage, m_dataset, _
                  m_strMasterwhereclause, -1)
        Else
            'If user filter is selected; Use masterwhere for code filtering and use userfilter table for user filter conditions
            oReports.GetSalesByItemSummary(gCurrentDatabase, gSystemLanguage, m_dataset, _
                          m_strMasterwhereclause, -1)
        End If


        If m_dataset Is Nothing Then
            Exit Sub
        End If

        If m_dataset.Tables.Count = 0 Then
            Exit Sub
        End If

        Dim dv As DataView
        ' The view is created through a DataViewManager over the whole dataset, so it takes that
        ' manager's default view settings for the table.
        Dim dvm As New DataViewManager(m_dataset)
        dv = dvm.CreateDataView(m_dataset.Tables(0))

        gc.DataSource = dv

        gv.PopulateColumns(m_dataset.Tables(0))

        FormatReportgridViewRS016(gv)

        ' The remark label is made visible here; the stock transfer runs do not change it back.
        lblRemark.Visible = True
        lblRemark.Text = Resources.ProdConstants.My.Resources.rsProdSalesSummaryReportRemark

    End Sub


    ''' <summary>
    ''' Formats the sales summary grid with the quantity and currency formats and a footer total of
    ''' the amount column.
    ''' </summary>
    Public Sub FormatReportgridViewRS016(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)

        FormatColDevGridControl(maingridview, Resources.ProdConstants.My.Resources.rsProdItemClassCodeDesc, _
                       SystemSettings.UserID, gSystemLanguage)
        ' Inside this check the item class and quantity columns are used without their own checks,
        ' so both must exist whenever the class description column does.
        If Not maingridview.Columns(Resources.ProdConstants.My.Resources.rsProdItemClassCodeDesc) Is Nothing Then
            maingridview.Columns(Resources.ProdConstants.My.Resources.rsProdItemClass).Visible = False
            maingridview.Columns(Resources.ProdConstants.My.Resources.rsProdQty).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(Resources.ProdConstants.My.Resources.rsProdQty).DisplayFormat.FormatString = gItemQtyFormat
        End If

        If Not maingridview.Columns(Resources.ProdConstants.My.Resources.rsProdAmount) Is Nothing Then
            maingridview.Columns(Resources.ProdConstants.My.Resources.rsProdAmount).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            ' The display format is the currency prefix resource followed by gCurrencyFormat.
            maingridview.Columns(Resources.ProdConstants.My.Resources.rsProdAmount).DisplayFormat.FormatString = Resources.ProdConstants.My.Resources.rsProdCurrencyFormat & gCurrencyFormat & ""
        End If

        maingridview.OptionsView.ShowFooter = True

        If Not maingridview.Columns(Resources.ProdConstants.My.Resources.rsProdAmount) Is Nothing Then
            ' The column's footer sum is computed over the field named Total Sold Less Returns,
            ' which can differ from the column's own field.
            maingridview.Columns(Resources.ProdConstants.My.Resources.rsProdAmount).SummaryItem.FieldName = "Total Sold Less Returns"
            maingridview.Columns(Resources.ProdConstants.My.Resources.rsProdAmount).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns(Resources.ProdConstants.My.Resources.rsProdAmount).SummaryItem.DisplayFormat = Resources.ProdConstants.My.Resources.rsProdTotalCurrencyFormat & gCurrencyFormat & ""
        End If

        ' Unlike the other reports, the layout call passes an empty column name.
        LoadDevGridControlLayout(maingridview, "", SystemSettings.UserID, gSystemLanguage)

    End Sub

    ''' <summary>
    ''' Loads sales-by-item details using two where clauses, both passed to GetSalesByItemDetails;
    ''' the second is not checked here.
    ''' </summary>
    Public Sub RunReportRS016Details(ByRef m_strMasterwhereclause As String, ByRef m_strMasterwhereclause1 As String)
        gv.Columns.Clear()
        m_dataset = Nothing
        m_dataset = New System.Data.DataSet

        oReports = New clsReports

        If m_strMasterwhereclause.Trim = String.Empty Then
            'No user filter set; For code filtering only
            oReports.GetSalesByItemDetails(gCurrentDatabase, gSystemLanguage, m_dataset, _
                  m_strMasterwhereclause, m_strMasterwhereclause1, -1)
        Else
            'If user filter is selected; Use masterwhere for code filtering and use userfilter table for user filter conditions
            oReports.GetSalesByItemDetails(gCurrentDatabase, gSystemLanguage, m_dataset, _
                          m_strMasterwhereclause, m_strMasterwhereclause1, -1)
        End If


        If m_dataset Is Nothing Then
            Exit Sub
        End If

        If m_dataset.Tables.Count = 0 Then
            Exit Sub
        End If

        Dim dv As DataView
        Dim dvm As New DataViewManager(m_dataset)
        dv = dvm.CreateDataView(m_dataset.Tables(0))

        gc.DataSource = dv

        gv.PopulateColumns(m_dataset.Tables(0))

        FormatReportgridViewRS016Details(gv)

        ' Runs after the report-specific formatting, so it acts on the already formatted view.
        DoGridStandard(gv)

        lblRemark.Visible = True
        lblRemark.Text = Resources.ProdConstants.My.Resources.rsProdSalesSummaryReportDetailsRemark

    End Sub

#End Region


#Region "Template Report with Usercontrol"

#End Region

#Region "Analysis"

#Region "PM005 Stock On Hand Report"

#End Region

#End Region

#End Region

End Class

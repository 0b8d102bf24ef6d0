' Loads and lays out hit-ranking reports in a DevExpress grid. These include a location summary
' (formatted by the HR001 method), a master-detail summary with item rows under each location
' (HR002), and two flat reports: item to location (HR003) and location to item (HR004). Each
' RunReport method clears gv's columns, replaces m_objDS with a fresh DataSet and fills it through
' a new clsReports instance. It then binds gc, populates the columns from the loaded table and
' only then calls its FormatReportgridView method, which looks those columns up by field name. The
' formatting methods run funcClass.FormatGridview first, then fixed numeric formats and footers,
' and FormatGridviewCostInQty last.
Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Data-access object for the report queries; each RunReport method replaces it with a new
    ''' instance before fetching.
    ''' </summary>
    Private m_gsmDACReports As clsReports
    ''' <summary>
    ''' Child view for the HR002 item-detail level; it is rebuilt on every RunReportHR002 call, and
    ''' the previous instance is disposed first so views do not pile up on gc.
    ''' </summary>
    Private detailGridview As DevExpress.XtraGrid.Views.Grid.GridView

#Region "Hits of Report format = Summary Report by LCT"
    ''' <summary>
    ''' FormatGridview runs first, so the fixed formats below are applied after whatever per-user
    ''' layout it sets. Each column is touched only if the loaded table produced it, and quantity
    ''' and amount get N0, so 1234 shows as 1,234 in an en-US culture.
    ''' </summary>
    Public Sub FormatReportgridViewHR001(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)
        funcClass.FormatGridview(maingridview, FORM_ID.rpt_HitRanking, WinUserInfo.UserID, gstrConnectionString)
        If maingridview.Columns(FLD_NAME.LIFOUQty) IsNot Nothing = True Then
            maingridview.Columns(FLD_NAME.LIFOUQty).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(FLD_NAME.LIFOUQty).DisplayFormat.FormatString = "N0"
        End If
        If maingridview.Columns(FLD_NAME.LIFOUAmt) IsNot Nothing = True Then
            maingridview.Columns(FLD_NAME.LIFOUAmt).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(FLD_NAME.LIFOUAmt).DisplayFormat.FormatString = "N0"
        End If
        If maingridview.Columns(FLD_NAME.Transact_Percent) IsNot Nothing = True Then
            maingridview.Columns(FLD_NAME.Transact_Percent).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            ' Percent columns get two decimals plus whatever PercentageDecimal appends, then a
            ' literal " %"; because this is a numeric format rather than a percent one, the value
            ' is shown as stored, not multiplied by 100.
            maingridview.Columns(FLD_NAME.Transact_Percent).DisplayFormat.FormatString = "N2" & PercentageDecimal & " %"
        End If
        If maingridview.Columns(FLD_NAME.Hits_Percent) IsNot Nothing = True Then
            maingridview.Columns(FLD_NAME.Hits_Percent).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(FLD_NAME.Hits_Percent).DisplayFormat.FormatString = "N2" & PercentageDecimal & " %"
        End If
        If maingridview.Columns(FLD_NAME.Amt_Percent) IsNot Nothing = True Then
            maingridview.Columns(FLD_NAME.Amt_Percent).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(FLD_NAME.Amt_Percent).DisplayFormat.FormatString = "N2" & PercentageDecimal & " %"
        End If
        If maingridview.Columns(FLD_NAME.Qty_Percent) IsNot Nothing = True Then
            maingridview.Columns(FLD_NAME.Qty_Percent).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(FLD_NAME.Qty_Percent).DisplayFormat.FormatString = "N2" & PercentageDecimal & " %"
        End If
        If maingridview.Columns(FLD_NAME.Tot_Transact) IsNot Nothing = True Then
            maingridview.Columns(FLD_NAME.Tot_Transact).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(FLD_NAME.Tot_Transact).DisplayFormat.FormatString = "N2" & PercentageDecimal & " %"
        End If
        'Column ItemCount
        maingridview.Columns(FLD_NAME.Item_Count).Visible = False
        ' The footer must be on for the UOMSTD summary text below to appear.
        maingridview.OptionsView.ShowFooter = True
        If maingridview.Columns(FLD_NAME.UOMSTD) IsNot Nothing = True Then
            maingridview.Columns(FLD_NAME.UOMSTD).SummaryItem.FieldName = FLD_NAME.UOMSTD
            maingridview.Columns(FLD_NAME.UOMSTD).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Custom
            ' The total is computed once here from the first row's Tot_Transact and converted to
            ' an integer, so it is fixed text that does not follow later sorting, filtering or
            ' data changes; a first-row value of 1520.6 shows as "Total : 1,521".
            maingridview.Columns(FLD_NAME.UOMSTD).SummaryItem.DisplayFormat = "Total : " & Format(CInt(maingridview.GetRowCellValue(0, FLD_NAME.Tot_Transact)), "N0")
        End If
        'set format for cost inquantity fields
        funcClass.FormatGridviewCostInQty(maingridview, FORM_ID.rpt_HitRanking, WinUserInfo.UserID, gstrConnectionString)
    End Sub

    ''' <summary>
    ''' Builds locations in gv with their item rows in a child level. Both clauses are ByRef, so a
    ''' detail clause rebuilt below is passed back to the caller.
    ''' </summary>
    Public Sub RunReportHR002(ByRef m_strMasterwhereclause As String, ByRef m_strDetailwhereclause As String)
        gv.Columns.Clear()
        m_objDS = Nothing
        m_objDS = New DataSet
        m_gsmDACReports = New clsReports

        ' With no master filter, all summary rows are fetched and the detail query is narrowed to
        ' the keys of those rows, so only details for shown locations load; if the summary is
        ' empty, the caller's detail clause is used unchanged.
        If m_strMasterwhereclause.Trim = String.Empty Then
            m_gsmDACReports.GetHitRankingLctSummary(gstrDBName, gstrConnectionString, m_objDS, m_strMasterwhereclause, -1)
            If m_objDS.Tables(FORM_ID.lct).Rows.Count > 0 Then
                ' Joins the pk_idpk_idCommNoPCode field, " IN ", the filter string made from the
                ' master table's pk_idpk_id values, and a closing parenthesis appended here.
                m_strDetailwhereclause = FLD_NAME.pk_idpk_idCommNoPCode & " IN " & m_gsmDACReports.GetFilterStringByMasterTable(m_objDS.Tables(FORM_ID.lct), FLD_NAME.pk_idpk_id) & ")"
            End If
            m_gsmDACReports.GetHitRankingLctItemDetails(gstrDBName, gstrConnectionString, m_objDS, m_strDetailwhereclause)
        Else
            ' With a master filter, both queries run with the caller's clauses exactly as given,
            ' so keeping them consistent is left to the caller.
            m_gsmDACReports.GetHitRankingLctSummary(gstrDBName, gstrConnectionString, m_objDS, m_strMasterwhereclause, -1)
            m_gsmDACReports.GetHitRankingLctItemDetails(gstrDBName, gstrConnectionString, m_objDS, m_strDetailwhereclause)
        End If
        If m_objDS IsNot Nothing Then
            ' Both tables must exist before the relation is built; otherwise the method stops with
            ' gv's columns already cleared.
            If m_objDS.Tables(FORM_ID.lct) Is Nothing = True Then Exit Sub
            If m_objDS.Tables(FORM_ID.stock_hist_Dineless & "_HR") Is Nothing = True Then Exit Sub
            Dim parentCol As DataColumn, childCol As DataColumn
            parentCol = m_objDS.Tables(FORM_ID.lct).Columns(FLD_NAME.pk_idpk_id)
            childCol = m_objDS.Tables(FORM_ID.stock_hist_Dineless & "_HR").Columns(FLD_NAME.fk_idLCRef)
            ' Adding the relation creates constraints by default. Parent pk_idpk_id values must
            ' therefore be unique and every child fk_idLCRef must match a parent key, or Add
            ' throws.
            m_objDS.Relations.Add("LinkStrTotic", parentCol, childCol)
            gc.DataSource = m_objDS.Tables(FORM_ID.lct)
            gc.ForceInitialize() '::Add for 2nd underlying gridview
            ' A new detail view is made on every run and owned by gc. The previous one and its
            ' level are removed first.
            gc.LevelTree.Nodes.Clear()
            If Not detailGridview Is Nothing Then detailGridview.Dispose()
            detailGridview = Nothing : detailGridview = New DevExpress.XtraGrid.Views.Grid.GridView(gc) '::Add for 2nd underlying gridview Item Details
            detailGridview.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
            detailGridview.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
            detailGridview.OptionsView.ColumnAutoWidth = False
            detailGridview.OptionsBehavior.Editable = False
            detailGridview.BestFitColumns()
            ' The level name must equal the relation name so the grid shows this view for each
            ' location's child rows.
            gc.LevelTree.Nodes.Add("LinkStrTotic", detailGridview)
            ' Columns for both views are populated only after binding and level setup, and before
            ' formatting, which looks columns up by field name.
            detailGridview.PopulateColumns(m_objDS.Tables(FORM_ID.stock_hist_Dineless & "_HR"))
            gv.PopulateColumns(m_objDS.Tables(FORM_ID.lct))

            FormatReportgridViewHR002(gv, detailGridview)
        End If
    End Sub
    ''' <summary>
    ''' FormatGridview's per-user settings apply only to the main view; the detail view gets just
    ''' the fixed formats set here.
    ''' </summary>
    Public Sub FormatReportgridViewHR002(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView, ByRef detailgridview As DevExpress.XtraGrid.Views.Grid.GridView)
        'Column ItemCount
        detailgridview.Columns(FLD_NAME.Item_Count).Visible = False

        funcClass.FormatGridview(maingridview, FORM_ID.rpt_HitRankingThreshold, WinUserInfo.UserID, gstrConnectionString)
        If detailgridview.Columns(FLD_NAME.LIFOUQty) IsNot Nothing = True Then
            detailgridview.Columns(FLD_NAME.LIFOUQty).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            detailgridview.Columns(FLD_NAME.LIFOUQty).DisplayFormat.FormatString = "N0"
        End If

        If detailgridview.Columns(FLD_NAME.LIFOUAmt) IsNot Nothing = True Then
            detailgridview.Columns(FLD_NAME.LIFOUAmt).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        End If

        If detailgridview.Columns(FLD_NAME.Transact_Percent) IsNot Nothing = True Then
            detailgridview.Columns(FLD_NAME.Transact_Percent).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            ' Same literal-percent pattern as in HR001, but here the suffix comes from
            ' NumericFormat.
            detailgridview.Columns(FLD_NAME.Transact_Percent).DisplayFormat.FormatString = "N2" & NumericFormat & " %"
        End If

        If maingridview.Columns(FLD_NAME.LIFOUQty) IsNot Nothing = True Then
            maingridview.Columns(FLD_NAME.LIFOUQty).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(FLD_NAME.LIFOUQty).DisplayFormat.FormatString = "N0"
        End If
        If maingridview.Columns(FLD_NAME.Tot_Transact) IsNot Nothing = True Then
            maingridview.Columns(FLD_NAME.Tot_Transact).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            ' Here Tot_Transact is shown with two decimals and no percent sign, unlike in the
            ' HR001 layout.
            maingridview.Columns(FLD_NAME.Tot_Transact).DisplayFormat.FormatString = "N2"
        End If
        maingridview.OptionsView.ShowFooter = True
        If maingridview.Columns(FLD_NAME.LCName) IsNot Nothing = True Then
            maingridview.Columns(FLD_NAME.LCName).SummaryItem.FieldName = FLD_NAME.LCName
            ' Counts the main view's rows, so 12 locations shown gives "Total Count : 12 item(s)".
            maingridview.Columns(FLD_NAME.LCName).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
            maingridview.Columns(FLD_NAME.LCName).SummaryItem.DisplayFormat = "Total Count : {0} item(s)"
        End If
        funcClass.FormatGridviewCostInQty(maingridview, FORM_ID.rpt_HitRankingThreshold, WinUserInfo.UserID, gstrConnectionString) 'set format for cost inquantity fields
    End Sub
#End Region

#Region "Hits step1 of report format = Item To LCT"
    ''' <summary>
    ''' Loads the item-to-location report as one flat table with no detail level.
    ''' </summary>
    Public Sub RunReportHR003(ByRef m_strMasterwhereclause As String)
        gv.Columns.Clear()
        m_objDS = Nothing
        m_objDS = New DataSet
        m_gsmDACReports = New clsReports
        ' Both branches make the same call, so an empty filter and a given filter are handled
        ' alike.
        If m_strMasterwhereclause.Trim = String.Empty Then
            m_gsmDACReports.GetHitRankingItemtoLct(gstrDBName, gstrConnectionString, m_objDS, m_strMasterwhereclause, -1)
        Else
            '1st column in filter string/whereclause must specify table name, E.g. qryGRestat_Temp1.LocationCode
            m_gsmDACReports.GetHitRankingItemtoLct(gstrDBName, gstrConnectionString, m_objDS, m_strMasterwhereclause, -1)
        End If
        If m_objDS IsNot Nothing Then
            ' A query that returned no table leaves gv with cleared columns and gc with its
            ' previous data source.
            If m_objDS.Tables.Count = 0 Then Exit Sub

            Dim SItemLocDv As DataView
            Dim dsViewManager As DataViewManager
            ' Binds through a DataView made by a DataViewManager over the whole dataset; only
            ' Tables(0) is shown, whatever else the dataset holds.
            dsViewManager = New DataViewManager(m_objDS)

            SItemLocDv = dsViewManager.CreateDataView(m_objDS.Tables(0))

            gc.DataSource = SItemLocDv
            ' Columns come from the first table and must exist before FormatReportgridViewHR003
            ' styles them.
            gv.PopulateColumns(m_objDS.Tables(0))
            FormatReportgridViewHR003(gv)
        End If
    End Sub

    ''' <summary>
    ''' Formats the item-to-location view after FormatGridview has applied the per-user settings for
    ''' this report.
    ''' </summary>
    Public Sub FormatReportgridViewHR003(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)
        funcClass.FormatGridview(maingridview, FORM_ID.rpt_HitRankingItemtoLct, WinUserInfo.UserID, gstrConnectionString)

        If maingridview.Columns(FLD_NAME.LIFOUQty) IsNot Nothing = True Then
            maingridview.Columns(FLD_NAME.LIFOUQty).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(FLD_NAME.LIFOUQty).DisplayFormat.FormatString = "N0"
        End If

        If maingridview.Columns(FLD_NAME.MTi_Percent) IsNot Nothing = True Then
            maingridview.Columns(FLD_NAME.MTi_Percent).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(FLD_NAME.MTi_Percent).DisplayFormat.FormatString = "N2" & PercentageFormat & " %"
        End If

        If maingridview.Columns(FLD_NAME.Tot_Trans) IsNot Nothing = True Then
            maingridview.Columns(FLD_NAME.Tot_Trans).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            ' Tot_Trans uses the NumericFormat suffix while MTi_Percent above uses
            ' PercentageFormat; both end in a literal " %" and show the value as stored.
            maingridview.Columns(FLD_NAME.Tot_Trans).DisplayFormat.FormatString = "N2" & NumericFormat & " %"
        End If

        funcClass.FormatGridviewCostInQty(maingridview, FORM_ID.rpt_HitRankingItemtoLct, WinUserInfo.UserID, gstrConnectionString) 'set format for cost inquantity fields
    End Sub
#End Region

#Region "Hits step2 of report format = LCTT To Item"
    ''' <summary>
    ''' Follows the same fetch, bind and populate steps as RunReportHR003 against the
    ''' location-to-item query, then hands gv to FormatReportgridViewHR004.
    ''' </summary>
    Public Sub RunReportHR004(ByRef m_strMasterwhereclause As String)
        gv.Columns.Clear()
        m_objDS = Nothing
        m_objDS = New DataSet
        m_gsmDACReports = New clsReports
        If m_strMasterwhereclause.Trim = String.Empty Then
            m_gsmDACReports.GetHitRankingLcttoItem(gstrDBName, gstrConnectionString, m_objDS, m_strMasterwhereclause, -1)
        Else
            '1st column in filter string/whereclause must specify table name, E.g. qryGRestat_Temp1.LocationCode
            m_gsmDACReports.GetHitRankingLcttoItem(gstrDBName, gstrConnectionString, m_objDS, m_strMasterwhereclause, -1)
        End If
        If m_objDS IsNot Nothing Then
            ' Stops when the query produced no table, leaving gv's columns cleared.
            If m_objDS.Tables.Count = 0 Then Exit Sub
            Dim LcttoItemDv As DataView
            Dim dsViewManager As DataViewManager
            dsViewManager = New DataViewManager(m_objDS)
            LcttoItemDv = dsViewManager.CreateDataView(m_objDS.Tables(0))
            gc.DataSource = LcttoItemDv

            gv.PopulateColumns(m_objDS.Tables(0))
            FormatReportgridViewHR004(gv)
        End If
    End Sub
#End Region

End Class

' Runs three purchase reports (item summary, item details and purchase-order summary) and formats
' the grid that shows them. Each RunReport method builds a fresh DataSet in m_dsGen through a new
' clsReports object. It binds a DataView over the first table to gc, rebuilds the columns of gv
' from that table, and then calls its matching FormatReportgridView method. The formatters apply
' the stored style for a ReportID, hide code columns, set numeric display formats with modCore.Cur
' text and add NETVALUE sums, then finish with the caption call. Each run calls PopulateColumns
' before its formatter, because the formatters look columns up by field name.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraRichEdit

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl
    ''' <summary>
    ''' Report data source; a new instance is made on every run, so no state from one report carries
    ''' over to the next.
    ''' </summary>
    Dim m_PurchaseByItem As clsReports
    ''' <summary>
    ''' Holds the latest result set; it stays referenced because the grid is bound to a view over
    ''' its first table.
    ''' </summary>
    Dim m_dsGen As DataSet

#Region "Report by Supplier"
    ''' <summary>
    ''' Formatting keyed to ReportID.PurchaseByItemSumm. Every column lookup below is guarded
    ''' because the indexer yields Nothing for a field the query did not return, and setting
    ''' properties on Nothing would throw.
    ''' </summary>
    Public Sub FormatReportgridViewRS028(ByRef maingridview As GridView)
        'Style the gridview
        modCore.StyleGridView(maingridview, ReportID.PurchaseByItemSumm, modCore.objUserInfo.UserID, modCore.strConnectionString)
        'Hide Stock Codes
        If Not maingridview.Columns("STKCODE") Is Nothing Then
            maingridview.Columns("STKCODE").Visible = False
        End If
        If Not maingridview.Columns("StockCode") Is Nothing Then
            maingridview.Columns("StockCode").Visible = False
        End If
        If Not maingridview.Columns("ITEMCODE") Is Nothing Then
            maingridview.Columns("ITEMCODE").Visible = False
        End If
        If Not maingridview.Columns("UOMCODE") Is Nothing Then
            maingridview.Columns("UOMCODE").Visible = False
        End If
        If Not maingridview.Columns("AVGCOST") Is Nothing Then
            maingridview.Columns("AVGCOST").Visible = False
        End If

        ' Cleared before adding so that calling the formatter again on the same view does not
        ' stack a second group total.
        maingridview.GroupSummary.Clear()
        ' With no column given, the sum appears in each group row when the user groups. A group
        ' whose NETVALUE values are 40 and 60.25 shows "Total Purchase = ", then the Cur text,
        ' then 100.25 with two decimals and culture separators.
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "NETVALUE", Nothing, "Total Purchase = " + modCore.Cur + "{0:n}")

        If Not maingridview.Columns("QTY") Is Nothing Then
            maingridview.Columns("QTY").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("QTY").DisplayFormat.FormatString = "{0:n0} " + modCore.Cur + ""
        End If

        If Not maingridview.Columns("NETVALUE") Is Nothing Then
            maingridview.Columns("NETVALUE").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("NETVALUE").DisplayFormat.FormatString = "{0:n}" + modCore.Cur + ""

        End If
        If Not maingridview.Columns("UnitCost") Is Nothing Then
            maingridview.Columns("UnitCost").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("UnitCost").DisplayFormat.FormatString = modCore.strNumberFormat
        End If
        If Not maingridview.Columns("qtyonhand") Is Nothing Then
            maingridview.Columns("qtyonhand").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            ' The n specifier gives two decimals, so 12 on hand reads "12.00 " followed by
            ' strQtyDecimals as literal text.
            maingridview.Columns("qtyonhand").DisplayFormat.FormatString = "{0:n} " + modCore.strQtyDecimals + ""

        End If
        ' The footer must be on for the column summary set below to be visible.
        maingridview.OptionsView.ShowFooter = True

        If Not maingridview.Columns("NETVALUE") Is Nothing Then
            maingridview.Columns("NETVALUE").SummaryItem.FieldName = "NETVALUE"
            maingridview.Columns("NETVALUE").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum

            ' Footer total over the rows in the view; NETVALUE values of 1500 and 250.5 display as
            ' "Total Net Value = " plus Cur plus " 1,750.50".
            maingridview.Columns("NETVALUE").SummaryItem.DisplayFormat = "Total Net Value = " + modCore.Cur + " {0:n}"

        End If


        gv.OptionsBehavior.Editable = False
        'Allow/Disallow user access on this report based on its Permissions for this report
        modCore.StyleGridColumnCaption(maingridview, ReportID.PurchaseByItemSumm, modCore.objUserInfo.UserID, modCore.strConnectionString)

    End Sub
    ''' <summary>
    ''' Item summary run. m_strMasterwhereclause is passed to clsReports unchanged; it must not be
    ''' Nothing, since Trim is called on it and would throw.
    ''' </summary>
    Public Sub RunReportRS029(ByRef m_strMasterwhereclause As String)

        ' Dropping the old columns lets PopulateColumns build a set that matches the new table,
        ' instead of adding to the previous report's columns.
        gv.Columns.Clear()
        m_dsGen = Nothing
        ' A fresh DataSet each time keeps Tables(0) pointing at this report's result rather than
        ' at a table left from an earlier run.
        m_dsGen = New DataSet
        m_PurchaseByItem = New clsReports
        If m_strMasterwhereclause.Trim = String.Empty Then

            m_PurchaseByItem.GetPurchaseByItemSumm(modCore.strDateSettings, modCore.strConnectionString, m_dsGen, m_strMasterwhereclause, -1)
        Else

            m_PurchaseByItem.GetPurchaseByItemSumm(modCore.strDateSettings, modCore.strConnectionString, m_dsGen, m_strMasterwhereclause, -1)
        End If

        If Not IsNothing(m_dsGen) Then
            ' With no table there is nothing to show, so the method returns before binding or
            ' formatting and leaves lblRemark as it was.
            If m_dsGen.Tables.Count = 0 Then
                Exit Sub

            End If

            Dim dataView As DataView
            ' The view is created through a manager over the whole DataSet, but only Tables(0) is
            ' shown; any further tables are ignored.
            Dim dataViewManager As New DataViewManager(m_dsGen)
            dataView = dataViewManager.CreateDataView(m_dsGen.Tables(0))
            gc.DataSource = dataView
            ' Creates one grid column per DataColumn, named by field, which the formatter's
            ' lookups by name depend on.
            gv.PopulateColumns(m_dsGen.Tables(0))

            FormatReportgridViewRS029(gv)
            ' The label is shown, but its text is emptied so that no remark from a previous report
            ' remains.
            lblRemark.Visible = True
            lblRemark.Text = ""
        End If

    End Sub
    Public Sub FormatReportgridViewRS029(ByRef maingridview As GridView)
        'Style the gridview
        modCore.StyleGridView(maingridview, ReportID.PurchaseByItemSumm, modCore.objUserInfo.UserID, modCore.strConnectionString)

        If Not maingridview.Columns("QTY") Is Nothing Then
            maingridview.Columns("QTY").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("QTY").DisplayFormat.FormatString = "{0:n0} " + modCore.Cur + ""
        End If

        maingridview.OptionsView.ShowFooter = True

        If Not maingridview.Columns("NETVALUE") Is Nothing Then
            maingridview.Columns("NETVALUE").SummaryItem.FieldName = "NETVALUE"
            maingridview.Columns("NETVALUE").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum

            ' The footer reads "Total = " plus Cur plus the sum; for example, values of 99.9 and
            ' 0.1 give 100.00.
            maingridview.Columns("NETVALUE").SummaryItem.DisplayFormat = "Total = " + modCore.Cur + " {0:n}"

        End If

        If Not maingridview.Columns("CLOSINGQTY") Is Nothing Then
            maingridview.Columns("CLOSINGQTY").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("CLOSINGQTY").DisplayFormat.FormatString = "{0:n} " + modCore.strQtyDecimals + ""

        End If
        'Allow/Disallow user access on this report based on its Permissions for this report
        modCore.StyleGridColumnCaption(maingridview, ReportID.PurchaseByItemSumm, modCore.objUserInfo.UserID, modCore.strConnectionString)

    End Sub
    ''' <summary>
    ''' Detail run with the same clear, fetch, bind and populate sequence as RunReportRS029. It
    ''' fetches with GetPurchaseByItemDetails and formats with the details formatter, whose stored
    ''' style is keyed by ReportID.PurchaseByItemDetails.
    ''' </summary>
    Public Sub RunReportRS029Details(ByRef m_strMasterwhereclause As String)

        gv.Columns.Clear()
        m_dsGen = Nothing
        m_dsGen = New DataSet
        m_PurchaseByItem = New clsReports
        If m_strMasterwhereclause.Trim = String.Empty Then

            m_PurchaseByItem.GetPurchaseByItemDetails(modCore.strDateSettings, modCore.strConnectionString, m_dsGen, m_strMasterwhereclause, -1)
        Else

            m_PurchaseByItem.GetPurchaseByItemDetails(modCore.strDateSettings, modCore.strConnectionString, m_dsGen, m_strMasterwhereclause, -1)
        End If

        If Not IsNothing(m_dsGen) Then
            If m_dsGen.Tables.Count = 0 Then
                Exit Sub
            End If

            Dim dataView As DataView
            Dim dataViewManager As New DataViewManager(m_dsGen)
            dataView = dataViewManager.CreateDataView(m_dsGen.Tables(0))
            gc.DataSource = dataView
            gv.PopulateColumns(m_dsGen.Tables(0))

            FormatReportgridViewRS029Details(gv)
            lblRemark.Visible = True
            lblRemark.Text = ""

        End If

    End Sub
    Public Sub FormatReportgridViewRS029Details(ByRef maingridview As GridView)
        ' Clearing first means that rerunning the formatter on the same view does not pile up the
        ' NETVALUE group total added below.
        maingridview.GroupSummary.Clear()

        'Style the gridview
        modCore.StyleGridView(maingridview, ReportID.PurchaseByItemDetails, modCore.objUserInfo.UserID, modCore.strConnectionString)

        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "NETVALUE", Nothing, "Total Purchase = " + modCore.Cur + "{0:n}")

        ' Hiding these fields removes only their grid columns; the fields stay in the bound view.
        If Not maingridview.Columns("INVCODE") Is Nothing Then
            maingridview.Columns("INVCODE").Visible = False
        End If

        If Not maingridview.Columns("SUPPNAME") Is Nothing Then
            maingridview.Columns("SUPPNAME").Visible = False
        End If
        If Not maingridview.Columns("STKCATNAME") Is Nothing Then
            maingridview.Columns("STKCATNAME").Visible = False
        End If
        If Not maingridview.Columns("UOMNAME") Is Nothing Then
            maingridview.Columns("UOMNAME").Visible = False
        End If
        If Not maingridview.Columns("STKCODE") Is Nothing Then
            maingridview.Columns("STKCODE").Visible = False
        End If
        If Not maingridview.Columns("UOMCODE") Is Nothing Then
            maingridview.Columns("UOMCODE").Visible = False
        End If


        If Not maingridview.Columns("QTY") Is Nothing Then
            maingridview.Columns("QTY").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            ' The n0 specifier rounds to whole numbers, so 7.6 displays as "8 " followed by
            ' strQtyDecimals as literal text.
            maingridview.Columns("QTY").DisplayFormat.FormatString = "{0:n0} " + modCore.strQtyDecimals + ""
        End If

        If Not maingridview.Columns("NETVALUE") Is Nothing Then
            maingridview.Columns("NETVALUE").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("NETVALUE").DisplayFormat.FormatString = "{0:n}" + modCore.Cur + ""

        End If
        If Not maingridview.Columns("UNITCOST") Is Nothing Then
            maingridview.Columns("UNITCOST").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("UNITCOST").DisplayFormat.FormatString = "{0:n}" + modCore.Cur + ""
        End If
        If Not maingridview.Columns("AVGCOST") Is Nothing Then
            ' With FormatType.Custom the value is formatted with strNumberFormat as given, unlike
            ' the Numeric columns above.
            maingridview.Columns("AVGCOST").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            maingridview.Columns("AVGCOST").DisplayFormat.FormatString = modCore.strNumberFormat
        End If

        maingridview.OptionsView.ShowFooter = True

        If Not maingridview.Columns("NETVALUE") Is Nothing Then
            maingridview.Columns("NETVALUE").SummaryItem.FieldName = "NETVALUE"
            maingridview.Columns("NETVALUE").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum

            maingridview.Columns("NETVALUE").SummaryItem.DisplayFormat = "Total Net Value = " + modCore.Cur + " {0:n}"

        End If

        'Allow/Disallow user access on this report based on its Permissions for this report
        modCore.StyleGridColumnCaption(maingridview, ReportID.PurchaseByItemDetails, modCore.objUserInfo.UserID, modCore.strConnectionString)


    End Sub
    ''' <summary>
    ''' Purchase-order summary run: the same clear, fetch, bind and populate steps, with data from
    ''' GetPOSumm and formatting by FormatReportgridViewRS030.
    ''' </summary>
    Public Sub RunReportRS030(ByRef m_strMasterwhereclause As String)

        gv.Columns.Clear()
        m_dsGen = Nothing
        m_dsGen = New DataSet
        m_PurchaseByItem = New clsReports
        If m_strMasterwhereclause.Trim = String.Empty Then

            m_PurchaseByItem.GetPOSumm(modCore.strDateSettings, modCore.strConnectionString, m_dsGen, m_strMasterwhereclause, -1)
        Else

            m_PurchaseByItem.GetPOSumm(modCore.strDateSettings, modCore.strConnectionString, m_dsGen, m_strMasterwhereclause, -1)
        End If

        If Not IsNothing(m_dsGen) Then
            If m_dsGen.Tables.Count = 0 Then
                Exit Sub

            End If

            Dim dataView As DataView
            Dim dataViewManager As New DataViewManager(m_dsGen)
            dataView = dataViewManager.CreateDataView(m_dsGen.Tables(0))
            gc.DataSource = dataView
            gv.PopulateColumns(m_dsGen.Tables(0))

            ' Formatting runs only after PopulateColumns, so the named columns exist when the
            ' formatter looks them up.
            FormatReportgridViewRS030(gv)
            lblRemark.Visible = True
            lblRemark.Text = ""
        End If

    End Sub


#End Region


End Class

' Builds and shows report grids inside this user control for the RS030, RS031 and RS032 reports.
' Each Run method clears the grid columns and replaces the shared objDataSet with a new one. It
' fills that set through a clsReports query using the where clause and -1, then binds the first
' table to gc through a DataViewManager view. It then creates the grid columns from that table and
' calls the matching Format method. Each Format method loads the stored layout with FormatGrid,
' hides category columns, adds group and footer sums and number formats, and finishes with
' ApplyUserGridColSettings.
Imports DevExpress.Utils
Imports DevExpress.Data

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Holds the result of the most recent Run call; each run swaps in a new DataSet before
    ''' querying, so the bound view always sits over that run's tables.
    ''' </summary>
    Private objDataSet As DataSet

    ''' <summary>
    ''' Sets up the RS030 grid in a fixed order: FormatGrid first, then the column changes below,
    ''' then ApplyUserGridColSettings last, after every format set here.
    ''' </summary>
    Public Sub FormatReportgridViewRS030(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)
        Call FormatGrid(maingridview, RS030, g_objLoginUser.UserID, g_strUserType)
        ' Every column is looked up by field name and checked for Nothing, because the string
        ' indexer returns Nothing when the bound table lacks that field; without the check a
        ' missing column would throw.
        If Not maingridview.Columns(CONS_GRIDCOLNAME_RS030_GOODSCATEGORY) Is Nothing Then
            maingridview.Columns(CONS_GRIDCOLNAME_RS030_GOODSCATEGORY).Visible = False
        End If
        If Not maingridview.Columns(CONS_GRIDCOLNAME_RS030_GOODSCATEGORY1) Is Nothing Then
            maingridview.Columns(CONS_GRIDCOLNAME_RS030_GOODSCATEGORY1).Visible = False
        End If

        ' Clearing first stops repeated calls from stacking duplicate group summaries; passing
        ' Nothing as the column makes the sum appear in the group row text rather than under a
        ' column.
        maingridview.GroupSummary.Clear()
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, CONS_GRIDCOLNAME_RS030_GOODSCATEGORY1, Nothing, CONS_TOTALS & strLocalCurrencySymbol & CONS_CLOSEBRACKETS)

        If Not maingridview.Columns(CONS_GRIDCOLNAME_RS030_RECEIVINGPRICE) Is Nothing Then
            ' FormatType must be Numeric for the FormatString to be applied to the cell values as
            ' a number format.
            maingridview.Columns(CONS_GRIDCOLNAME_RS030_RECEIVINGPRICE).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(CONS_GRIDCOLNAME_RS030_RECEIVINGPRICE).DisplayFormat.FormatString = strUnitPriceFormat
        End If

        If Not maingridview.Columns(CONS_GRIDCOLNAME_RS030_TOTALITEMPRICE) Is Nothing Then
            maingridview.Columns(CONS_GRIDCOLNAME_RS030_TOTALITEMPRICE).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(CONS_GRIDCOLNAME_RS030_TOTALITEMPRICE).DisplayFormat.FormatString = CONS_NUMERIC_FORMAT2DP & strLocalCurrency & CONS_NUMERIC_FORMAT2DP_BRACKETS
        End If

        If Not maingridview.Columns(CONS_GRIDCOLNAME_RS030_SUBTOTAL) Is Nothing Then
            maingridview.Columns(CONS_GRIDCOLNAME_RS030_SUBTOTAL).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(CONS_GRIDCOLNAME_RS030_SUBTOTAL).DisplayFormat.FormatString = CONS_NUMERIC_FORMAT2DP & strLocalCurrency & CONS_NUMERIC_FORMAT2DP_BRACKETS
        End If

        ' The footer row is where the column SummaryItem totals set below are drawn; without it
        ' the sums would not be shown.
        maingridview.OptionsView.ShowFooter = True

        If Not maingridview.Columns(CONS_GRIDCOLNAME_RS030_RECEIVEQTY) Is Nothing Then
            maingridview.Columns(CONS_GRIDCOLNAME_RS030_RECEIVEQTY).SummaryItem.FieldName = CONS_GRIDCOLNAME_RS030_RECEIVEQTY
            maingridview.Columns(CONS_GRIDCOLNAME_RS030_RECEIVEQTY).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns(CONS_GRIDCOLNAME_RS030_RECEIVEQTY).SummaryItem.DisplayFormat = CONS_TOTALS & strLocalCurrency & CONS_CLOSEBRACKETS
        End If

        If Not maingridview.Columns(CONS_GRIDCOLNAME_RS030_SUBTOTAL) Is Nothing Then
            maingridview.Columns(CONS_GRIDCOLNAME_RS030_SUBTOTAL).SummaryItem.FieldName = CONS_GRIDCOLNAME_RS030_SUBTOTAL
            maingridview.Columns(CONS_GRIDCOLNAME_RS030_SUBTOTAL).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns(CONS_GRIDCOLNAME_RS030_SUBTOTAL).SummaryItem.DisplayFormat = CONS_TOTALS & strLocalCurrency & CONS_CLOSEBRACKETS
        End If

        Call ApplyUserGridColSettings(maingridview, CONS_RS030_REFNO, g_objLoginUser.UserID, g_strUserType)
    End Sub
    ''' <summary>
    ''' Runs the RS031 report: queries GetGRSumm with the connection, user type, where clause and
    ''' -1, binds the first returned table and formats it. The where clause must not be Nothing,
    ''' since Trim is called on it.
    ''' </summary>
    Public Sub RunReportRS031(ByRef m_strMasterwhereclause As String)
        ' Old columns are removed so that PopulateColumns builds the column set from the new table
        ' and not from the previous report.
        gv.Columns.Clear()
        objDataSet = Nothing
        objDataSet = New DataSet


        objReports = New clsReports

        If m_strMasterwhereclause.Trim = String.Empty Then
            objReports.GetGRSumm(g_strConnection, _
                                 g_strUserType, _
                                 objDataSet, _
                                 m_strMasterwhereclause, _
                                 -1)
        Else
            objReports.GetGRSumm(g_strConnection, _
                                 g_strUserType, _
                                 objDataSet, _
                                 m_strMasterwhereclause, _
                                  -1)
        End If


        ' If the query fills no table, the method returns with the columns already cleared and
        ' lblRemark left as it was.
        If Not objDataSet Is Nothing Then
            If objDataSet.Tables.Count = 0 Then
                Exit Sub
            End If

            Dim dataviewmain As DataView
            Dim dvmaingrid As New DataViewManager(objDataSet)
            ' Only Tables(0) is bound to the grid; any other table in the set is not shown.
            dataviewmain = dvmaingrid.CreateDataView(objDataSet.Tables(0))
            gc.DataSource = dataviewmain
            ' Columns must exist before FormatReportgridViewRS031 runs, because that method finds
            ' each column by field name and skips any it cannot find.
            gv.PopulateColumns(objDataSet.Tables(0))
            Call FormatReportgridViewRS031(gv)
            lblRemark.Visible = True
            lblRemark.Text = CONS_RECEIVINGORDER_NOTE
        Else
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Sets up the RS031 grid: hides the two category columns, adds group sums on two category
    ''' fields, formats quantity and subtotal, and adds footer sums.
    ''' </summary>
    Public Sub FormatReportgridViewRS031(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)
        Call FormatGrid(maingridview, RS031, g_objLoginUser.UserID, g_strUserType)
        If Not maingridview.Columns(CONS_GRIDCOLNAME_RS031_GOODSCATEGORY) Is Nothing Then
            maingridview.Columns(CONS_GRIDCOLNAME_RS031_GOODSCATEGORY).Visible = False
        End If

        If Not maingridview.Columns(CONS_GRIDCOLNAME_RS031_GOODSCATEGORY1) Is Nothing Then
            maingridview.Columns(CONS_GRIDCOLNAME_RS031_GOODSCATEGORY1).Visible = False
        End If

        maingridview.GroupSummary.Clear()
        ' Two group summary items are added, one on each category field, both with the same totals
        ' text.
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, CONS_GRIDCOLNAME_RS031_GOODSCATEGORY1, Nothing, CONS_TOTALS & strLocalCurrencySymbol & CONS_CLOSEBRACKETS)
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, CONS_GRIDCOLNAME_RS031_GOODSCATEGORY0, Nothing, CONS_TOTALS & strLocalCurrencySymbol & CONS_CLOSEBRACKETS)

        If Not maingridview.Columns(CONS_GRIDCOLNAME_RS031_PURCHASEQTY) Is Nothing Then
            maingridview.Columns(CONS_GRIDCOLNAME_RS031_PURCHASEQTY).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            ' Purchase quantity and subtotal both use strUnitPriceFormat, not the currency format
            ' used for RS030 totals.
            maingridview.Columns(CONS_GRIDCOLNAME_RS031_PURCHASEQTY).DisplayFormat.FormatString = strUnitPriceFormat
        End If

        If Not maingridview.Columns(CONS_GRIDCOLNAME_RS031_SUBTOTAL) Is Nothing Then
            maingridview.Columns(CONS_GRIDCOLNAME_RS031_SUBTOTAL).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(CONS_GRIDCOLNAME_RS031_SUBTOTAL).DisplayFormat.FormatString = strUnitPriceFormat
        End If
        maingridview.OptionsView.ShowFooter = True

        If Not maingridview.Columns(CONS_GRIDCOLNAME_RS031_RECEIVEQTY) Is Nothing Then
            maingridview.Columns(CONS_GRIDCOLNAME_RS031_RECEIVEQTY).SummaryItem.FieldName = CONS_GRIDCOLNAME_RS031_RECEIVEQTY
            maingridview.Columns(CONS_GRIDCOLNAME_RS031_RECEIVEQTY).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            ' These footer sums show CONS_TOTALS alone, with no currency text added to it as in
            ' RS030.
            maingridview.Columns(CONS_GRIDCOLNAME_RS031_RECEIVEQTY).SummaryItem.DisplayFormat = CONS_TOTALS
        End If

        If Not maingridview.Columns(CONS_GRIDCOLNAME_RS031_SUBTOTAL) Is Nothing Then
            maingridview.Columns(CONS_GRIDCOLNAME_RS031_SUBTOTAL).SummaryItem.FieldName = CONS_GRIDCOLNAME_RS031_SUBTOTAL
            maingridview.Columns(CONS_GRIDCOLNAME_RS031_SUBTOTAL).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns(CONS_GRIDCOLNAME_RS031_SUBTOTAL).SummaryItem.DisplayFormat = CONS_TOTALS
        End If

        Call ApplyUserGridColSettings(maingridview, CONS_RS031_DONO, g_objLoginUser.UserID, g_strUserType)
    End Sub
    ''' <summary>
    ''' Runs the RS032 report the same way as RS031, but through GetSuppPaymentSumm, with
    ''' paymentstring passed on as an extra argument and the grid made read-only afterwards.
    ''' </summary>
    Public Sub RunReportRS032(ByRef m_strMasterwhereclause As String, ByRef paymentstring As String)
        gv.Columns.Clear()
        objDataSet = Nothing
        objDataSet = New DataSet


        objReports = New clsReports

        If m_strMasterwhereclause.Trim = String.Empty Then
            objReports.GetSuppPaymentSumm(g_strConnection, _
                                 g_strUserType, _
                                 objDataSet, _
                                 m_strMasterwhereclause, _
                                 -1, _
                                 paymentstring)
        Else
            objReports.GetSuppPaymentSumm(g_strConnection, _
                                 g_strUserType, _
                                 objDataSet, _
                                 m_strMasterwhereclause, _
                                  -1, _
                                 paymentstring)
        End If


        If Not objDataSet Is Nothing Then
            If objDataSet.Tables.Count = 0 Then
                Exit Sub
            End If

            Dim dataviewmain As DataView
            Dim dvmaingrid As New DataViewManager(objDataSet)
            dataviewmain = dvmaingrid.CreateDataView(objDataSet.Tables(0))
            gc.DataSource = dataviewmain
            gv.PopulateColumns(objDataSet.Tables(0))
            Call FormatReportgridViewRS032(gv)
            ' Editing is turned off after formatting, so the bound payment rows cannot be changed
            ' from the grid.
            gv.OptionsBehavior.Editable = False
            lblRemark.Visible = True
            ' The note is only shown once a table has been bound; on the early exits above the
            ' label is left unchanged.
            lblRemark.Text = CONS_RS032_NOTE
        Else
            Exit Sub
        End If

    End Sub
End Class

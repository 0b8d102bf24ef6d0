' Fills and formats a DevExpress report grid for a sales-by-customer summary, its
' transaction-detail drill-down, and a sales-by-salesperson summary. Each Run method builds a new
' DataSet and has a new clsReports fill it, passing the filter clause and -1 through. It then
' binds the first table through a DataViewManager view, generates grid columns from that table's
' schema, hands the view to the matching Format method and sets the remark label. The shown Format
' methods start with FormatGridView and later call FormatReportCommonFields, each with a fixed key
' plus the current user and location. In between, they set display formats and footer sums on
' whichever named columns the query returned.
Imports System.Data.SqlClient
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils


Imports DevExpress.Data
Imports DevExpress.XtraScheduler


Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Replaced by a new clsReports on every Run call, so it only ever holds the object from the
    ''' latest report run.
    ''' </summary>
    Dim m_objrpt As clsReports

#Region " Grocer Report Formatting "

    Public Sub FormatReportgridViewRS007(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)
        ' Runs before the per-column settings below, so a format those lines set on the same
        ' column overrides one FormatGridView set.
        FormatGridView(maingridview, "BFEA50A1-DF84-4F4D-9682-7CD481D52A4B", objUserInfo.UserID, sEpos_LocationCode)

        ' Columns come from whatever table the query returned, so each named column is checked
        ' first; an absent one is skipped instead of raising a null reference.
        If Not maingridview.Columns("ColumnTotal") Is Nothing Then
            ' This summary variant uses a Custom format with sEpos_Rpt_AmtFormat, while the detail
            ' variant uses Numeric with sPOSRpts_AmtFormat.
            maingridview.Columns("ColumnTotal").DisplayFormat.FormatType = FormatType.Custom
            maingridview.Columns("ColumnTotal").DisplayFormat.FormatString = sEpos_Rpt_AmtFormat
        End If
        If Not maingridview.Columns("ColumnSales") Is Nothing Then
            maingridview.Columns("ColumnSales").DisplayFormat.FormatType = FormatType.Numeric
            ' "#,###" rounds to a whole number and groups thousands, and the quoted part is a
            ' literal suffix: with a suffix of "pcs", 1234.6 shows as "1,235 pcs". A zero value
            ' shows with no digits, leaving only " pcs".
            maingridview.Columns("ColumnSales").DisplayFormat.FormatString = "#,### '" & sEpos_Rpt_QtyFormat & "'"
        End If
        If Not maingridview.Columns("ColumnCOGS") Is Nothing Then
            maingridview.Columns("ColumnCOGS").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("ColumnCOGS").DisplayFormat.FormatString = "#,### '" & sEpos_Rpt_QtyFormat & "'"
        End If
        ' Column footer summaries are only visible while the footer row is shown.
        maingridview.OptionsView.ShowFooter = True
        If Not maingridview.Columns("ColumnGP") Is Nothing Then
            maingridview.Columns("ColumnGP").SummaryItem.FieldName = "ColumnGP"
            maingridview.Columns("ColumnGP").SummaryItem.SummaryType = SummaryItemType.Sum
            maingridview.Columns("ColumnGP").SummaryItem.DisplayFormat = "#,### '" & sEpos_Rpt_QtyFormat & "'"
        End If
        FormatReportCommonFields(maingridview, "8C27F6A7-AD68-49EB-9A09-66EFB5826336", objUserInfo.UserID, sEpos_LocationCode)
        ' In this layout the remark label is hidden and the grid is made read-only.
        lblRemark.Visible = False
        maingridview.OptionsBehavior.Editable = False

    End Sub

    ''' <summary>
    ''' Both clauses are forwarded unchanged to GetSalesByCustomerDetails, along with an empty
    ''' string and -1.
    ''' </summary>
    Public Sub RunReportRS007Details(ByRef m_strMasterwhereclause As String, ByRef m_strMasterwhereclause1 As String)
        Dim dv As DataView
        gv.Columns.Clear()
        ds = Nothing
        ds = New DataSet
        m_objrpt = New clsReports
        If m_strMasterwhereclause.Trim = String.Empty Then
            m_objrpt.GetSalesByCustomerDetails(sEpos_DBConnection, sEpos_LocationCode, ds, m_strMasterwhereclause, m_strMasterwhereclause1, "", -1)
        Else
            m_objrpt.GetSalesByCustomerDetails(sEpos_DBConnection, sEpos_LocationCode, ds, m_strMasterwhereclause, m_strMasterwhereclause1, "", -1)
        End If
        If Not ds Is Nothing Then
            ' With no tables returned, the method leaves before binding, formatting or changing
            ' the remark, so the grid keeps the columns it just cleared.
            If ds.Tables.Count = 0 Then Exit Sub
            Dim dvM As New DataViewManager(ds)
            dv = dvM.CreateDataView(ds.Tables(0))
            gc.DataSource = dv
            ' Columns must be generated from the table before formatting, because every Format
            ' method finds columns by name and skips the ones that don't exist yet.
            gv.PopulateColumns(ds.Tables(0))
            FormatReportgridViewRS007Details(gv)
            ' Of the Run methods here, only the detail run also calls DoGridStandard.
            DoGridStandard(gv)
            lblRemark.Visible = True
            lblRemark.Text = "P.S. Only Summary of Transaction Details Allow To Drill Down"
        End If
    End Sub

    Public Sub FormatReportgridViewRS007Details(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)
        FormatGridView(maingridview, "9CED1268-3D77-4E26-9B92-EB65F010FB17", objUserInfo.UserID, sEpos_LocationCode)
        maingridview.GroupSummary.Clear()
        ' Clearing first stops repeated runs from stacking duplicate group subtotals. The item
        ' sums the ColumnTotalPax field in each group row.
        maingridview.GroupSummary.Add(SummaryItemType.Sum, "ColumnTotalPax", Nothing, "Subtotal:" & sEpos_Rpt_SubtotalFormat & "")
        ' Hiding these columns does not remove them from the data, so the group subtotal above
        ' still sums ColumnTotalPax even though that column is not displayed.
        If Not maingridview.Columns("ColumnCustomer") Is Nothing Then
            maingridview.Columns("ColumnCustomer").Visible = False
        End If
        If Not maingridview.Columns("ColumnTime") Is Nothing Then
            maingridview.Columns("ColumnTime").Visible = False
        End If
        If Not maingridview.Columns("ColumnTotalPax") Is Nothing Then
            maingridview.Columns("ColumnTotalPax").Visible = False
        End If

        If Not maingridview.Columns("ColumnTotal") Is Nothing Then
            maingridview.Columns("ColumnTotal").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("ColumnTotal").DisplayFormat.FormatString = sPOSRpts_AmtFormat
        End If
        If Not maingridview.Columns("ColumnSales") Is Nothing Then
            maingridview.Columns("ColumnSales").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("ColumnSales").DisplayFormat.FormatString = "#,### '" & sEpos_Rpt_QtyFormat & "'"
        End If
        If Not maingridview.Columns("ColumnCOGS") Is Nothing Then
            maingridview.Columns("ColumnCOGS").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("ColumnCOGS").DisplayFormat.FormatString = "#,### '" & sEpos_Rpt_QtyFormat & "'"
        End If
        If Not maingridview.Columns("ColumnGP") Is Nothing Then
            maingridview.Columns("ColumnGP").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("ColumnGP").DisplayFormat.FormatString = "#,### '" & sEpos_Rpt_QtyFormat & "'"
        End If
        If Not maingridview.Columns("ColumnDiscount") Is Nothing Then
            maingridview.Columns("ColumnDiscount").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("ColumnDiscount").DisplayFormat.FormatString = "#,### '" & sEpos_Rpt_QtyFormat & "'"
        End If
        maingridview.OptionsView.ShowFooter = True
        ' A footer item's FieldName can name a different column, so the footer under
        ' ColumnTotalSales shows the sum of ColumnSales values. If the result has ColumnSales but
        ' no ColumnTotalSales, no sales total appears.
        If Not maingridview.Columns("ColumnTotalSales") Is Nothing Then
            maingridview.Columns("ColumnTotalSales").SummaryItem.FieldName = "ColumnSales"
            maingridview.Columns("ColumnTotalSales").SummaryItem.SummaryType = SummaryItemType.Sum
            maingridview.Columns("ColumnTotalSales").SummaryItem.DisplayFormat = "#,### '" & sEpos_Rpt_QtyFormat & "'"
        End If
        ' The same pattern applies here: the total under ColumnTotalSalesAmt is the sum of
        ' ColumnTotal. For rows of 10.4 and 20.3 the 30.7 sum displays as "31" plus the quantity
        ' suffix, because the amount format is not used for this footer.
        If Not maingridview.Columns("ColumnTotalSalesAmt") Is Nothing Then
            maingridview.Columns("ColumnTotalSalesAmt").SummaryItem.FieldName = "ColumnTotal"
            maingridview.Columns("ColumnTotalSalesAmt").SummaryItem.SummaryType = SummaryItemType.Sum
            maingridview.Columns("ColumnTotalSalesAmt").SummaryItem.DisplayFormat = "#,### '" & sEpos_Rpt_QtyFormat & "'"
        End If
        If Not maingridview.Columns("ColumnTotalGP") Is Nothing Then
            maingridview.Columns("ColumnTotalGP").SummaryItem.FieldName = "ColumnGP"
            maingridview.Columns("ColumnTotalGP").SummaryItem.SummaryType = SummaryItemType.Sum
            maingridview.Columns("ColumnTotalGP").SummaryItem.DisplayFormat = "#,### '" & sEpos_Rpt_QtyFormat & "'"
        End If
        FormatReportCommonFields(maingridview, "569673CF-0B8C-4B35-99E0-1FA280A53A16", objUserInfo.UserID, sEpos_LocationCode)
    End Sub

    ''' <summary>
    ''' Summary counterpart of RunReportRS007Details. It takes a single clause and passes it with -1
    ''' to GetSalesByCustomerSummary, and its remark points the user to the detail drill-down.
    ''' </summary>
    Public Sub RunReportNewRS007(ByRef m_strMasterwhereclause As String)
        Dim dv As DataView
        gv.Columns.Clear()
        ds = Nothing
        ds = New DataSet
        m_objrpt = New clsReports
        If m_strMasterwhereclause.Trim = String.Empty Then
            m_objrpt.GetSalesByCustomerSummary(sEpos_DBConnection, sEpos_LocationCode, ds, m_strMasterwhereclause, -1)
        Else
            m_objrpt.GetSalesByCustomerSummary(sEpos_DBConnection, sEpos_LocationCode, ds, m_strMasterwhereclause, -1)
        End If
        If Not ds Is Nothing Then
            If ds.Tables.Count = 0 Then Exit Sub
            Dim dvM As New DataViewManager(ds)
            dv = dvM.CreateDataView(ds.Tables(0))
            gc.DataSource = dv
            gv.PopulateColumns(ds.Tables(0))
            FormatReportgridViewNewRS007(gv)
            lblRemark.Visible = True
            lblRemark.Text = "P.S. Drill down to view Detail Transaction Report."
        End If
    End Sub
    ''' <summary>
    ''' Formats the customer summary grid. Result and PAX values are shown as rounded quantities,
    ''' and their totals appear in the ColumnTotal and ColumnTotalPax footers.
    ''' </summary>
    Public Sub FormatReportgridViewNewRS007(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)
        FormatGridView(maingridview, "4C471A49-C2B2-46C7-B2DA-8034CE461256", objUserInfo.UserID, sEpos_LocationCode)
        If Not maingridview.Columns("ColumnResult") Is Nothing Then
            maingridview.Columns("ColumnResult").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("ColumnResult").DisplayFormat.FormatString = "#,### '" & sEpos_Rpt_QtyFormat & "'"
        End If
        If Not maingridview.Columns("ColumnPAX") Is Nothing Then
            maingridview.Columns("ColumnPAX").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("ColumnPAX").DisplayFormat.FormatString = "#,### '" & sEpos_Rpt_QtyFormat & "'"
        End If
        maingridview.OptionsView.ShowFooter = True
        ' The footer under ColumnTotal sums ColumnResult, not ColumnTotal itself. For example,
        ' result rows of 100 and 250 give a footer of "350" plus the suffix.
        If Not maingridview.Columns("ColumnTotal") Is Nothing Then
            maingridview.Columns("ColumnTotal").SummaryItem.FieldName = "ColumnResult"
            maingridview.Columns("ColumnTotal").SummaryItem.SummaryType = SummaryItemType.Sum
            maingridview.Columns("ColumnTotal").SummaryItem.DisplayFormat = "#,### '" & sEpos_Rpt_QtyFormat & "'"
        End If
        If Not maingridview.Columns("ColumnTotalPax") Is Nothing Then
            maingridview.Columns("ColumnTotalPax").SummaryItem.FieldName = "ColumnPAX"
            maingridview.Columns("ColumnTotalPax").SummaryItem.SummaryType = SummaryItemType.Sum
            maingridview.Columns("ColumnTotalPax").SummaryItem.DisplayFormat = "#,### '" & sEpos_Rpt_QtyFormat & "'"
        End If
        FormatReportCommonFields(maingridview, "8469F697-CD69-42E9-8ED9-24FD8334D286", objUserInfo.UserID, sEpos_LocationCode)
    End Sub
    ''' <summary>
    ''' Runs the salesperson summary through GetSalesBySalespersonSummary. It follows the same
    ''' build, bind and populate steps as the customer summary, then formats the view with
    ''' FormatReportgridViewRS015.
    ''' </summary>
    Public Sub RunReportRS015(ByRef m_strMasterwhereclause As String)

        Dim dv As DataView
        gv.Columns.Clear()
        ds = Nothing
        ds = New DataSet
        m_objrpt = New clsReports
        If m_strMasterwhereclause.Trim = String.Empty Then
            m_objrpt.GetSalesBySalespersonSummary(sEpos_DBConnection, sEpos_LocationCode, ds, m_strMasterwhereclause, -1)
        Else
            m_objrpt.GetSalesBySalespersonSummary(sEpos_DBConnection, sEpos_LocationCode, ds, m_strMasterwhereclause, -1)
        End If
        If Not ds Is Nothing Then
            If ds.Tables.Count = 0 Then Exit Sub
            Dim dvM As New DataViewManager(ds)
            dv = dvM.CreateDataView(ds.Tables(0))
            gc.DataSource = dv
            gv.PopulateColumns(ds.Tables(0))
            FormatReportgridViewRS015(gv)
            ' Set after the Format call, so the grid ends up read-only whatever that method leaves
            ' in place.
            gv.OptionsBehavior.Editable = False
            lblRemark.Visible = True
            lblRemark.Text = "P.S. Drill down to view Detail Transaction Report."
        End If
    End Sub
#End Region

End Class

' Builds the sales invoice summary report in this user control. One routine loads the data and
' binds it; the other sets a grid view's captions, hidden columns, display formats and totals. The
' loader clears existing columns, fills a fresh CModuleDs through clsReports, wraps table 0 in a
' DataView, rebuilds columns from that table's schema and then calls a formatting routine.
' rptClass_Summary and CModuleDs are fields replaced on every load. Both routines depend on global
' values for the current user, number formats and whether footer summaries are shown.
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Gets a new clsReports instance on every report run; it is used only to fetch the data.
    ''' </summary>
    Private rptClass_Summary As clsReports
    ''' <summary>
    ''' Holds the data from the last run. It is set to a new DataSet before each fetch, so tables
    ''' from an earlier run are not kept.
    ''' </summary>
    Private CModuleDs As DataSet

#Region "Report Sales Invoice Summary #150"
#Region "Summary"

    ''' <summary>
    ''' Applies the base grid formatting first and report-specific changes next. The saved layout
    ''' for this report name and user ID is applied last, so a stored layout can override the
    ''' defaults set here.
    ''' </summary>
    Public Sub FormatReportgridViewRS022(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)

        FormatGridView(maingridview, "Sales Invoice Report By Customer", gobjCurrentUser.UserID, gBlnShowFooterSummary)

        ' Clearing first stops repeated calls from stacking duplicate group summaries. The new
        ' item sums RowCount for each group.
        maingridview.GroupSummary.Clear()
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "RowCount", Nothing, "(Total: {0:" & gstrNumFormat & "})")

        ChangeColCaption("ShippingAddress")
        ChangeColCaption("ShippingDate")
        ChangeColCaption("DeliveryTime")
        ChangeColCaption("DeliveryMode")
        ChangeColCaption("APINo")
        ChangeColCaption("ConsignNoteNo")
        ChangeColCaption("SubTotal")

        ' Columns(name) gives Nothing when the data has no such field, so each guard skips missing
        ' fields rather than failing.
        If maingridview.Columns("Exch_rate") Is Nothing = False Then
            maingridview.Columns("Exch_rate").Visible = False
        End If

        If maingridview.Columns("Amount") Is Nothing = False Then
            maingridview.Columns("Amount").Visible = False
        End If

        If maingridview.Columns("DiscPerc") Is Nothing = False Then
            maingridview.Columns("DiscPerc").Visible = False
        End If

        If maingridview.Columns("DiscAmt") Is Nothing = False Then
            maingridview.Columns("DiscAmt").Visible = False
        End If

        If maingridview.Columns("TaxAmt") Is Nothing = False Then
            maingridview.Columns("TaxAmt").Visible = False
        End If

        If maingridview.Columns("FreightAmt") Is Nothing = False Then
            maingridview.Columns("FreightAmt").Visible = False
        End If

        If maingridview.Columns("Other_changes") Is Nothing = False Then
            maingridview.Columns("Other_changes").Visible = False
        End If

        If maingridview.Columns("Total_amount") Is Nothing = False Then
            maingridview.Columns("Total_amount").Visible = False
        End If

        If maingridview.Columns("RefNo") Is Nothing = False Then
            maingridview.Columns("RefNo").Visible = False
        End If

        If maingridview.Columns("Quantity") Is Nothing = False Then
            maingridview.Columns("Quantity").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            maingridview.Columns("Quantity").DisplayFormat.FormatString = gdtmQty
        End If


        ' The Amount column was hidden above, but this format still takes effect whenever the
        ' column is shown again.
        If maingridview.Columns("Amount") Is Nothing = False Then
            maingridview.Columns("Amount").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            maingridview.Columns("Amount").DisplayFormat.FormatString = gdtmQty
        End If

        ' The footer must be on for the column SummaryItem totals below to appear.
        maingridview.OptionsView.ShowFooter = True

        If maingridview.Columns("TotalAmount") Is Nothing = False Then
            maingridview.Columns("TotalAmount").SummaryItem.FieldName = "TotalAmount"
            maingridview.Columns("TotalAmount").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            ' Uses a fixed two-decimal format, so a sum of 1234.5 shows as 1234.50, whatever
            ' gstrNumFormat holds.
            maingridview.Columns("TotalAmount").SummaryItem.DisplayFormat = "{0:0.00}"
        End If

        If maingridview.Columns("TotalBalanceDue") Is Nothing = False Then
            maingridview.Columns("TotalBalanceDue").SummaryItem.FieldName = "TotalBalanceDue"
            maingridview.Columns("TotalBalanceDue").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("TotalBalanceDue").SummaryItem.DisplayFormat = "{0:0.00}"
        End If

        FormatReportlayout(maingridview, "Layout_Sales Invoice Report By Customer", gobjCurrentUser.UserID, gBlnShowFooterSummary)

    End Sub

    Public Sub RunReportRS023(ByRef m_strMasterwhereclause As String)
        Dim tmpCdateView As DataView
        Dim cDsViewMan As DataViewManager

        ' Removes the previous report's columns so PopulateColumns can rebuild them from the new
        ' table.
        Me.gv.Columns.Clear()

        CModuleDs = Nothing
        CModuleDs = New DataSet


        rptClass_Summary = New clsReports

        ' Both branches make the same call, so the where clause is passed through whether or not
        ' it is blank.
        If m_strMasterwhereclause.Trim = String.Empty Then
            rptClass_Summary.GetSalesInvoiceSummary(gstrClientDBPath, gBlnShowFooterSummary, CModuleDs, m_strMasterwhereclause, -1)
        Else
            rptClass_Summary.GetSalesInvoiceSummary(gstrClientDBPath, gBlnShowFooterSummary, CModuleDs, m_strMasterwhereclause, -1)
        End If

        If CModuleDs IsNot Nothing Then
            ' If the fetch produced no tables, the previous data source stays bound and the remark
            ' label is left as it was.
            If CModuleDs.Tables.Count = 0 Then
                Exit Sub
            End If

            cDsViewMan = New DataViewManager(CModuleDs)
            tmpCdateView = cDsViewMan.CreateDataView(CModuleDs.Tables(0))
            gc.DataSource = tmpCdateView
            ' Columns are generated from table 0's schema, and this must happen before formatting,
            ' which looks columns up by field name.
            gv.PopulateColumns(CType(CModuleDs.Tables(0), DataTable))

            FormatReportgridViewRS023(gv)

            ' The remark is shown only after data has been bound.
            lblRemark.Visible = True
            lblRemark.Text = My.Resources.Language.RPT_REMARK_SALES_INV
        End If
    End Sub
#End Region
#End Region

End Class

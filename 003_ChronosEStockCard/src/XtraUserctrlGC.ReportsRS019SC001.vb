' Loads two reports into this control's shared DevExpress grid: a customer profitability detail
' report and a stock card report. Each runner clears the grid's columns and asks clsReports to
' fill a fresh DataSet. It then binds the first table through a DataView, rebuilds the columns
' from that table's schema and applies report-specific formatting. The RS019 formatter adds user
' column settings, hidden key columns, group and footer sums and a computed profit percentage, so
' it has to run after the columns exist. Both runners share the DataSet and loader fields and
' replace them on every run.
Imports DevExpress.Data
Imports DevExpress.Utils
Imports LibCPMControl

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' The runners create a new loader on every call, so this holds only the instance from the most
    ''' recent run.
    ''' </summary>
    Dim m_objClass As clsReports
    ''' <summary>
    ''' Holds the most recent result, which is reset to a new empty DataSet at the start of each run
    ''' before the loader fills it.
    ''' </summary>
    Dim m_objDS As DataSet

    ''' <summary>
    ''' The ByRef arguments are only read here and passed to GetCustomerProfitabilityDetail along
    ''' with -1.
    ''' </summary>
    Public Sub RunReportRS019(ByRef m_strMasterwhereclause As String, ByRef m_strDetailwhereclause As String, _
  ByRef m_strReferenceDate As String, ByRef m_strUnitCostField As String, ByRef m_strUnitCost As String)
        ' Clearing first makes PopulateColumns build only the new table's columns. If the load
        ' yields no tables, the grid is left with no columns.
        gv.Columns.Clear()
        m_objDS = Nothing
        m_objDS = New DataSet
        m_objClass = New clsReports
        ' Both branches pass the same arguments, so the loader gets the master clause unchanged
        ' whether or not it is blank.
        If m_strMasterwhereclause.Trim = System.String.Empty Then


            m_objClass.GetCustomerProfitabilityDetail(GlobalVariables.gv_strUserId, _
                        GlobalVariables.gv_intUserDBID, m_objDS, _
                        m_strUnitCost, m_strUnitCostField, m_strReferenceDate, _
                        m_strMasterwhereclause, m_strDetailwhereclause, -1)
        Else


            m_objClass.GetCustomerProfitabilityDetail(GlobalVariables.gv_strUserId, _
                        GlobalVariables.gv_intUserDBID, m_objDS, _
                        m_strUnitCost, m_strUnitCostField, m_strReferenceDate, _
                        m_strMasterwhereclause, m_strDetailwhereclause, -1)
        End If

        ' When there is no table, the method exits before binding, so the earlier DataSource stays
        ' assigned while its columns are already cleared.
        If Not m_objDS Is Nothing Then
            If m_objDS.Tables.Count = 0 Then
                Exit Sub
            End If
            ' Only the first table is bound, and any further tables in the DataSet are ignored.
            Dim mymanager As DataViewManager = New DataViewManager(m_objDS)
            Dim myview As DataView = mymanager.CreateDataView(m_objDS.Tables(0))
            gc.DataSource = myview
            ' Columns must exist before formatting, because the formatter looks them up by field
            ' name and skips any that are absent.
            gv.PopulateColumns(m_objDS.Tables(0))
            FormatReportgridViewRS019(gv)
            DoGridStandard(gv)
            lblRemark.Visible = True
            lblRemark.Text = rptRS019_Remarks
        End If
    End Sub

    Public Sub FormatReportgridViewRS019(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)
        FormatGridView(maingridview, m_UserReportId_19, gv_objUser.UserID, gv_intUserDBID) ''rs0019

        ' A lookup of an absent field returns Nothing, so each block applies only when the query
        ' returned that column.
        If Not maingridview.Columns.Item("Symbol") Is Nothing Then
            maingridview.Columns.Item("Symbol").Visible = False
        End If
        If Not maingridview.Columns.Item("CustomerID") Is Nothing Then
            maingridview.Columns.Item("CustomerID").Visible = False
        End If

        maingridview.GroupSummary.Clear()
        ' The decimal count is spliced into the format text, so gc_intDecimals = 2 yields
        ' "{2:n2}". The field name joins several fields with gc_strSummaryFooterDelimeter.
        maingridview.GroupSummary.Add(SummaryItemType.Sum, "TotalCost" & gc_strSummaryFooterDelimeter & "AccumCost", Nothing, gc_strGroupSummaryText & "Sum={2:n" & gc_intDecimals & "})")

        maingridview.GroupSummary.Add(SummaryItemType.Sum, "TotalSale" & gc_strSummaryFooterDelimeter & "AccumSales", Nothing, gc_strGroupSummaryText & "Sum={2:n" & gc_intDecimals & "})")


        maingridview.GroupSummary.Add(SummaryItemType.Sum, "TotalProfit" & gc_strSummaryFooterDelimeter & "TotalCost" & gc_strSummaryFooterDelimeter & "AccumCost" & gc_strSummaryFooterDelimeter & "TotalSale" & gc_strSummaryFooterDelimeter & "AccumSales", Nothing, gc_strGroupSummaryText & gc_strCurrencySymbol & "{2:n" & gc_intDecimals & "})")

        ' Uses the same joined field list as the summary above, but displays the {1} placeholder
        ' beside gc_strRecordCount.
        maingridview.GroupSummary.Add(SummaryItemType.Sum, "TotalProfit" & gc_strSummaryFooterDelimeter & "TotalCost" & gc_strSummaryFooterDelimeter & "AccumCost" & gc_strSummaryFooterDelimeter & "TotalSale" & gc_strSummaryFooterDelimeter & "AccumSales", Nothing, gc_strGroupSummaryText & gc_strRecordCount & "={1})")

        If Not maingridview.Columns.Item("AccumCost") Is Nothing Then
            maingridview.Columns.Item("AccumCost").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns.Item("AccumCost").DisplayFormat.FormatString = "{0:n" & gc_intDecimals & "}"
        End If
        If Not maingridview.Columns.Item("Qty") Is Nothing Then
            maingridview.Columns.Item("Qty").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns.Item("Qty").DisplayFormat.FormatString = "{0:n" & gc_intQtyDecimals & "}"
        End If
        ' TotalCost takes the custom UnitCostDecimalFormat instead of a gc_intDecimals pattern.
        If Not maingridview.Columns.Item("TotalCost") Is Nothing Then
            maingridview.Columns.Item("TotalCost").DisplayFormat.FormatType = FormatType.Custom
            maingridview.Columns.Item("TotalCost").DisplayFormat.FormatString = UnitCostDecimalFormat
        End If
        If Not maingridview.Columns.Item("AccumSales") Is Nothing Then
            maingridview.Columns.Item("AccumSales").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns.Item("AccumSales").DisplayFormat.FormatString = "{0:n" & gc_intDecimals & "}"
        End If

        If Not maingridview.Columns.Item("TotalProfit") Is Nothing Then
            maingridview.Columns.Item("TotalProfit").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns.Item("TotalProfit").DisplayFormat.FormatString = gc_strCurrencySymbol & "{0:n" & gc_intDecimals & "}"
        End If
        If Not maingridview.Columns.Item("AccumProfit") Is Nothing Then
            maingridview.Columns.Item("AccumProfit").DisplayFormat.FormatType = FormatType.Numeric
            ' AccumProfit cells always show two decimals, regardless of gc_intDecimals.
            maingridview.Columns.Item("AccumProfit").DisplayFormat.FormatString = "0.00"
        End If


        ' The footer has to be visible for the column summaries set below to appear.
        maingridview.OptionsView.ShowFooter = True
        If Not maingridview.Columns.Item("AccumCost") Is Nothing Then
            maingridview.Columns.Item("AccumCost").SummaryItem.FieldName = "AccumCost"
            maingridview.Columns.Item("AccumCost").SummaryItem.SummaryType = SummaryItemType.Sum
            maingridview.Columns.Item("AccumCost").SummaryItem.DisplayFormat = gc_strSummaryFooterText & gc_strCurrencySymbol & "{0:n" & gc_intDecimals & "}"
        End If

        If Not maingridview.Columns.Item("AccumSales") Is Nothing Then
            maingridview.Columns.Item("AccumSales").SummaryItem.FieldName = "AccumSales"
            maingridview.Columns.Item("AccumSales").SummaryItem.SummaryType = SummaryItemType.Sum
            maingridview.Columns.Item("AccumSales").SummaryItem.DisplayFormat = gc_strSummaryFooterText & gc_strCurrencySymbol & "{0:n" & gc_intDecimals & "}"
        End If

        If Not maingridview.Columns.Item("TotalProfit") Is Nothing Then
            maingridview.Columns.Item("TotalProfit").SummaryItem.FieldName = "TotalProfit" & gc_strSummaryFooterDelimeter & "TotalCost" & gc_strSummaryFooterDelimeter & "AccumCost" & gc_strSummaryFooterDelimeter & "TotalSale" & gc_strSummaryFooterDelimeter & "AccumSales"
            maingridview.Columns.Item("TotalProfit").SummaryItem.SummaryType = SummaryItemType.Sum
            maingridview.Columns.Item("TotalProfit").SummaryItem.DisplayFormat = gc_strSummaryFooterText & gc_strCurrencySymbol & "{0:n" & gc_intDecimals & "}"
        End If
        If Not maingridview.Columns.Item("AccumProfit") Is Nothing Then
            ' The percentage is computed only when the AccumCost summary, as a Double, differs
            ' from UnitCostDefaultValue. For example, TotalProfit 250 and AccumCost 1000 give 250
            ' / 1000 * 100 = 25.
            If CDbl(maingridview.Columns.Item("AccumCost").SummaryItem.SummaryValue) <> CDbl(UnitCostDefaultValue) Then
                maingridview.Columns.Item("AccumProfit").SummaryItem.FieldName = "AccumProfit" & gc_strSummaryFooterDelimeter & "AccumCost" & gc_strSummaryFooterDelimeter & "AccumSales"
                maingridview.Columns.Item("AccumProfit").SummaryItem.SummaryType = SummaryItemType.Custom
                ' The result is formatted with UnitCostDefaultValue as the pattern and stored as
                ' the DisplayFormat itself, so the footer shows the figure taken when this method
                ' ran.
                maingridview.Columns.Item("AccumProfit").SummaryItem.DisplayFormat = Format(CDbl(maingridview.Columns.Item("TotalProfit").SummaryItem.SummaryValue) / CDbl(maingridview.Columns.Item("AccumCost").SummaryItem.SummaryValue) * 100, UnitCostDefaultValue)
                ' When the formatted text equals gc_strCheckUnitCost, the footer falls back to the
                ' plain "0.00" format.
                If maingridview.Columns.Item("AccumProfit").SummaryItem.DisplayFormat = gc_strCheckUnitCost Then
                    maingridview.Columns.Item("AccumProfit").SummaryItem.DisplayFormat = "0.00"
                End If
            End If
        End If

        ''rs0019
        FormatDetailGridView(maingridview, m_UserReportId_19, gv_objUser.UserID, gv_intUserDBID)
        ''rs0019
    End Sub

    ''' <summary>
    ''' Follows the same clear, load, bind and populate sequence, using GetStockCard with False,
    ''' True and -1.
    ''' </summary>
    Public Sub RunReportSC001(ByRef m_strMasterwhereclause As String)
        gv.Columns.Clear()
        m_objDS = Nothing
        m_objDS = New DataSet
        m_objClass = New clsReports
        If m_strMasterwhereclause.Trim = System.String.Empty Then
            m_objClass.GetStockCard(GlobalVariables.gv_strUserId, _
                                                GlobalVariables.gv_intUserDBID, m_objDS, m_strMasterwhereclause, False, True, -1)
        Else
            m_objClass.GetStockCard(GlobalVariables.gv_strUserId, _
                                                GlobalVariables.gv_intUserDBID, _
                                                m_objDS, m_strMasterwhereclause, False, True, -1)
        End If


        If Not m_objDS Is Nothing Then
            If m_objDS.Tables.Count = 0 Then
                Exit Sub
            End If
            Dim mymanager As DataViewManager = New DataViewManager(m_objDS)
            Dim myview As DataView = mymanager.CreateDataView(m_objDS.Tables(0))
            gc.DataSource = myview
            gv.PopulateColumns(m_objDS.Tables(0))
            ' Unlike RS019, this path neither calls DoGridStandard nor touches lblRemark, so a
            ' remark shown by an earlier RS019 run stays visible.
            FormatReportgridViewSC001(gv)
        End If
    End Sub


End Class

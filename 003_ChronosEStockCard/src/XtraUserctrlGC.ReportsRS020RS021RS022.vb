' Builds three sales report grids (RS020, RS021, RS022) on the shared grid gc/gv. RunReportRS021
' and RunReportRS022 replace m_ds through clsReports and bind a view of its first table to gc.
' They then generate gv's columns from that table, call the report's FormatReportgridView method
' and show the grid note label. Each formatter groups and expands the view, replaces the group
' summaries and hides report-specific columns. It then adds footer sums and finally applies the
' user's permission for that report's operation ID. Formatting must run after columns are
' populated, because every column lookup happens by field name.
Imports Chronos.Cls
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid

Imports Chronos.Universal.DistributionRequirementPlanning

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Dataset of the report most recently run; each run discards it and builds a new one, and gc
    ''' stays bound to a view over its first table.
    ''' </summary>
    Private m_ds As DataSet

#Region " RS020 - SSS Sales Order Yet To Do Delivery Order Summary "

    Public Sub FormatReportgridViewRS020(ByRef maingridview As GridView)
        ' Uses "FRDT" as this report's key, passed with the current user and company database.
        ExpandAllGroups(maingridview, "FRDT", LoginUser.UserID, CompanyDBName)

        ' gv.Columns.Clear does not remove the view's group summaries, so they are cleared here.
        maingridview.GroupSummary.Clear()
        ' CNT sums show the bare value and DOCNO sums get a "Sum = " prefix; GroupSummaryFormat is
        ' spliced into the composite format, so a value of n0 would yield "{0:n0}".
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "CNT", Nothing, "{0:" & GroupSummaryFormat & "}")
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "DOCNO", Nothing, "Sum = {0:" & GroupSummaryFormat & "}")


        ' Each call passes only a field name; RS021 uses the same seven names.
        ApplyTextEditRepository("Refdt")
        ApplyTextEditRepository("Refno")
        ApplyTextEditRepository("Custnm")
        ApplyTextEditRepository("DeliveryOrderNo")
        ApplyTextEditRepository("DeliveryDt")
        ApplyTextEditRepository("PlanShipDt")
        ApplyTextEditRepository("Abbreviation")

        ' Columns(name) returns Nothing when the query did not return that field, so each guard
        ' skips hiding a missing column instead of throwing.
        If Not maingridview.Columns("PWarranty") Is Nothing Then
            maingridview.Columns("PWarranty").Visible = False
        End If
        If Not maingridview.Columns("PMIFMF") Is Nothing Then
            maingridview.Columns("PMIFMF").Visible = False
        End If
        If Not maingridview.Columns("PPLCPT") Is Nothing Then
            maingridview.Columns("PPLCPT").Visible = False
        End If
        If Not maingridview.Columns("POPH") Is Nothing Then
            maingridview.Columns("POPH").Visible = False
        End If
        If Not maingridview.Columns("PHireDate") Is Nothing Then
            maingridview.Columns("PHireDate").Visible = False
        End If
        If Not maingridview.Columns("PConsign") Is Nothing Then
            maingridview.Columns("PConsign").Visible = False
        End If
        If Not maingridview.Columns("PSetoffDate") Is Nothing Then
            maingridview.Columns("PSetoffDate").Visible = False
        End If
        If Not maingridview.Columns("PServWarr") Is Nothing Then
            maingridview.Columns("PServWarr").Visible = False
        End If
        If Not maingridview.Columns("PFDC") Is Nothing Then
            maingridview.Columns("PFDC").Visible = False
        End If
        If Not maingridview.Columns("PStcRem") Is Nothing Then
            maingridview.Columns("PStcRem").Visible = False
        End If
        ' Cells use the custom UserDefinedFormat, while the footer total below uses a fixed
        ' "{0:n0}"; a total of 1234.6 therefore shows as 1,235 whatever the cell format is.
        If Not maingridview.Columns("BalQty") Is Nothing Then
            maingridview.Columns("BalQty").DisplayFormat.FormatType = FormatType.Custom
            maingridview.Columns("BalQty").DisplayFormat.FormatString = UserDefinedFormat
        End If
        ' Column summary items are drawn only in the footer, so it must be visible for the BalQty
        ' and OSQty totals to appear.
        maingridview.OptionsView.ShowFooter = True
        'FOOTER SETTING
        If Not maingridview.Columns("BalQty") Is Nothing Then
            maingridview.Columns("BalQty").SummaryItem.FieldName = "BalQty"
            maingridview.Columns("BalQty").SummaryItem.SummaryType = SummaryItemType.Sum
            maingridview.Columns("BalQty").SummaryItem.DisplayFormat = "{0:n0}"
        End If
        If Not maingridview.Columns("OSQty") Is Nothing Then
            maingridview.Columns("OSQty").SummaryItem.FieldName = "OSQty"
            maingridview.Columns("OSQty").SummaryItem.SummaryType = SummaryItemType.Sum
            maingridview.Columns("OSQty").SummaryItem.DisplayFormat = "{0:n0}"
        End If

        ' Runs last, once every column exists and is formatted, using the RS020 operation ID.
        ApplyUserPermission(maingridview, mdlStockCard.objOperationID.ID_Sales_and_Shipping_SSS_Sales_Order_Yet_To_Do_Delivery_Order_Summary, _
LoginUser.UserID, CompanyDBName)
    End Sub


#End Region

#Region " RS021 - Sales Order Shipping Summary "

    ''' <summary>
    ''' Same steps as RS020, but with "PPID" as the key, PDOQty and PYTDQty also hidden, and the
    ''' RS021 operation ID for permissions.
    ''' </summary>
    Public Sub FormatReportgridViewRS021(ByRef maingridview As GridView)
        ExpandAllGroups(maingridview, "PPID", LoginUser.UserID, CompanyDBName)

        maingridview.GroupSummary.Clear()
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "CNT", Nothing, "{0:" & GroupSummaryFormat & "}")
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "DOCNO", Nothing, "Sum = {0:" & GroupSummaryFormat & "}")


        ApplyTextEditRepository("Refdt")
        ApplyTextEditRepository("Refno")
        ApplyTextEditRepository("Custnm")
        ApplyTextEditRepository("DeliveryOrderNo")
        ApplyTextEditRepository("DeliveryDt")
        ApplyTextEditRepository("PlanShipDt")
        ApplyTextEditRepository("Abbreviation")

        If Not maingridview.Columns("PWarranty") Is Nothing Then
            maingridview.Columns("PWarranty").Visible = False
        End If
        If Not maingridview.Columns("PMIFMF") Is Nothing Then
            maingridview.Columns("PMIFMF").Visible = False
        End If
        If Not maingridview.Columns("PPLCPT") Is Nothing Then
            maingridview.Columns("PPLCPT").Visible = False
        End If
        If Not maingridview.Columns("POPH") Is Nothing Then
            maingridview.Columns("POPH").Visible = False
        End If
        If Not maingridview.Columns("PHireDate") Is Nothing Then
            maingridview.Columns("PHireDate").Visible = False
        End If
        If Not maingridview.Columns("PConsign") Is Nothing Then
            maingridview.Columns("PConsign").Visible = False
        End If
        If Not maingridview.Columns("PSetoffDate") Is Nothing Then
            maingridview.Columns("PSetoffDate").Visible = False
        End If
        If Not maingridview.Columns("PServWarr") Is Nothing Then
            maingridview.Columns("PServWarr").Visible = False
        End If
        If Not maingridview.Columns("PFDC") Is Nothing Then
            maingridview.Columns("PFDC").Visible = False
        End If
        If Not maingridview.Columns("PStcRem") Is Nothing Then
            maingridview.Columns("PStcRem").Visible = False
        End If
        If Not maingridview.Columns("PDOQty") Is Nothing Then
            maingridview.Columns("PDOQty").Visible = False
        End If
        If Not maingridview.Columns("PYTDQty") Is Nothing Then
            maingridview.Columns("PYTDQty").Visible = False
        End If
        If Not maingridview.Columns("BalQty") Is Nothing Then
            maingridview.Columns("BalQty").DisplayFormat.FormatType = FormatType.Custom
            maingridview.Columns("BalQty").DisplayFormat.FormatString = UserDefinedFormat
        End If
        maingridview.OptionsView.ShowFooter = True
        'FOOTER SETTING
        If Not maingridview.Columns("BalQty") Is Nothing Then
            maingridview.Columns("BalQty").SummaryItem.FieldName = "BalQty"
            maingridview.Columns("BalQty").SummaryItem.SummaryType = SummaryItemType.Sum
            maingridview.Columns("BalQty").SummaryItem.DisplayFormat = "{0:n0}"
        End If
        If Not maingridview.Columns("OSQty") Is Nothing Then
            maingridview.Columns("OSQty").SummaryItem.FieldName = "OSQty"
            maingridview.Columns("OSQty").SummaryItem.SummaryType = SummaryItemType.Sum
            maingridview.Columns("OSQty").SummaryItem.DisplayFormat = "{0:n0}"
        End If

        ApplyUserPermission(maingridview, mdlStockCard.objOperationID.ID_Sales_and_Shipping_Sales_Order_Shipping_Summary, _
LoginUser.UserID, CompanyDBName)
    End Sub

    ''' <summary>
    ''' The filter is passed to GetSalesShippingSummary unchanged whether or not it is blank, with
    ''' -1 as the last argument; the ByRef string is never reassigned here.
    ''' </summary>
    Public Sub RunReportRS021(ByRef m_strMasterwhereclause As String)

        ' Removes the previous report's columns so PopulateColumns builds a set that matches only
        ' the new table.
        gv.Columns.Clear()
        m_ds = Nothing
        m_ds = New DataSet
        m_clsReports = New clsReports
        If m_strMasterwhereclause.Trim = String.Empty Then

            m_clsReports.GetSalesShippingSummary(UserProfile, CompanyDBName, m_ds, m_strMasterwhereclause, -1)
        Else
            m_clsReports.GetSalesShippingSummary(UserProfile, CompanyDBName, m_ds, m_strMasterwhereclause, -1)
        End If

        If Not m_ds Is Nothing Then
            ' When the query returns no table, the method exits before rebinding; gc keeps its old
            ' DataSource, gv has no columns and the remark label is left as it was.
            If m_ds.Tables.Count = 0 Then Exit Sub
            Dim dvMain As DataView
            Dim dvmanager As New DataViewManager(m_ds)
            ' Only the first table is shown; any further tables in m_ds are ignored.
            dvMain = dvmanager.CreateDataView(m_ds.Tables(0))

            gc.DataSource = dvMain
            ' Columns must exist before FormatReportgridViewRS021, since every setting there looks
            ' columns up by name.
            gv.PopulateColumns(m_ds.Tables(0))
            FormatReportgridViewRS021(gv)
            ' The grid note appears only after a successful bind.
            Me.lblRemark.Visible = True
            Me.lblRemark.Text = Constants.GridNote

        End If

    End Sub


#End Region

#Region " RS022 - SSS Sales Order DO Summary "

    ''' <summary>
    ''' Mirrors RunReportRS021, but fills m_ds from GetSalesDOSummary and formats with
    ''' FormatReportgridViewRS022.
    ''' </summary>
    Public Sub RunReportRS022(ByRef m_strMasterwhereclause As String)

        gv.Columns.Clear()
        m_ds = Nothing
        m_ds = New DataSet
        m_clsReports = New clsReports
        If m_strMasterwhereclause.Trim = String.Empty Then
            m_clsReports.GetSalesDOSummary(UserProfile, CompanyDBName, m_ds, m_strMasterwhereclause, -1)
        Else
            m_clsReports.GetSalesDOSummary(UserProfile, CompanyDBName, m_ds, m_strMasterwhereclause, -1)
        End If

        If Not m_ds Is Nothing Then
            ' As in RS021, an empty result leaves the earlier binding and an empty column set in
            ' place.
            If m_ds.Tables.Count = 0 Then Exit Sub
            Dim dvMain As DataView
            Dim dvmanager As New DataViewManager(m_ds)
            dvMain = dvmanager.CreateDataView(m_ds.Tables(0))

            gc.DataSource = dvMain
            gv.PopulateColumns(m_ds.Tables(0))
            ' Called after PopulateColumns for the same reason as in RS021: the formatter finds
            ' columns by field name.
            FormatReportgridViewRS022(gv)
            Me.lblRemark.Visible = True
            Me.lblRemark.Text = Constants.GridNote

        End If

    End Sub


#End Region

End Class

' Runs four reports (RS026, RS034, RS035, RS036) into the shared grid gc and its view gv, and each
' follows the same path. A Run method clears the view's columns and replaces the DataSet and
' clsReports fields. It asks clsReports to fill the DataSet from the given where clauses, then
' binds a DataView over the first table. The matching FormatReportgridView method applies a saved
' layout, then hides, formats and totals columns found by strDisplayColumnPrefix plus the field
' name, and finishes with g_SetGridHidenColumns. PopulateColumns must run before formatting,
' because every format step looks columns up and skips any that are absent.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing
Imports System.Drawing
Imports DevExpress.Utils.Paint
Imports System.Windows.Forms
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraTabControl
Imports System.Data.SqlClient
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraReports

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Rebuilt at the start of every Run method, so it refers only to the object that served the
    ''' latest report.
    ''' </summary>
    Private lobjReports As clsReports
    ''' <summary>
    ''' Holds the DataSet of the most recent report. The grid's DataView is built over its first
    ''' table, so this DataSet stays in use while that report is shown and is discarded by the next
    ''' run.
    ''' </summary>
    Private ods As DataSet

#Region "RS026 - Sales Tax Summary"

    Public Sub RunReportRS026(ByRef m_strMasterwhereclause As String, ByRef m_strMasterwhereclause2 As String)
        ' Clearing first keeps the previous report's columns out of the view before
        ' PopulateColumns builds the new set. If the fetch returns no table, the view is left with
        ' no columns while gc still points at the old DataView.
        Me.gv.Columns.Clear()

        Me.ods = Nothing

        ' A fresh DataSet each run keeps tables from the previous report from landing ahead of the
        ' new result in Tables(0).
        Me.ods = New DataSet
        Me.lobjReports = New clsReports

        ' Both branches make the same call with the clauses unchanged, so a blank clause and a
        ' filled one reach GetSalesTaxSummary the same way; the last argument is always -1.
        If m_strMasterwhereclause.Trim = String.Empty Then
            Call Me.lobjReports.GetSalesTaxSummary(g_intUserID, g_CompanyID, Me.ods, m_strMasterwhereclause, m_strMasterwhereclause2, -1)
        Else
            Call Me.lobjReports.GetSalesTaxSummary(g_intUserID, g_CompanyID, Me.ods, m_strMasterwhereclause, m_strMasterwhereclause2, -1)
        End If

        If Me.ods IsNot Nothing Then
            ' Exits before binding when the call produced no table, leaving lblRemark and the data
            ' source as they were.
            If Me.ods.Tables.Count = 0 Then Exit Sub

            Dim dvReport As DataView
            ' CreateDataView over Tables(0) gives a view of the first table only; any further
            ' tables in ods are not shown.
            Dim dvManagerReport As New DataViewManager(Me.ods)
            dvReport = dvManagerReport.CreateDataView(Me.ods.Tables(0))

            Me.gc.DataSource = dvReport
            ' Columns must exist before the format step, which finds each one by
            ' strDisplayColumnPrefix plus the field name.
            Me.gv.PopulateColumns(Me.ods.Tables(0))
            ' Order matters here: report-specific formatting runs first, then DoGridStandard, then
            ' the end-of-report label.
            Call Me.FormatReportgridViewRS026(Me.gv)
            Call Me.DoGridStandard(Me.gv)
            Me.lblRemark.Visible = True
            Me.lblRemark.Text = strREPORTENDIndicator
        End If

    End Sub

    Public Sub FormatReportgridViewRS026(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)

        ' Runs before every column setting below, so the visibility, formats and summaries set
        ' here are applied after the saved layout.
        Call g_SetGridLayout(maingridview, _fr_form_RS026_Report_Detail_GC2, g_objCurrentUser.UserID, g_strConnection)

        ' Every lookup is null-checked, so a field absent from the returned table is skipped
        ' rather than throwing. These five fields remain in the bound data but are hidden.
        If maingridview.Columns(strDisplayColumnPrefix & _fld_STL_txtype) IsNot Nothing Then
            maingridview.Columns(strDisplayColumnPrefix & _fld_STL_txtype).Visible = False
        End If
        If maingridview.Columns(strDisplayColumnPrefix & _fld_PID_cShortDescription) IsNot Nothing Then
            maingridview.Columns(strDisplayColumnPrefix & _fld_PID_cShortDescription).Visible = False
        End If
        If maingridview.Columns(strDisplayColumnPrefix & _fld_PID_cComCode) IsNot Nothing Then
            maingridview.Columns(strDisplayColumnPrefix & _fld_PID_cComCode).Visible = False
        End If
        If maingridview.Columns(strDisplayColumnPrefix & _fld_STL_dTaxAmt) IsNot Nothing Then
            maingridview.Columns(strDisplayColumnPrefix & _fld_STL_dTaxAmt).Visible = False
        End If
        If maingridview.Columns(strDisplayColumnPrefix & _fld_STL_dPreTaxAmt) IsNot Nothing Then
            maingridview.Columns(strDisplayColumnPrefix & _fld_STL_dPreTaxAmt).Visible = False
        End If
        ' Clearing first keeps repeated runs from stacking group summaries. One Sum over
        ' _fld_STH_txref is then added, with text that puts g_strTaxCodeFieldName in brackets
        ' after a run of leading spaces.
        maingridview.GroupSummary.Clear()
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, _fld_STH_txref, Nothing, "                                                 Tax Code: " & "[" & g_strTaxCodeFieldName & "]" & " , Tax Rate (%): ")
        If maingridview.Columns(strDisplayColumnPrefix & _fld_dTaxRate) IsNot Nothing Then
            ' The tax rate uses the Custom format type with _UI_Decimal_OutPut_Format, while the
            ' tax amount below uses Numeric.
            maingridview.Columns(strDisplayColumnPrefix & _fld_dTaxRate).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            maingridview.Columns(strDisplayColumnPrefix & _fld_dTaxRate).DisplayFormat.FormatString = _UI_Decimal_OutPut_Format
        End If

        If maingridview.Columns(strDisplayColumnPrefix & _fld_STL_dMCTaxAmt) IsNot Nothing Then
            maingridview.Columns(strDisplayColumnPrefix & _fld_STL_dMCTaxAmt).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            ' The format string joins three parts in order: _CS_General_Value_Format, then
            ' _aCurrencySymbol, then _CS_Amount_Format.
            maingridview.Columns(strDisplayColumnPrefix & _fld_STL_dMCTaxAmt).DisplayFormat.FormatString = _CS_General_Value_Format + _aCurrencySymbol + _CS_Amount_Format
        End If
        ' The footer must be on for the column total below to appear.
        maingridview.OptionsView.ShowFooter = True
        If maingridview.Columns(strDisplayColumnPrefix & _fld_STL_dMCTaxAmt) IsNot Nothing Then
            ' The summary FieldName is the bare data field, while the column itself is found by
            ' the prefixed name. The footer shows "     Total: " followed by the currency symbol
            ' and the amount format.
            maingridview.Columns(strDisplayColumnPrefix & _fld_STL_dMCTaxAmt).SummaryItem.FieldName = _fld_STL_dMCTaxAmt
            maingridview.Columns(strDisplayColumnPrefix & _fld_STL_dMCTaxAmt).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns(strDisplayColumnPrefix & _fld_STL_dMCTaxAmt).SummaryItem.DisplayFormat = "     Total: " & _aCurrencySymbol & _CS_Amount_Format
        End If

        ' Runs last, after the layout and all settings above, with the same form key, user and
        ' connection passed to g_SetGridLayout.
        Call g_SetGridHidenColumns(maingridview, _fr_form_RS026_Report_Detail_GC2, g_objCurrentUser.UserID, g_strConnection)

    End Sub

#End Region

#Region "RS034 - Sales Returns with Invoice Numbers Summary"

    ''' <summary>
    ''' Follows the same fetch-and-bind path as RS026 but with one where clause, and it does not
    ''' call DoGridStandard after formatting.
    ''' </summary>
    Public Sub RunReportRS034(ByRef m_strMasterwhereclause As String)

        Me.gv.Columns.Clear()

        Me.ods = Nothing

        Me.ods = New DataSet
        Me.lobjReports = New clsReports

        If m_strMasterwhereclause.Trim = String.Empty Then
            Call Me.lobjReports.GetSalesReturnSummary(g_intUserID, g_CompanyID, Me.ods, m_strMasterwhereclause, -1)
        Else
            Call Me.lobjReports.GetSalesReturnSummary(g_intUserID, g_CompanyID, Me.ods, m_strMasterwhereclause, -1)
        End If

        If Me.ods IsNot Nothing Then
            If Me.ods.Tables.Count = 0 Then Exit Sub

            Dim dvReport As DataView
            Dim dvManagerReport As New DataViewManager(Me.ods)
            dvReport = dvManagerReport.CreateDataView(Me.ods.Tables(0))

            Me.gc.DataSource = dvReport
            Me.gv.PopulateColumns(Me.ods.Tables(0))
            Call Me.FormatReportgridViewRS034(Me.gv)
            Me.lblRemark.Visible = True
            Me.lblRemark.Text = strREPORTENDIndicator
        End If

    End Sub

    Public Sub FormatReportgridViewRS034(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)

        Call g_SetGridLayout(maingridview, _fr_form_RS034_Report_Detail_GC2, g_objCurrentUser.UserID, g_strConnection)

        ' Seven renames run after the layout and before the prefixed lookups below. _fld_STH_txref
        ' and _fld_CUS_Code are both renamed here and hidden further down.
        Call Me.RenameColumn(_fld_STH_txref)
        Call Me.RenameColumn(_fld_STL_txref)
        Call Me.RenameColumn(_fld_STL_cRefAccountID)
        Call Me.RenameColumn(_fld_STL_ctxAcct)
        Call Me.RenameColumn(_fld_STL_cRefAccountID2)
        Call Me.RenameColumn(_fld_STL_ctxAcct2)
        Call Me.RenameColumn(_fld_CUS_Code)

        If maingridview.Columns(strDisplayColumnPrefix & _fld_PID_dEXRate) IsNot Nothing Then
            maingridview.Columns(strDisplayColumnPrefix & _fld_PID_dEXRate).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(strDisplayColumnPrefix & _fld_PID_dEXRate).DisplayFormat.FormatString = _UI_Decimal_OutPut_Format
        End If

        If maingridview.Columns(strDisplayColumnPrefix & _fld_STL_dMCPreTaxAmt) IsNot Nothing Then
            maingridview.Columns(strDisplayColumnPrefix & _fld_STL_dMCPreTaxAmt).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(strDisplayColumnPrefix & _fld_STL_dMCPreTaxAmt).DisplayFormat.FormatString = _UI_Decimal_OutPut_Format
        End If
        ' Only the format type changes here, so the column keeps whatever format string it already
        ' had.
        If maingridview.Columns(strDisplayColumnPrefix & _fld_STL_dMCTaxAmt) IsNot Nothing Then
            maingridview.Columns(strDisplayColumnPrefix & _fld_STL_dMCTaxAmt).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        End If
        ' Hidden columns stay in the bound data; only their display is turned off.
        If maingridview.Columns(strDisplayColumnPrefix & _fld_STH_txref) IsNot Nothing Then
            maingridview.Columns(strDisplayColumnPrefix & _fld_STH_txref).Visible = False
        End If
        If maingridview.Columns(strDisplayColumnPrefix & _fld_STH_txdesc) IsNot Nothing Then
            maingridview.Columns(strDisplayColumnPrefix & _fld_STH_txdesc).Visible = False
        End If
        If maingridview.Columns(strDisplayColumnPrefix & _fld_CUS_Code) IsNot Nothing Then
            maingridview.Columns(strDisplayColumnPrefix & _fld_CUS_Code).Visible = False
        End If
        If maingridview.Columns(strDisplayColumnPrefix & _fld_PID_cShortDescription) IsNot Nothing Then
            maingridview.Columns(strDisplayColumnPrefix & _fld_PID_cShortDescription).Visible = False
        End If
        If maingridview.Columns(strDisplayColumnPrefix & _fld_PID_cComCode) IsNot Nothing Then
            maingridview.Columns(strDisplayColumnPrefix & _fld_PID_cComCode).Visible = False
        End If
        If maingridview.Columns(strDisplayColumnPrefix & _fld_STH_cTransactionCurrencyID) IsNot Nothing Then
            maingridview.Columns(strDisplayColumnPrefix & _fld_STH_cTransactionCurrencyID).Visible = False
        End If

        maingridview.OptionsView.ShowFooter = True
        If maingridview.Columns(strDisplayColumnPrefix & _fld_STL_dMCPreTaxAmt) IsNot Nothing Then
            maingridview.Columns(strDisplayColumnPrefix & _fld_STL_dMCPreTaxAmt).SummaryItem.FieldName = _fld_STL_dMCPreTaxAmt
            maingridview.Columns(strDisplayColumnPrefix & _fld_STL_dMCPreTaxAmt).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            ' The pre-tax footer total uses _CS_Amount_Format alone, with no currency symbol and
            ' no "Total:" text as in RS026.
            maingridview.Columns(strDisplayColumnPrefix & _fld_STL_dMCPreTaxAmt).SummaryItem.DisplayFormat = _CS_Amount_Format
        End If

        Call g_SetGridHidenColumns(maingridview, _fr_form_RS034_Report_Detail_GC2, g_objCurrentUser.UserID, g_strConnection)

    End Sub

#End Region

#Region "RS035 - Purchase Price History"

    ''' <summary>
    ''' Follows the same fetch-and-bind path, but it neither calls DoGridStandard nor sets
    ''' lblRemark, so the label keeps whatever state the previous report left.
    ''' </summary>
    Public Sub RunReportRS035(ByRef m_strMasterwhereclause As String)

        Me.gv.Columns.Clear()

        Me.ods = Nothing

        Me.ods = New DataSet
        Me.lobjReports = New clsReports

        ' Either branch passes the clause unchanged to GetPurchasePriceHist, with -1 as the last
        ' argument.
        If m_strMasterwhereclause.Trim = String.Empty Then
            Call Me.lobjReports.GetPurchasePriceHist(g_intUserID, g_CompanyID, Me.ods, m_strMasterwhereclause, -1)
        Else
            Call Me.lobjReports.GetPurchasePriceHist(g_intUserID, g_CompanyID, Me.ods, m_strMasterwhereclause, -1)
        End If

        If Me.ods IsNot Nothing Then
            If Me.ods.Tables.Count = 0 Then Exit Sub

            Dim dvReport As DataView
            Dim dvManagerReport As New DataViewManager(Me.ods)
            dvReport = dvManagerReport.CreateDataView(Me.ods.Tables(0))

            Me.gc.DataSource = dvReport
            Me.gv.PopulateColumns(Me.ods.Tables(0))
            Call Me.FormatReportgridViewRS035(Me.gv)
        End If

    End Sub

    Public Sub FormatReportgridViewRS035(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)

        Call g_SetGridLayout(maingridview, _fr_form_RS035_Report_Detail_GC2, g_objCurrentUser.UserID, g_strConnection)

        If maingridview.Columns(strDisplayColumnPrefix & _fld_STH_txdate) IsNot Nothing Then
            maingridview.Columns(strDisplayColumnPrefix & _fld_STH_txdate).DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
            ' "d" is the .NET standard short-date pattern, so dates follow the current culture's
            ' short date.
            maingridview.Columns(strDisplayColumnPrefix & _fld_STH_txdate).DisplayFormat.FormatString = "d"
        End If

        If maingridview.Columns(strDisplayColumnPrefix & _fld_dMCUnitPrice) IsNot Nothing Then
            maingridview.Columns(strDisplayColumnPrefix & _fld_dMCUnitPrice).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            ' The unit price uses _CS_Amount_Format_3dp, while the outstanding amount below uses
            ' _CS_Amount_Format; both come after the general value format and the currency symbol.
            maingridview.Columns(strDisplayColumnPrefix & _fld_dMCUnitPrice).DisplayFormat.FormatString = _CS_General_Value_Format + _aCurrencySymbol + _CS_Amount_Format_3dp
        End If

        If maingridview.Columns(strDisplayColumnPrefix & _fld_dMCOutStandAmt) IsNot Nothing Then
            maingridview.Columns(strDisplayColumnPrefix & _fld_dMCOutStandAmt).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns(strDisplayColumnPrefix & _fld_dMCOutStandAmt).DisplayFormat.FormatString = _CS_General_Value_Format + _aCurrencySymbol + _CS_Amount_Format
        End If

        If maingridview.Columns(strDisplayColumnPrefix & _fld_dPOPUnitPrice) IsNot Nothing Then
            ' dPOPUnitPrice stays in the data but is hidden from view.
            maingridview.Columns(strDisplayColumnPrefix & _fld_dPOPUnitPrice).Visible = False
        End If

        Call g_SetGridHidenColumns(maingridview, _fr_form_RS035_Report_Detail_GC2, g_objCurrentUser.UserID, g_strConnection)

        ' Set after g_SetGridLayout and g_SetGridHidenColumns, so the view ends read-only whatever
        ' those calls applied.
        maingridview.OptionsBehavior.Editable = False

    End Sub

#End Region

#Region "RS036 - Sales Price History"

    ''' <summary>
    ''' Takes two clauses like RS026 and passes both unchanged to GetSalesPriceHist.
    ''' </summary>
    Public Sub RunReportRS036(ByRef m_strMasterwhereclause As String, ByRef m_strMasterwhereclause2 As String)

        Me.gv.Columns.Clear()

        Me.ods = Nothing

        Me.ods = New DataSet
        Me.lobjReports = New clsReports

        If m_strMasterwhereclause.Trim = String.Empty Then
            Call Me.lobjReports.GetSalesPriceHist(g_intUserID, g_CompanyID, Me.ods, m_strMasterwhereclause, m_strMasterwhereclause2, -1)
        Else
            Call Me.lobjReports.GetSalesPriceHist(g_intUserID, g_CompanyID, Me.ods, m_strMasterwhereclause, m_strMasterwhereclause2, -1)
        End If

        If Me.ods IsNot Nothing Then
            If Me.ods.Tables.Count = 0 Then Exit Sub

            Dim dvReport As DataView
            Dim dvManagerReport As New DataViewManager(Me.ods)
            dvReport = dvManagerReport.CreateDataView(Me.ods.Tables(0))

            Me.gc.DataSource = dvReport
            Me.gv.PopulateColumns(Me.ods.Tables(0))
            ' Report formatting runs before DoGridStandard, the same order as RS026, and no
            ' end-of-report label is set afterwards.
            Call Me.FormatReportgridViewRS036(Me.gv)
            Call Me.DoGridStandard(Me.gv)
        End If

    End Sub

#End Region

End Class

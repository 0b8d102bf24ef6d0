' Loads several stock-card reports into one shared grid, gc with view gv, and formats each for
' display. Every RunReport routine clears the view, builds a new DataSet and clsReports, and has a
' clsReports method fill the DataSet from oDB and owner using the caller's where clause. It then
' binds the first table to gc through a DataView, rebuilds the columns, and calls the matching
' FormatReportgridView routine. Those routines pass a per-report key, user ID and owner first to
' FormatGridColumns, then set number formats and footer sums, and call CustomisedGridLayoutStyle
' with the same key last. The grid, lblRemark and both fields are shared, so whatever a report
' leaves unset carries over from the report run before it.
Imports System.Data
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports clsMigrationTools
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraCharts
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports System.Web.Mail

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Replaced by a new instance on every run; it is used only for the fill call.
    ''' </summary>
    Private m_ObjGC As clsReports
    ''' <summary>
    ''' Holds the data of the most recent report; the DataView bound to gc reads from it until the
    ''' next run replaces it.
    ''' </summary>
    Private m_DSGC As DataSet

#Region "RS033-Good Reject Summary"
    ''' <summary>
    ''' The clause must not be Nothing, because Trim is called on it before anything else.
    ''' </summary>
    Public Sub RunReportRS033(ByRef m_strMasterwhereclause As String)
        ' Clearing columns and group summaries first stops the previous report's columns lingering
        ' and stops the group summary added below from piling up on reruns.
        Me.gv.Columns.Clear()
        Me.gv.GroupSummary.Clear()
        m_DSGC = Nothing
        m_DSGC = New DataSet
        m_ObjGC = New clsReports

        ' Both branches make the same call, so a blank clause reaches the fill method unchanged.
        If m_strMasterwhereclause.Trim() = String.Empty Then
            m_ObjGC.GetGoodsRejectSumm(oDB, owner, m_DSGC, m_strMasterwhereclause, -1)
        Else
            m_ObjGC.GetGoodsRejectSumm(oDB, owner, m_DSGC, m_strMasterwhereclause, -1)
        End If

        If Not m_DSGC Is Nothing Then
            ' If the fill produced no tables the routine stops here, leaving the columns cleared
            ' while gc keeps whatever data source it had before.
            If m_DSGC.Tables.Count = 0 Then
                Exit Sub
            End If
            Dim mView = New DataViewManager(m_DSGC)
            Dim myView As DataView

            ' Only the first table of the DataSet is shown; any further tables are ignored.
            myView = CType(mView.CreateDataView(m_DSGC.Tables(0)), DataView)
            gc.DataSource = myView
            ' Columns are regenerated from the table schema, which has to happen before formatting
            ' because the formatter finds columns by field name.
            gv.PopulateColumns(m_DSGC.Tables(0))
            FormatReportgridViewRS033(gv)
            Me.lblRemark.Visible = True
            Me.lblRemark.Text = "NOTE: No transaction details"
        End If
    End Sub
    Public Sub FormatReportgridViewRS033(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)
        ' Runs before the explicit formats below, so those settings are applied on top of whatever
        ' it sets.
        Call FormatGridColumns(maingridview, "eStockCardGoodsReject_Col", oUser.UserID, owner)
        GridBorderStyle("Draw")
        ' Columns are looked up by name and return Nothing when the result table lacks them, hence
        ' the guard before each change.
        If Not maingridview.Columns("Customer") Is Nothing Then
            maingridview.Columns("Customer").Visible = False
        End If
        If Not maingridview.Columns("CustomerCode") Is Nothing Then
            maingridview.Columns("CustomerCode").Visible = False
        End If
        ' Adds a sum of GrandTotal to each group row when the user groups the grid; the footer
        ' total below covers all rows.
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "GrandTotal", Nothing, "Total Good Reject   " & gCurrencySymbol & "#,###,###,###,###,###,##0.00")

        If Not maingridview.Columns("AmountBeforeGST") Is Nothing Then
            maingridview.Columns("AmountBeforeGST").DisplayFormat.FormatType = FormatType.Numeric
            ' A custom numeric pattern: 1234567.8 shows as the currency symbol followed by
            ' 1,234,567.80, and 0 shows as the symbol followed by 0.00.
            maingridview.Columns("AmountBeforeGST").DisplayFormat.FormatString = gCurrencySymbol & "#,###,###,###,###,###,##0.00"
        End If
        If Not maingridview.Columns("GoodReject") Is Nothing Then
            maingridview.Columns("GoodReject").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("GoodReject").DisplayFormat.FormatString = gCurrencySymbol & "#,###,###,###,###,###,##0.00"
        End If

        ' Column SummaryItem values only appear when the footer is shown.
        maingridview.OptionsView.ShowFooter = True
        If Not maingridview.Columns("GrandTotal") Is Nothing Then
            maingridview.Columns("GrandTotal").SummaryItem.FieldName = "GrandTotal"
            maingridview.Columns("GrandTotal").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("GrandTotal").SummaryItem.DisplayFormat = "Total Good Reject   " & gCurrencySymbol & "#,###,###,###,###,###,##0.00"
        End If

        ' Called last with the same key as FormatGridColumns, so its styling is applied after
        ' every format set above.
        Call CustomisedGridLayoutStyle(maingridview, "eStockCardGoodsReject_Col", oUser.UserID, owner)
    End Sub
#End Region

#Region "RS006-Customer Item Itemization"
    Public Sub RunReportRS006(ByRef m_strMasterwhereclause As String)
        Me.gv.Columns.Clear()
        Me.gv.GroupSummary.Clear()
        m_DSGC = Nothing
        m_DSGC = New DataSet
        m_ObjGC = New clsReports

        If m_strMasterwhereclause.Trim() = String.Empty Then
            m_ObjGC.GetSupplierItemTxn(oDB, owner, m_DSGC, m_strMasterwhereclause, -1)
        Else
            m_ObjGC.GetSupplierItemTxn(oDB, owner, m_DSGC, m_strMasterwhereclause, -1)
        End If

        If Not m_DSGC Is Nothing Then
            If m_DSGC.Tables.Count = 0 Then
                Exit Sub
            End If
            Dim mView = New DataViewManager(m_DSGC)
            Dim myView As DataView

            myView = CType(mView.CreateDataView(m_DSGC.Tables(0)), DataView)
            gc.DataSource = myView
            gv.PopulateColumns(m_DSGC.Tables(0))
            ' This path sets neither lblRemark nor OptionsBehavior.Editable, so both stay as the
            ' previous report left them.
            FormatReportgridViewRS006(gv)
        End If
    End Sub
    Public Sub FormatReportgridViewRS006(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)
        Call FormatGridColumns(maingridview, "eStockCardSupplierItemTxn_Col", oUser.UserID, owner)

        If Not maingridview.Columns("UnitPrice") Is Nothing Then
            ' Unit prices use the shared gUnitPriceFormat pattern instead of the fixed two-decimal
            ' money pattern.
            maingridview.Columns("UnitPrice").DisplayFormat.FormatType = FormatType.Custom
            maingridview.Columns("UnitPrice").DisplayFormat.FormatString = gUnitPriceFormat
        End If
        If Not maingridview.Columns("Currency") Is Nothing Then
            maingridview.Columns("Currency").DisplayFormat.FormatType = FormatType.Numeric
            ' Uses gMoneySymbol, while the RS033 formats use gCurrencySymbol.
            maingridview.Columns("Currency").DisplayFormat.FormatString = gMoneySymbol & "#,###,###,###,###,###,##0.00"
        End If
        If Not maingridview.Columns("TotalUnitPrice") Is Nothing Then
            maingridview.Columns("TotalUnitPrice").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("TotalUnitPrice").DisplayFormat.FormatString = gMoneySymbol & "#,###,###,###,###,###,##0.00"
        End If

        maingridview.OptionsView.ShowFooter = True
        If Not maingridview.Columns("TotalQty") Is Nothing Then
            ' The footer sums TotalQty over every row in the bound view, after any active filter.
            maingridview.Columns("TotalQty").SummaryItem.FieldName = "TotalQty"
            maingridview.Columns("TotalQty").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("TotalQty").SummaryItem.DisplayFormat = gMoneySymbol & "#,###,###,###,###,###,##0.00"
        End If

        Call CustomisedGridLayoutStyle(maingridview, "eStockCardSupplierItemTxn_Col", oUser.UserID, owner)
    End Sub
#End Region

#Region "RS012-Supplier Itemization"
    Public Sub RunReportRS012(ByRef m_strMasterwhereclause As String)
        Me.gv.Columns.Clear()
        Me.gv.GroupSummary.Clear()
        m_DSGC = Nothing
        m_DSGC = New DataSet
        m_ObjGC = New clsReports

        If m_strMasterwhereclause.Trim() = String.Empty Then
            m_ObjGC.GetItemSupplierTxn(oDB, owner, m_DSGC, m_strMasterwhereclause, -1)
        Else
            m_ObjGC.GetItemSupplierTxn(oDB, owner, m_DSGC, m_strMasterwhereclause, -1)
        End If

        If Not m_DSGC Is Nothing Then
            If m_DSGC.Tables.Count = 0 Then
                Exit Sub
            End If
            Dim mView = New DataViewManager(m_DSGC)
            Dim myView As DataView

            myView = CType(mView.CreateDataView(m_DSGC.Tables(0)), DataView)
            gc.DataSource = myView
            gv.PopulateColumns(m_DSGC.Tables(0))
            ' The same fill, bind and format sequence as RS006, only with a different fill method
            ' and layout key.
            FormatReportgridViewRS012(gv)
        End If
    End Sub
    Public Sub FormatReportgridViewRS012(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)
        Call FormatGridColumns(maingridview, "eStockCardItemSupplierTxn_Col", oUser.UserID, owner)

        If Not maingridview.Columns("UnitPrice") Is Nothing Then
            maingridview.Columns("UnitPrice").DisplayFormat.FormatType = FormatType.Custom
            maingridview.Columns("UnitPrice").DisplayFormat.FormatString = gUnitPriceFormat
        End If
        If Not maingridview.Columns("Currency") Is Nothing Then
            maingridview.Columns("Currency").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("Currency").DisplayFormat.FormatString = gMoneySymbol & "#,###,###,###,###,###,##0.00"
        End If
        If Not maingridview.Columns("TotalUnitPrice") Is Nothing Then
            maingridview.Columns("TotalUnitPrice").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("TotalUnitPrice").DisplayFormat.FormatString = gMoneySymbol & "#,###,###,###,###,###,##0.00"
        End If
        maingridview.OptionsView.ShowFooter = True
        If Not maingridview.Columns("TotalQty") Is Nothing Then
            maingridview.Columns("TotalQty").SummaryItem.FieldName = "TotalQty"
            maingridview.Columns("TotalQty").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("TotalQty").SummaryItem.DisplayFormat = gMoneySymbol & "#,###,###,###,###,###,##0.00"
        End If
        Call CustomisedGridLayoutStyle(maingridview, "eStockCardItemSupplierTxn_Col", oUser.UserID, owner)
        ' Hides any remark left by RS033 or RS005, and switches the view back to read-only in case
        ' RS005 made it editable.
        Me.lblRemark.Visible = False
        maingridview.OptionsBehavior.Editable = False
    End Sub
#End Region

#Region "RS005- Customer Master Maintenance "
    Public Sub RunReportRS005(ByRef m_strMasterwhereclause As String)
        Me.gv.Columns.Clear()
        Me.gv.GroupSummary.Clear()
        m_DSGC = Nothing
        m_DSGC = New DataSet
        m_ObjGC = New clsReports

        If m_strMasterwhereclause.Trim() = String.Empty Then
            m_ObjGC.GetCustomerMasterMainteneance(oDB, owner, m_DSGC, m_strMasterwhereclause, -1)
        Else
            m_ObjGC.GetCustomerMasterMainteneance(oDB, owner, m_DSGC, m_strMasterwhereclause, -1)
        End If

        If Not m_DSGC Is Nothing Then
            If m_DSGC.Tables.Count = 0 Then
                Exit Sub
            End If
            Dim mView = New DataViewManager(m_DSGC)
            Dim myView As DataView

            myView = CType(mView.CreateDataView(m_DSGC.Tables(0)), DataView)
            gc.DataSource = myView
            gv.PopulateColumns(m_DSGC.Tables(0))
            ' The remark is set after formatting, so it replaces whatever an earlier report left
            ' in lblRemark.
            FormatReportgridViewRS005(gv)
            Me.lblRemark.Visible = True
            Me.lblRemark.Text = "Note: Please key in company name in Last name"
        End If
    End Sub
    Public Sub FormatReportgridViewRS005(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)
        Call FormatGridColumns(maingridview, "eStockCardCustomerMasterMainteneance_Col", oUser.UserID, owner)
        ' Editor buttons are shown in cells all the time instead of only when a cell is focused.
        maingridview.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        ' Editing is enabled for the whole view, then narrowed by column. The loop locks every
        ' column first, so the single exception after it must come later or the loop would undo
        ' it.
        maingridview.OptionsBehavior.Editable = True
        Dim i As Int32 = 0
        For i = 0 To maingridview.Columns.Count - 1
            maingridview.Columns(i).OptionsColumn.AllowEdit = False
        Next
        ' The result table must contain CompanyName and CustomerKey, since these two lines index
        ' without the guards used elsewhere. Edits made here go into the DataView's table held in
        ' m_DSGC.
        maingridview.Columns("CompanyName").OptionsColumn.AllowEdit = True
        maingridview.Columns("CustomerKey").OptionsColumn.ReadOnly = True

        Call CustomisedGridLayoutStyle(maingridview, "eStockCardCustomerMasterMainteneance_Col", oUser.UserID, owner)
    End Sub
#End Region

#Region "RS007-Supplier Item Purchased"
    ''' <summary>
    ''' Takes a second clause that is passed through to GetCustomerItemTxn; only the master clause
    ''' is trimmed, so it alone must not be Nothing.
    ''' </summary>
    Public Sub RunReportRS007(ByRef m_strMasterwhereclause As String, ByRef m_strDetailwhereclause As String)
        Me.gv.Columns.Clear()
        Me.gv.GroupSummary.Clear()
        m_DSGC = Nothing
        m_DSGC = New DataSet
        m_ObjGC = New clsReports

        If m_strMasterwhereclause.Trim() = String.Empty Then
            m_ObjGC.GetCustomerItemTxn(oDB, owner, m_DSGC, m_strMasterwhereclause, m_strDetailwhereclause, -1)
        Else
            m_ObjGC.GetCustomerItemTxn(oDB, owner, m_DSGC, m_strMasterwhereclause, m_strDetailwhereclause, -1)
        End If

        If Not m_DSGC Is Nothing Then
            If m_DSGC.Tables.Count = 0 Then
                Exit Sub
            End If
            Dim mView = New DataViewManager(m_DSGC)
            Dim myView As DataView

            myView = CType(mView.CreateDataView(m_DSGC.Tables(0)), DataView)
            gc.DataSource = myView
            gv.PopulateColumns(m_DSGC.Tables(0))
            ' Formatting for this report goes through FormatReportgridViewRS007, and lblRemark is
            ' left as the previous report set it.
            FormatReportgridViewRS007(gv)
        End If
    End Sub
#End Region
End Class

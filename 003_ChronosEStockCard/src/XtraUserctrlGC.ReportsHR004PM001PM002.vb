' Loads report data into the control's main grid and formats it for an HR check-in/out report and
' the PM001 and PM002 reports. Each run method clears the grid columns and replaces the shared
' dsSource with a fresh DataSet. It then has clsReports fill that DataSet, binds a view of the
' first table, builds columns from that table, applies the report's formatting and sets the hint
' label. Each format method starts with FormatMainGridView and ends with SaiGridControlStyles,
' both called with the same layout key. In between, it changes only the columns that actually
' exist.
Option Strict Off

Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars
Imports DevExpress.XtraTreeList
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraPivotGrid.PivotGridFieldBase
Imports System.Object
Imports DevExpress.Data
Imports System.ComponentModel

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Holds the DataSet of the most recent run; each run discards it and creates a new one before
    ''' the report call fills it.
    ''' </summary>
    Private dsSource As DataSet

#Region "Forms\FormatReport"
    ''' <summary>
    ''' Uses the layout key "HRByCheckInOut". Every column change is guarded by a Nothing check, so
    ''' a result set without that column leaves the grid as it is.
    ''' </summary>
    Public Sub FormatReportgridViewHR004(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)
        FormatMainGridView(maingridview, "HRByCheckInOut", gc_User.UserID, gc_sysDB)

        If maingridview.Columns("CheckInSec") IsNot Nothing Then
            ' Shows only the time of day, so a value of 08:05:30 on any date displays as
            ' "08:05:30".
            maingridview.Columns("CheckInSec").DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
            maingridview.Columns("CheckInSec").DisplayFormat.FormatString = "HH:mm:ss"
        End If

        If maingridview.Columns("CheckOutSec") IsNot Nothing Then
            maingridview.Columns("CheckOutSec").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            ' The decimal count is concatenated into a composite format: with UserDefinedQty = 2
            ' the string becomes "{0:n2}", so 1234.5 displays as "1,234.50".
            maingridview.Columns("CheckOutSec").DisplayFormat.FormatString = "{0:n" & UserDefinedQty & "}"
        End If


        If maingridview.Columns("Duration") IsNot Nothing Then
            maingridview.Columns("Duration").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("Duration").DisplayFormat.FormatString = "{0:n" & UserDefinedUoMQty & "}"
        End If
        ' Styles are applied after the per-column formats, so they act on the finished columns.
        SaiGridControlStyles(maingridview, "HRByCheckInOut", gc_User.UserID, gc_sysDB)
    End Sub
#End Region

#Region "Forms\RunReport"
    Public Sub RunReportPM001(ByRef m_strMasterwhereclause As String)

        ' Columns are cleared first so that PopulateColumns later rebuilds them from the new table
        ' only.
        gv.Columns.Clear()
        dsSource = Nothing
        dsSource = New DataSet

        objReports = New clsReports

        If m_strMasterwhereclause.Trim = String.Empty Then
            ' Both branches pass the filter text through as given, together with -1. The call
            ' fills dsSource, which is already a new, empty DataSet.
            objReports.GetSalesOrderSummary(g_UserName, gc_sysDB, gc_User.UserID, dsSource, m_strMasterwhereclause, -1)
        Else
            objReports.GetSalesOrderSummary(g_UserName, gc_sysDB, gc_User.UserID, dsSource, m_strMasterwhereclause, -1)
        End If

        If dsSource IsNot Nothing Then
            ' With no tables the method returns before binding. The columns are already cleared,
            ' and the hint label is left unchanged.
            If dsSource.Tables.Count = 0 Then
                Exit Sub
            End If

            Dim vw As DataView
            Dim dm As New DataViewManager(dsSource)

            ' Only the first table is shown; any further tables returned in dsSource are ignored.
            vw = dm.CreateDataView(dsSource.Tables(0))
            gc.DataSource = vw

            ' Columns are generated from the table schema, so the format method finds them by
            ' their DataSet column names.
            gv.PopulateColumns(dsSource.Tables(0))
            FormatReportgridViewPM001(gv)
            lblRemark.Visible = True
            lblRemark.Text = "Select the Items and double click to change its UOM"

        End If

    End Sub

    ''' <summary>
    ''' Uses the layout key "BalancevaluationatFinalMovingAverage", which FormatMainGridView and
    ''' SaiGridControlStyles both receive.
    ''' </summary>
    Public Sub FormatReportgridViewPM001(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView)
        FormatMainGridView(maingridview, "BalancevaluationatFinalMovingAverage", gc_User.UserID, gc_sysDB)

        maingridview.GroupSummary.Clear()
        ' Each group row shows how many rows it holds, counted over ItemCode, for example "Item
        ' Count= 3".
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Count, "ItemCode", Nothing, "Item Count= {0}")

        DisableGridControlSorting("Posting Date")
        DisableGridControlSorting("Posting Time")
        DisableGridControlSorting("Doc No")
        DisableGridControlSorting("Document Type")
        DisableGridControlSorting("Item No")
        DisableGridControlSorting("Description")
        DisableGridControlSorting("Description 2")

        If maingridview.Columns("Src UOM") IsNot Nothing Then
            ' Hiding a column only removes it from display; its data stays in the bound view.
            maingridview.Columns("Src UOM").Visible = False
        End If

        If maingridview.Columns("Trans Date") IsNot Nothing Then
            maingridview.Columns("Trans Date").Visible = False
        End If

        If maingridview.Columns("Trans Time") IsNot Nothing Then
            maingridview.Columns("Trans Time").Visible = False
        End If

        If maingridview.Columns("Ref No") IsNot Nothing Then
            maingridview.Columns("Ref No").Visible = False
        End If

        If maingridview.Columns("Ref No 2") IsNot Nothing Then
            maingridview.Columns("Ref No 2").Visible = False
        End If


        If maingridview.Columns("G2") IsNot Nothing Then
            maingridview.Columns("G2").Visible = False
        End If

        If maingridview.Columns("G3") IsNot Nothing Then
            maingridview.Columns("G3").Visible = False
        End If

        If maingridview.Columns("G4") IsNot Nothing Then
            maingridview.Columns("G4").Visible = False
        End If

        If maingridview.Columns("Expiry Date") IsNot Nothing Then
            maingridview.Columns("Expiry Date").Visible = False
        End If

        If maingridview.Columns("User ID") IsNot Nothing Then
            maingridview.Columns("User ID").Visible = False
        End If

        If maingridview.Columns("Remark") IsNot Nothing Then
            maingridview.Columns("Remark").Visible = False
        End If


        If maingridview.Columns("Average Cost") IsNot Nothing Then

            maingridview.Columns("Average Cost").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            ' Both cost columns use the user's UoM decimal setting, the same setting used for
            ' quantities.
            maingridview.Columns("Average Cost").DisplayFormat.FormatString = "{0:n" & UserDefinedUoMQty & "}"

        End If

        If maingridview.Columns("Before Ave Cost") IsNot Nothing Then

            maingridview.Columns("Before Ave Cost").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            maingridview.Columns("Before Ave Cost").DisplayFormat.FormatString = "{0:n" & UserDefinedUoMQty & "}"

        End If

        If maingridview.Columns("Average Amount") IsNot Nothing Then

            maingridview.Columns("Average Amount").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            ' UserDefinedCost is used directly as a custom format string rather than as a decimal
            ' count.
            maingridview.Columns("Average Amount").DisplayFormat.FormatString = UserDefinedCost

        End If

        ' The footer must be on for the column summaries below to appear.
        maingridview.OptionsView.ShowFooter = True

        If maingridview.Columns("Balance Qty") IsNot Nothing Then

            ' The footer under Balance Qty sums the Src Qty field, not Balance Qty itself. For
            ' example, Src Qty values 5 and 3 show "8.00" when UserDefinedUoMQty is 2.
            maingridview.Columns("Balance Qty").SummaryItem.FieldName = ("Src Qty")
            maingridview.Columns("Balance Qty").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("Balance Qty").SummaryItem.DisplayFormat = ("{0:n" & UserDefinedUoMQty & "}")

        End If

        If maingridview.Columns("Total Ave Amount") IsNot Nothing Then

            ' Sums Average Amount under the Total Ave Amount column, always with two decimals
            ' regardless of user settings.
            maingridview.Columns("Total Ave Amount").SummaryItem.FieldName = ("Average Amount")
            maingridview.Columns("Total Ave Amount").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("Total Ave Amount").SummaryItem.DisplayFormat = "{0:n2}"


        End If

        SaiGridControlStyles(maingridview, "BalancevaluationatFinalMovingAverage", gc_User.UserID, gc_sysDB)

    End Sub

    ''' <summary>
    ''' Follows the same flow as RunReportPM001, but it fetches through GetPickingSummary, which
    ''' takes no user ID. It then formats with FormatReportgridViewPM002 and sets a different hint.
    ''' </summary>
    Public Sub RunReportPM002(ByRef m_strMasterwhereclause As String)

        gv.Columns.Clear()
        dsSource = Nothing
        dsSource = New DataSet

        objReports = New clsReports

        If m_strMasterwhereclause.Trim = String.Empty Then
            objReports.GetPickingSummary(g_UserName, gc_sysDB, dsSource, m_strMasterwhereclause, -1)
        Else
            objReports.GetPickingSummary(g_UserName, gc_sysDB, dsSource, m_strMasterwhereclause, -1)
        End If

        If dsSource IsNot Nothing Then
            ' An empty result returns before binding, just as in PM001.
            If dsSource.Tables.Count = 0 Then
                Exit Sub
            End If

            Dim vw As DataView
            Dim dm As New DataViewManager(dsSource)

            vw = dm.CreateDataView(dsSource.Tables(0))
            ' Binding happens before PopulateColumns, so the generated columns match the bound
            ' table.
            gc.DataSource = vw

            gv.PopulateColumns(dsSource.Tables(0))
            FormatReportgridViewPM002(gv)
            lblRemark.Visible = True
            lblRemark.Text = "Double click a row to view its details"

        End If

    End Sub
#End Region

End Class

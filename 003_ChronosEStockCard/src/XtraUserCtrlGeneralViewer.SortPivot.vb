' Configures a footer record count on a grid view, choosing the counted column and caption from a
' report key. SortPivot is the only method here: it matches the key against fixed names, sets a
' Count summary on that key's column and switches the footer on so the total shows. Unknown keys
' leave the view unchanged.
#Region "Imports"
Imports System.Windows.Forms
Imports System.Drawing
Imports Microsoft.VisualBasic
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraPivotGrid
Imports Chronos.BL
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList
Imports DevExpress.Data.PivotGrid
Imports DevExpress.XtraPivotGrid.Data
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports Chronos.EStockCard.Linq.Common
Imports System.Linq
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.UI
Imports Chronos.Report
Imports DevExpress.XtraReports.UI
Imports Chronos.EStockCardCustomReport
#End Region
Partial Public Class XtraUserCtrlGeneralViewer
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Custom Functions"

    ''' <summary>
    ''' Each recognised key needs its named column to already exist in objGV's Columns collection
    ''' before this runs, because the summary is set on that column directly.
    ''' </summary>
    Private Sub SortPivot(ByVal strSortBy As String, ByRef objGV As GridView)
        ' A missing or whitespace-only key means no report is selected, so the view keeps whatever
        ' footer settings it already has.
        If strSortBy Is Nothing Then Exit Sub
        If strSortBy.Trim() = String.Empty Then Exit Sub
        ' The key is matched without trimming, so a padded value such as " PV" passes the blank
        ' check but matches no case and changes nothing.
        Select Case strSortBy
            Case "CY"
                ' A Count summary tallies rows rather than column values. A grid showing 12 rows
                ' reads "Number of Chemical/Equipment : 12", and the {0:0} format prints it with
                ' no decimals.
                objGV.Columns("Count").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                objGV.Columns("Count").SummaryItem.DisplayFormat = "Number of Chemical/Equipment : {0:0}"
                ' Every branch ends by showing the footer, because a column's total summary is
                ' drawn only in the footer row.
                objGV.OptionsView.ShowFooter = True
            Case "PV"
                objGV.Columns("PVCount").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                objGV.Columns("PVCount").SummaryItem.DisplayFormat = "Total Item : {0:0}"
                objGV.OptionsView.ShowFooter = True
            Case "HRAcceptance"
                objGV.Columns("SubmissionDate").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                objGV.Columns("SubmissionDate").SummaryItem.DisplayFormat = "Total Items : {0:0}"
                objGV.OptionsView.ShowFooter = True
            ' These four keys share one branch. They count on StatusDate with the caption "Count :
            ' n".
            Case "OtPipe", "Acceptance", "Wmr", "OtItem"
                objGV.Columns("StatusDate").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                objGV.Columns("StatusDate").SummaryItem.DisplayFormat = "Count : {0:0}"

                objGV.OptionsView.ShowFooter = True
            ' PftReport counts on instDT instead of StatusDate, so its grid must carry that
            ' column.
            Case "PftReport"
                objGV.Columns("instDT").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                objGV.Columns("instDT").SummaryItem.DisplayFormat = "Total Items : {0:0}"
                objGV.OptionsView.ShowFooter = True
            ' FCA through VMI repeat the StatusDate count and "Count : n" caption of the shared
            ' branch above, each in its own case.
            Case "FCA"
                objGV.Columns("StatusDate").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                objGV.Columns("StatusDate").SummaryItem.DisplayFormat = "Count : {0:0}"
                objGV.OptionsView.ShowFooter = True
            Case "Health"
                objGV.Columns("StatusDate").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                objGV.Columns("StatusDate").SummaryItem.DisplayFormat = "Count : {0:0}"
                objGV.OptionsView.ShowFooter = True
            Case "Inspector"
                objGV.Columns("StatusDate").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                objGV.Columns("StatusDate").SummaryItem.DisplayFormat = "Count : {0:0}"
                objGV.OptionsView.ShowFooter = True
            Case "OtApprover"
                objGV.Columns("StatusDate").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                objGV.Columns("StatusDate").SummaryItem.DisplayFormat = "Count : {0:0}"
                objGV.OptionsView.ShowFooter = True
            Case "OtWelder"
                objGV.Columns("StatusDate").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                objGV.Columns("StatusDate").SummaryItem.DisplayFormat = "Count : {0:0}"
                objGV.OptionsView.ShowFooter = True
            Case "PQ"
                objGV.Columns("StatusDate").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                objGV.Columns("StatusDate").SummaryItem.DisplayFormat = "Count : {0:0}"
                objGV.OptionsView.ShowFooter = True
            Case "VMI"
                objGV.Columns("StatusDate").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                objGV.Columns("StatusDate").SummaryItem.DisplayFormat = "Count : {0:0}"
                objGV.OptionsView.ShowFooter = True
        End Select

    End Sub

#End Region

End Class

' Fills a report tree for the stock take module and opens whichever report the user picks from it.
' LoadDevReport clears tvreport and adds one top-level node for each report the current user is
' allowed to see. Each node's text and tooltip are the display name returned by the shared report
' list's RenameText. Clicking a node's label or pressing Enter turns that display text back into a
' report tag through a fresh XtraFrmReportList, then hands the tag and the text to the main form
' to open as a tab. The click path first compares the tag with pReportTitle and refreshes the
' current report instead when they match.
Imports DevExpress.Utils.Design
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraEditors
Partial Public Class XtraUserctrlStkTake
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Tag of the report this control is showing; the click handler compares it with the clicked
    ''' node's tag to choose between opening a tab and refreshing in place.
    ''' </summary>
    Private pReportTitle As String
#Region "Enum"
    ''' <summary>
    ''' Private set of named reporting periods, running from a single day up to a year, with Custom
    ''' as the last member.
    ''' </summary>
    Private Enum Range
        Today
        Yesterday
        ThisWeek
        ThisWeekToDate
        LastWeek
        Last7Days
        ThisMonth
        ThisMonthToDate
        LastMonth
        ThisQuarter
        ThisQuarterToDate
        LastQuarter
        ThisYear
        ThisYearToDate
        LastYear
        Custom
    End Enum

#End Region

#Region "Reports"

#Region "LoadReports"

    ''' <summary>
    ''' Rebuilds tvreport from the module name and the current user's privilege codes. The result is
    ''' a flat list of nodes with no children, one for each allowed report.
    ''' </summary>
    Private Sub LoadDevReport(ByRef pModuleReportName As String)
        ' Clearing first means a repeated call never duplicates nodes, and a module name that
        ' matches no case leaves the tree empty.
        tvreport.Nodes.Clear()
        Select Case pModuleReportName
            ' Only the StockTake module name is handled; the comparison is against the enum
            ' member's name as a string, so the caller must pass exactly that text.
            Case clsUserRight.EnumModuleReportList.StockTake.ToString
                ' Every block below follows this pattern: the privilege code checked is the enum
                ' name of the report, and the node is added only when it is allowed. Node order
                ' follows block order, so a user allowed only StockCard and CycleCountSummary gets
                ' exactly those two nodes, StockCard first.
                If mdlPrivilegesFunctions.User.IsPrivilegesCodeAllowed(clsUserRight.EnumModuleReportList.InventoryOverview.ToString()) Then
                    ' Nodes.Add returns the new TreeNode, so its ToolTipText can be set in the
                    ' same statement; the tooltip is the same renamed text as the label.
                    tvreport.Nodes.Add(mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryOverview.ToString)).ToolTipText = mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryOverview.ToString)
                End If
                If mdlPrivilegesFunctions.User.IsPrivilegesCodeAllowed(clsUserRight.EnumModuleReportList.InventoryBalanceSummary.ToString()) Then
                    tvreport.Nodes.Add(mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryBalanceSummary.ToString)).ToolTipText = mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryBalanceSummary.ToString)
                End If
                If mdlPrivilegesFunctions.User.IsPrivilegesCodeAllowed(clsUserRight.EnumModuleReportList.InventoryBalanceDetailsByItem.ToString()) Then
                    tvreport.Nodes.Add(mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryBalanceDetailsByItem.ToString)).ToolTipText = mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryBalanceDetailsByItem.ToString)
                End If
                If mdlPrivilegesFunctions.User.IsPrivilegesCodeAllowed(clsUserRight.EnumModuleReportList.InventoryBalanceDetailsByLocation.ToString()) Then
                    tvreport.Nodes.Add(mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryBalanceDetailsByLocation.ToString)).ToolTipText = mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryBalanceDetailsByLocation.ToString)
                End If
                If mdlPrivilegesFunctions.User.IsPrivilegesCodeAllowed(clsUserRight.EnumModuleReportList.InventoryAgingByQty.ToString()) Then
                    tvreport.Nodes.Add(mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryAgingByQty.ToString)).ToolTipText = mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryAgingByQty.ToString)
                End If
                If mdlPrivilegesFunctions.User.IsPrivilegesCodeAllowed(clsUserRight.EnumModuleReportList.InventoryAgingByCost.ToString()) Then
                    tvreport.Nodes.Add(mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryAgingByCost.ToString)).ToolTipText = mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryAgingByCost.ToString)
                End If
                If mdlPrivilegesFunctions.User.IsPrivilegesCodeAllowed(clsUserRight.EnumModuleReportList.InventoryHoldingSummary.ToString()) Then
                    tvreport.Nodes.Add(mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryHoldingSummary.ToString)).ToolTipText = mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryHoldingSummary.ToString)
                End If
                If mdlPrivilegesFunctions.User.IsPrivilegesCodeAllowed(clsUserRight.EnumModuleReportList.InventoryMonthEndSummary.ToString()) Then
                    tvreport.Nodes.Add(mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryMonthEndSummary.ToString)).ToolTipText = mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryMonthEndSummary.ToString)
                End If
                ' Daily inventory is checked here, after the month-end summary, so it appears
                ' below it in the tree.
                If mdlPrivilegesFunctions.User.IsPrivilegesCodeAllowed(clsUserRight.EnumModuleReportList.DailyInventory.ToString()) Then
                    tvreport.Nodes.Add(mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.DailyInventory.ToString)).ToolTipText = mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.DailyInventory.ToString)
                End If
                If mdlPrivilegesFunctions.User.IsPrivilegesCodeAllowed(clsUserRight.EnumModuleReportList.StockCard.ToString()) Then
                    tvreport.Nodes.Add(mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.StockCard.ToString)).ToolTipText = mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.StockCard.ToString)
                End If
                If mdlPrivilegesFunctions.User.IsPrivilegesCodeAllowed(clsUserRight.EnumModuleReportList.InventoryAdjustmentSummary.ToString()) Then
                    tvreport.Nodes.Add(mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryAdjustmentSummary.ToString)).ToolTipText = mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryAdjustmentSummary.ToString)
                End If
                If mdlPrivilegesFunctions.User.IsPrivilegesCodeAllowed(clsUserRight.EnumModuleReportList.GoodsMovementDetails.ToString()) Then
                    tvreport.Nodes.Add(mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.GoodsMovementDetails.ToString)).ToolTipText = mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.GoodsMovementDetails.ToString)
                End If
                ' The lock/unlock and locked-item reports come next, ahead of shelf-life, transfer
                ' and cycle-count reports.
                If mdlPrivilegesFunctions.User.IsPrivilegesCodeAllowed(clsUserRight.EnumModuleReportList.LockUnlockTxnSummary.ToString()) Then
                    tvreport.Nodes.Add(mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.LockUnlockTxnSummary.ToString)).ToolTipText = mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.LockUnlockTxnSummary.ToString)
                End If
                If mdlPrivilegesFunctions.User.IsPrivilegesCodeAllowed(clsUserRight.EnumModuleReportList.ItemLockedSummary.ToString()) Then
                    tvreport.Nodes.Add(mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.ItemLockedSummary.ToString)).ToolTipText = mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.ItemLockedSummary.ToString)
                End If
                If mdlPrivilegesFunctions.User.IsPrivilegesCodeAllowed(clsUserRight.EnumModuleReportList.LockUnlockTxnDetails.ToString()) Then
                    tvreport.Nodes.Add(mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.LockUnlockTxnDetails.ToString)).ToolTipText = mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.LockUnlockTxnDetails.ToString)
                End If
                If mdlPrivilegesFunctions.User.IsPrivilegesCodeAllowed(clsUserRight.EnumModuleReportList.ItemShelflifeSummary.ToString()) Then
                    tvreport.Nodes.Add(mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.ItemShelflifeSummary.ToString)).ToolTipText = mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.ItemShelflifeSummary.ToString)
                End If
                If mdlPrivilegesFunctions.User.IsPrivilegesCodeAllowed(clsUserRight.EnumModuleReportList.StockTransferSummary.ToString()) Then
                    tvreport.Nodes.Add(mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.StockTransferSummary.ToString)).ToolTipText = mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.StockTransferSummary.ToString)
                End If
                If mdlPrivilegesFunctions.User.IsPrivilegesCodeAllowed(clsUserRight.EnumModuleReportList.StockTransferDetail.ToString()) Then
                    tvreport.Nodes.Add(mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.StockTransferDetail.ToString)).ToolTipText = mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.StockTransferDetail.ToString)
                End If
                If mdlPrivilegesFunctions.User.IsPrivilegesCodeAllowed(clsUserRight.EnumModuleReportList.CycleCountSummary.ToString()) Then
                    tvreport.Nodes.Add(mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.CycleCountSummary.ToString)).ToolTipText = mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.CycleCountSummary.ToString)
                End If
                If mdlPrivilegesFunctions.User.IsPrivilegesCodeAllowed(clsUserRight.EnumModuleReportList.CycleCountStatisticsByItem.ToString()) Then
                    tvreport.Nodes.Add(mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.CycleCountStatisticsByItem.ToString)).ToolTipText = mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.CycleCountStatisticsByItem.ToString)
                End If
                If mdlPrivilegesFunctions.User.IsPrivilegesCodeAllowed(clsUserRight.EnumModuleReportList.CycleCountStatisticsByTxn.ToString()) Then
                    tvreport.Nodes.Add(mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.CycleCountStatisticsByTxn.ToString)).ToolTipText = mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.CycleCountStatisticsByTxn.ToString)
                End If
                If mdlPrivilegesFunctions.User.IsPrivilegesCodeAllowed(clsUserRight.EnumModuleReportList.InventoryEmptyLocation.ToString()) Then
                    tvreport.Nodes.Add(mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryEmptyLocation.ToString)).ToolTipText = mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryEmptyLocation.ToString)
                End If
                ' Last block, so this report is always the bottom node when allowed; a new report
                ' added after it will appear at the end of the list.
                If mdlPrivilegesFunctions.User.IsPrivilegesCodeAllowed(clsUserRight.EnumModuleReportList.InventoryLocationQuantity.ToString()) Then
                    tvreport.Nodes.Add(mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryLocationQuantity.ToString)).ToolTipText = mdlUserCurrentInfo.LoadXtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryLocationQuantity.ToString)
                End If
        End Select
    End Sub

#End Region

#Region "TreeView"

    ''' <summary>
    ''' Opens the report whose label was clicked, or refreshes it when it is already the one shown,
    ''' then tells the main form which node was clicked.
    ''' </summary>
    Private Sub tvreport_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvreport.MouseClick
        Dim hitInfo As TreeViewHitTestInfo = tvreport.HitTest(e.X, e.Y)
        ' HitTest at the mouse position lets only a hit on the label text count; clicks on the
        ' indent, the expand button or blank space do nothing.
        If hitInfo.Location = TreeViewHitTestLocations.Label AndAlso hitInfo.Node IsNot Nothing Then
            ' The node is selected explicitly so the highlight matches the click before the report
            ' is opened.
            tvreport.SelectedNode = hitInfo.Node
            ' The wait cursor stays on while the tab is opened or the report is refreshed, and is
            ' reset just after.
            Me.Cursor = Cursors.WaitCursor
            ' A new XtraFrmReportList is created on each click, only to use its tag helpers below.
            Dim frmReportList As New XtraFrmReportList
            Dim reportName As String = hitInfo.Node.Text.Trim
            If reportName.Contains("") Then
                reportName = reportName.Replace("", "")
            End If
            If reportName.Contains("") Then
                reportName = reportName.Replace("", "")
            End If
            If reportName.Contains("") Then
                reportName = reportName.Replace("", "")
            End If
            ' The display name goes through AssignReportSubGroupAndTag and then CutStringForTag,
            ' giving the tag that identifies the report to the main form and to pReportTitle.
            Dim reportTag As String = frmReportList.CutStringForTag(frmReportList.AssignReportSubGroupAndTag(reportName))
            ' A differing tag means another report was picked and a tab request is made; an equal
            ' tag means this report is already shown.
            If Not pReportTitle.Equals(reportTag) Then
                ' The tag selects the report, while the untrimmed display name, trimmed here, is
                ' passed on as the visible title.
                mdlPrivilegesFunctions.MainForm.CallMenuReportToTab("", reportTag, hitInfo.Node.Text.Trim, False, False, "", True)
            Else
                ' Same report as the one shown, so it is reloaded in place instead of opening
                ' another tab.
                RefreshCurrentReport(Me, Nothing)
            End If
            Me.Cursor = Cursors.Default
            ' Runs after the cursor is reset, passing the tree and a resource string to the main
            ' form for node-click handling.
            mdlPrivilegesFunctions.MainForm.SetClickNodeOnName(tvreport, My.Resources.String_FrmMain_tvReport_Node2_nd33_Text)
        End If
    End Sub

    ''' <summary>
    ''' Keyboard counterpart of the click handler: Enter toggles a node that has children and then
    ''' opens the selected node's report.
    ''' </summary>
    Private Sub tvreport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tvreport.KeyDown
        If e.KeyCode = Keys.Return AndAlso tvreport.SelectedNode IsNot Nothing Then
            ' GetNodeCount(True) counts all descendants; nodes added by LoadDevReport have none,
            ' so for them this toggle is skipped.
            If tvreport.SelectedNode.GetNodeCount(True) > 0 Then
                If Not tvreport.SelectedNode.IsExpanded Then
                    tvreport.SelectedNode.Expand()
                Else
                    ' Collapse(True) folds only this node and leaves each child's own expanded
                    ' state as it was.
                    tvreport.SelectedNode.Collapse(True)
                End If
            End If
            ' The report is opened after any toggle, so Enter on a parent node both toggles it and
            ' requests a report for its text.
            Me.Cursor = Cursors.WaitCursor
            Dim frmReportList As New XtraFrmReportList
            Dim reportName As String = tvreport.SelectedNode.Text.Trim
            If reportName.Contains("") Then
                reportName = reportName.Replace("", "")
            End If
            If reportName.Contains("") Then
                reportName = reportName.Replace("", "")
            End If
            If reportName.Contains("") Then
                reportName = reportName.Replace("", "")
            End If
            ' Same name-to-tag conversion as the click path, using the selected node rather than a
            ' hit-tested one.
            Dim reportTag As String = frmReportList.CutStringForTag(frmReportList.AssignReportSubGroupAndTag(reportName))
            ' Unlike the click handler, there is no comparison with pReportTitle and no node-click
            ' call to the main form; a tab request is always made.
            mdlPrivilegesFunctions.MainForm.CallMenuReportToTab("", reportTag, tvreport.SelectedNode.Text.Trim, False, False, "", True)
            Me.Cursor = Cursors.Default
        End If
    End Sub

#End Region

#End Region

End Class

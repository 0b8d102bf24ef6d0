' Builds and drives the report list shown in the month-end control's tree view. FillReportToTree
' rebuilds the tree for a category, adding one root node for each inventory report that the
' current account's privileges allow. Clicking a node label or pressing Enter strips the same
' three marker strings from the node text and turns the result into a report tag. The shared MDI
' event object then opens that report in a tab. The click path first compares the tag with
' dateRangeTag and, on a match, runs GetDateRangeClick instead; the Enter path always opens a tab.
Imports DevExpress.XtraReports.UI
Imports System.IO.IsolatedStorage

Partial Public Class XtraUserCtrlMonthEnd
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Holds the tag that tvreport_MouseClick compares against the tag derived from a clicked node;
    ''' a match sends the click to GetDateRangeClick rather than opening a tab. It is read with an
    ''' instance Equals call, so it has to be assigned before the first label click.
    ''' </summary>
    Private dateRangeTag As String

    ''' <summary>
    ''' Members run from single days through week, month, quarter and year spans, with Custom last.
    ''' The underlying values follow declaration order, so inserting a member shifts the number of
    ''' every member after it.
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

    ''' <summary>
    ''' Always empties the tree first, so any category other than the month-end resource string
    ''' leaves it empty. For that category, reports are added as root nodes in the fixed order
    ''' below, each only if gv_PrvReportAccount allows its privilege code. An account with none of
    ''' these codes gets an empty tree. category is passed ByRef but is never assigned here.
    ''' </summary>
    Private Sub FillReportToTree(ByRef category As String)
        tvreport.Nodes.Clear()

        Select Case category
            ' The category must equal this resource text for any node to appear.
            Case My.Resources.String_FrmMain_tvReport_Node1_nd4_Text
                ' Every block follows one pattern: test one privilege code by its enum name, then
                ' add a root node. Nodes.Add returns the new node, whose ToolTipText gets the same
                ' RenameText result in the same statement. The click and Enter handlers later
                ' derive the report tag from this node text.
                If GlobalVariables.gv_PrvReportAccount.IsPrivilegesCodeAllowed(enumPrivilegesCode.PRV_INV_MEND_V.ToString()) Then
                    tvreport.Nodes.Add(XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryOverview.ToString())).ToolTipText = XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryOverview.ToString()) 'Inventory Overview
                End If
                If GlobalVariables.gv_PrvReportAccount.IsPrivilegesCodeAllowed(enumPrivilegesCode.PRV_INV_MEND_BALSUM_R.ToString()) Then
                    tvreport.Nodes.Add(XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryBalanceSummary.ToString())).ToolTipText = XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryBalanceSummary.ToString()) 'InventoryBalanceSummary
                End If
                If GlobalVariables.gv_PrvReportAccount.IsPrivilegesCodeAllowed(enumPrivilegesCode.PRV_INV_MEND_BALDET_ITEM_R.ToString()) Then
                    tvreport.Nodes.Add(XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryBalanceDetailsByItem.ToString())).ToolTipText = XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryBalanceDetailsByItem.ToString()) 'Inventory Balance Details By Item
                End If
                If GlobalVariables.gv_PrvReportAccount.IsPrivilegesCodeAllowed(enumPrivilegesCode.PRV_INV_MEND_BALDET_LOC_R.ToString()) Then
                    tvreport.Nodes.Add(XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryBalanceDetailsByLocation.ToString())).ToolTipText = XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryBalanceDetailsByLocation.ToString()) 'Inventory Balance Details By Location
                End If
                If GlobalVariables.gv_PrvReportAccount.IsPrivilegesCodeAllowed(enumPrivilegesCode.PRV_INV_MEND_AGEQTY_R.ToString()) Then
                    tvreport.Nodes.Add(XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryAgingByQty.ToString())).ToolTipText = XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryAgingByQty.ToString()) 'Inventory Aging By Qty
                End If
                If GlobalVariables.gv_PrvReportAccount.IsPrivilegesCodeAllowed(enumPrivilegesCode.PRV_INV_MEND_AGECOST_R.ToString()) Then
                    tvreport.Nodes.Add(XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryAgingByCost.ToString())).ToolTipText = XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryAgingByCost.ToString()) 'Inventory Aging By Cost
                End If
                If GlobalVariables.gv_PrvReportAccount.IsPrivilegesCodeAllowed(enumPrivilegesCode.PRV_INV_MEND_HOLDSUM_R.ToString()) Then
                    tvreport.Nodes.Add(XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryHoldingSummary.ToString())).ToolTipText = XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryHoldingSummary.ToString()) 'Inventory Holding Summary
                End If
                If GlobalVariables.gv_PrvReportAccount.IsPrivilegesCodeAllowed(enumPrivilegesCode.PRV_INV_MEND_INVMENDSUM_R.ToString()) Then
                    tvreport.Nodes.Add(XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryMonthEndSummary.ToString())).ToolTipText = XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryMonthEndSummary.ToString()) 'Inventory InventoryMonthEndSummary
                End If
                If GlobalVariables.gv_PrvReportAccount.IsPrivilegesCodeAllowed(enumPrivilegesCode.PRV_INV_MEND_DAILY_INV_R.ToString()) Then
                    tvreport.Nodes.Add(XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.DailyInventory.ToString())).ToolTipText = XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.DailyInventory.ToString()) 'DailyInventory
                End If
                If GlobalVariables.gv_PrvReportAccount.IsPrivilegesCodeAllowed(enumPrivilegesCode.PRV_INV_MEND_SC_R.ToString()) Then
                    tvreport.Nodes.Add(XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.StockCard.ToString())).ToolTipText = XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.StockCard.ToString()) 'StockCard
                End If
                If GlobalVariables.gv_PrvReportAccount.IsPrivilegesCodeAllowed(enumPrivilegesCode.PRV_INV_MEND_INMOV_R.ToString()) Then
                    tvreport.Nodes.Add(XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryAdjustmentSummary.ToString())).ToolTipText = XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryAdjustmentSummary.ToString()) 'InventoryAdjustmentSummary
                End If
                If GlobalVariables.gv_PrvReportAccount.IsPrivilegesCodeAllowed(enumPrivilegesCode.PRV_INV_MEND_GDSMRODET_R.ToString()) Then
                    tvreport.Nodes.Add(XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.GoodsMovementDetails.ToString())).ToolTipText = XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.GoodsMovementDetails.ToString()) 'GoodsMovementDetails
                End If
                If GlobalVariables.gv_PrvReportAccount.IsPrivilegesCodeAllowed(enumPrivilegesCode.PRV_INV_MEND_SLIFESUM_R.ToString()) Then
                    tvreport.Nodes.Add(XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.ItemShelflifeSummary.ToString())).ToolTipText = XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.ItemShelflifeSummary.ToString()) 'ShelfLifeSummary
                End If
                If GlobalVariables.gv_PrvReportAccount.IsPrivilegesCodeAllowed(enumPrivilegesCode.PRV_INV_MEND_STOTRSF_R.ToString()) Then
                    tvreport.Nodes.Add(XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.StockTransferSummary.ToString())).ToolTipText = XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.StockTransferSummary.ToString()) 'StockTransfer Summary
                End If
                If GlobalVariables.gv_PrvReportAccount.IsPrivilegesCodeAllowed(enumPrivilegesCode.PRV_INV_MEND_STOTRSFDET_R.ToString()) Then
                    tvreport.Nodes.Add(XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.StockTransferDetail.ToString())).ToolTipText = XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.StockTransferDetail.ToString()) 'StockTransfer Detail
                End If
                If GlobalVariables.gv_PrvReportAccount.IsPrivilegesCodeAllowed(enumPrivilegesCode.PRV_INV_MEND_CYCSUM_R.ToString()) Then
                    tvreport.Nodes.Add(XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.CycleCountSummary.ToString())).ToolTipText = XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.CycleCountSummary.ToString()) 'CycleCount Summary
                End If
                If GlobalVariables.gv_PrvReportAccount.IsPrivilegesCodeAllowed(enumPrivilegesCode.PRV_INV_MEND_CCITEM_R.ToString()) Then
                    tvreport.Nodes.Add(XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.CycleCountStatisticsByItem.ToString())).ToolTipText = XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.CycleCountStatisticsByItem.ToString()) 'CycleCountStatisticsByItem
                End If
                If GlobalVariables.gv_PrvReportAccount.IsPrivilegesCodeAllowed(enumPrivilegesCode.PRV_INV_MEND_CCTXN_R.ToString()) Then
                    tvreport.Nodes.Add(XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.CycleCountStatisticsByTxn.ToString())).ToolTipText = XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.CycleCountStatisticsByTxn.ToString()) 'CycleCountStatisticsByTxn
                End If
                If GlobalVariables.gv_PrvReportAccount.IsPrivilegesCodeAllowed(enumPrivilegesCode.PRV_INV_MEND_LOCEMPTY_V.ToString()) Then
                    tvreport.Nodes.Add(XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryEmptyLocation.ToString())).ToolTipText = XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryEmptyLocation.ToString()) 'Inventory Empty Location
                End If
                If GlobalVariables.gv_PrvReportAccount.IsPrivilegesCodeAllowed(enumPrivilegesCode.PRV_INV_MEND_LOCQTY_V.ToString()) Then
                    tvreport.Nodes.Add(XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryLocationQuantity.ToString())).ToolTipText = XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.InventoryLocationQuantity.ToString()) 'Inventory Location Quantity
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Opens the report behind a clicked node label, or hands the click to GetDateRangeClick when
    ''' the node's tag equals dateRangeTag.
    ''' </summary>
    Private Sub tvreport_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvreport.MouseClick
        Dim ht As System.Windows.Forms.TreeViewHitTestInfo = Me.tvreport.HitTest(e.X, e.Y)

        ' Only hits on the node text count; clicks on the expand glyph, the indent or empty space
        ' fall through and do nothing.
        If ht.Location = TreeViewHitTestLocations.Label Then
            If Not ht.Node Is Nothing Then
                ' Selecting the node before anything else keeps the highlight on the report being
                ' opened. It also sets the SelectedNode that the Enter handler reads.
                tvreport.SelectedNode = ht.Node
                Me.Cursor = Cursors.WaitCursor

                ' This local variable shadows the form type's name, so the method calls below go
                ' through this new instance.
                Dim XtraFrmReportList As New XtraFrmReportList
                Dim reportText = ht.Node.Text.Trim()

                ' Each marker is removed wherever it appears, so a node text such as "X" plus the
                ' gc_Revise marker becomes "X" before the lookup. Only this cleaned text feeds the
                ' tag lookup.
                If reportText.Contains(GlobalVariables.gc_TreeViewToolTip) Then
                    reportText = reportText.Replace(GlobalVariables.gc_TreeViewToolTip, "")
                End If

                If reportText.Contains(GlobalVariables.gc_AppStoreCode) Then
                    reportText = reportText.Replace(GlobalVariables.gc_AppStoreCode, "")
                End If

                If reportText.Contains(GlobalVariables.gc_Revise) Then
                    reportText = reportText.Replace(GlobalVariables.gc_Revise, "")
                End If

                ' The cleaned name goes through AssignReportSubGroupAndTag, and that result goes
                ' through CutStringForTag. The final string is both the value compared with
                ' dateRangeTag and the tag sent to CallMenuReportToTab.
                Dim CrystalReportListTag As String = XtraFrmReportList.CutStringForTag(XtraFrmReportList.AssignReportSubGroupAndTag(reportText))
                Dim reportTag As String
                Dim reportNameText As String

                ' A tag that differs from dateRangeTag opens a tab under the fixed report tag
                ' "DateRangeReport". An equal tag skips the tab and runs GetDateRangeClick
                ' instead.
                If Me.dateRangeTag.Equals(CrystalReportListTag) = False Then
                    reportTag = "DateRangeReport"
                    ' The display name is the raw trimmed node text with any markers still in it;
                    ' only the tag is built from the cleaned text.
                    reportNameText = ht.Node.Text.Trim()

                    ' The trailing literals False, False, "" and True match the Enter handler's
                    ' call exactly, so both paths open a tab with the same settings.
                    GlobalVariables.gv_InvokeMDIEventObject.CallMenuReportToTab(reportTag, _
                                                                               CrystalReportListTag, _
                                                                               reportNameText, _
                                                                               False, _
                                                                               False, _
                                                                               "", _
                                                                               True)

                Else
                    ' Me is passed as the sender and Nothing as the event arguments, so any use
                    ' GetDateRangeClick makes of its arguments sees Nothing.
                    GetDateRangeClick(Me, Nothing)
                End If

                ' The cursor is restored after either branch has run.
                Me.Cursor = Cursors.Default
                ' This runs after both branches and passes the tree with a fixed resource node
                ' name. The Enter handler does not make this call.
                GlobalVariables.gv_InvokeMDIEventObject.SetClickNodeOnName(tvreport, My.Resources.String_FrmMain_tvReport_Node0_nd31_Text)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Lets the keyboard open reports. Enter on a selected node first toggles it if it has
    ''' descendants, then always opens a tab for the node's text.
    ''' </summary>
    Private Sub tvreport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tvreport.KeyDown

        If e.KeyCode = Keys.Enter AndAlso tvreport.SelectedNode IsNot Nothing Then
            ' GetNodeCount(True) counts descendants at every depth. FillReportToTree adds only
            ' root nodes without children, so for those nodes this toggle does nothing.
            If tvreport.SelectedNode.GetNodeCount(True) > 0 Then
                If tvreport.SelectedNode.IsExpanded = False Then
                    tvreport.SelectedNode.Expand()
                Else
                    ' Collapse(True) leaves the expanded state of the child nodes as it was, so
                    ' re-expanding restores the deeper levels.
                    tvreport.SelectedNode.Collapse(True)
                End If
            End If

            ' The cursor stays on wait while the tag is derived and the tab is requested.
            Me.Cursor = Cursors.WaitCursor

            Dim XtraFrmReportList As New XtraFrmReportList
            ' The text is cleaned the same way as in the click handler, but no dateRangeTag check
            ' follows. Enter always opens a tab, even for a node whose tag would route a click to
            ' GetDateRangeClick.
            Dim reportText = tvreport.SelectedNode.Text.Trim()

            If reportText.Contains(GlobalVariables.gc_TreeViewToolTip) Then
                reportText = reportText.Replace(GlobalVariables.gc_TreeViewToolTip, "")
            End If

            If reportText.Contains(GlobalVariables.gc_AppStoreCode) Then
                reportText = reportText.Replace(GlobalVariables.gc_AppStoreCode, "")
            End If

            If reportText.Contains(GlobalVariables.gc_Revise) Then
                reportText = reportText.Replace(GlobalVariables.gc_Revise, "")
            End If

            Dim CrystalReportListTag As String = XtraFrmReportList.CutStringForTag(XtraFrmReportList.AssignReportSubGroupAndTag(reportText))
            ' The fixed report tag matches the click path's tab branch.
            Dim reportTag As String = "DateRangeReport"

            GlobalVariables.gv_InvokeMDIEventObject.CallMenuReportToTab(reportTag, _
                                                                       CrystalReportListTag, _
                                                                       tvreport.SelectedNode.Text.Trim(), _
                                                                       False, _
                                                                       False, _
                                                                       "", _
                                                                       True)
            ' Unlike the click path, the tree's clicked node is not reported to the MDI object
            ' afterwards.
            Me.Cursor = Cursors.Default
        End If

    End Sub

End Class

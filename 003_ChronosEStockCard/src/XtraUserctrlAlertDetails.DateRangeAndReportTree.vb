' Lets the user pick a report date range and another report from the alert group, and sets up the
' grids and range selector when the control loads. Choosing a preset in cbRange writes both date
' editors, and each of the six date-editor handlers reads both editors, builds a range string with
' DateUtil.GetDateRange and passes it to ShowReport. The load routine fills cbRange and selects
' Last7Days by default, attaches shared drag and column-width handlers to the three grid views,
' and fills tvreport with the alert reports the current user is allowed to see. A click or Enter
' on a tree node turns the node text into a tag and either opens that report through frmMain or
' reloads this control.
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports Chronos.EStockCard.clsCurrentUser
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Menu

Partial Public Class XtraUserctrlAlertDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Only the ThisMonth, ThisMonthToDate and LastMonth presets use this instance, to get month
    ''' boundaries from a date string and g_strDateFormat.
    ''' </summary>
    Private m_clsReports As New clsReports

#Region " Handles Control on ribbon "


    ''' <summary>
    ''' Sets the start editor before the end editor, so when both values change, two reports are
    ''' shown in turn. The first uses the new start date with the old end date, and the second uses
    ''' the full new range. Custom and any value outside the enum match no case, so both editors
    ''' keep their current dates.
    ''' </summary>
    Private Sub cbRange_SelectedIndexChanged(ByVal c As Object, ByVal e As System.EventArgs) Handles cbRange.SelectedIndexChanged
        Dim selectedRange As Range = cbRange.EditValue
        Select Case selectedRange
            Case Range.Today
                updStartDate.EditValue = Now.Date
                updEndDate.EditValue = Now.Date
            Case Range.Yesterday
                updStartDate.EditValue = Now.Date.AddDays(-1)
                updEndDate.EditValue = Now.Date.AddDays(-1)
            Case Range.ThisWeek
                updStartDate.EditValue = DateUtil.GetStartOfThisWeek(Now.Date)
                updEndDate.EditValue = DateUtil.GetEndOfThisWeek(Now.Date)
            Case Range.ThisWeekToDate
                updStartDate.EditValue = DateUtil.GetStartOfThisWeek(Now.Date)
                updEndDate.EditValue = Now.Date
            Case Range.LastWeek
                updStartDate.EditValue = DateUtil.GetStartOfLastWeek(Now.Date)
                updEndDate.EditValue = DateUtil.GetEndOfLastWeek(Now.Date)
            Case Range.Last7Days
                ' This range starts six days back and ends today, so both ends are included. If
                ' today is the 10th, it covers the 4th through the 10th, which is seven calendar
                ' days.
                updStartDate.EditValue = Now.Date.AddDays(-6)
                updEndDate.EditValue = Now.Date
            Case Range.ThisMonth
                updStartDate.EditValue = m_clsReports.GetStartOfMonth(Now.Date.ToString, g_strDateFormat)
                updEndDate.EditValue = m_clsReports.GetEndOfMonth(Now.Date.ToString, g_strDateFormat)
            Case Range.ThisMonthToDate
                updStartDate.EditValue = m_clsReports.GetStartOfMonth(Now.Date.ToString, g_strDateFormat)
                updEndDate.EditValue = Now.Date
            ' AddMonths clamps to the last valid day. From 31 March, AddMonths(-1) gives 28 or 29
            ' February, so the month passed on is still February.
            Case Range.LastMonth
                updStartDate.EditValue = m_clsReports.GetStartOfMonth(Now.Date.AddMonths(-1).ToString, g_strDateFormat)
                updEndDate.EditValue = m_clsReports.GetEndOfMonth(Now.Date.AddMonths(-1).ToString, g_strDateFormat)
            Case Range.ThisQuarter
                updStartDate.EditValue = DateUtil.GetStartOfThisQuarter(Now.Date)
                updEndDate.EditValue = DateUtil.GetEndOfThisQuarter(Now.Date)
            Case Range.ThisQuarterToDate
                updStartDate.EditValue = DateUtil.GetStartOfThisQuarter(Now.Date)
                updEndDate.EditValue = Now.Date
            Case Range.LastQuarter
                updStartDate.EditValue = DateUtil.GetStartOfLastQuarter(Now.Date)
                updEndDate.EditValue = DateUtil.GetEndOfLastQuarter(Now.Date)
            Case Range.ThisYear
                updStartDate.EditValue = DateUtil.GetStartOfThisYear(Now.Date)
                updEndDate.EditValue = DateUtil.GetEndOfThisYear(Now.Date)
            Case Range.ThisYearToDate
                updStartDate.EditValue = DateUtil.GetStartOfThisYear(Now.Date)
                updEndDate.EditValue = Now.Date
            Case Range.LastYear
                updStartDate.EditValue = DateUtil.GetStartOfLastYear(Now.Date)
                updEndDate.EditValue = DateUtil.GetEndOfLastYear(Now.Date)

        End Select
    End Sub

    ''' <summary>
    ''' AddEnum in the load routine lists these values in declaration order, so reordering them
    ''' reorders the combo box. Every value except Custom has a matching case in
    ''' cbRange_SelectedIndexChanged.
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
    ''' The end-date and start-date handlers below all run the same steps: read both editors, build
    ''' the range string and call ShowReport.
    ''' </summary>
    Private Sub updEndDate_EditValueChanged(ByVal c As Object, ByVal e As System.EventArgs) Handles updEndDate.EditValueChanged
        Dim strDateRange As String
        Dim startDate As Date = updStartDate.EditValue
        Dim endDate As Date = updEndDate.EditValue
        strDateRange = DateUtil.GetDateRange(startDate, endDate)
        ShowReport(strDateRange)
    End Sub

    ''' <summary>
    ''' MouseDown and KeyDown can fire before the editor commits a new value, so these two handlers
    ''' report the range the editors hold at that moment.
    ''' </summary>
    Private Sub updEndDate_MouseDown(ByVal c As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles updEndDate.MouseDown
        Dim strDateRange As String
        Dim startDate As Date = updStartDate.EditValue
        Dim endDate As Date = updEndDate.EditValue
        strDateRange = DateUtil.GetDateRange(startDate, endDate)
        ShowReport(strDateRange)
    End Sub

    Private Sub updEndDate_KeyDown(ByVal c As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles updEndDate.KeyDown
        Dim strDateRange As String
        Dim startDate As Date = updStartDate.EditValue
        Dim endDate As Date = updEndDate.EditValue
        strDateRange = DateUtil.GetDateRange(startDate, endDate)
        ShowReport(strDateRange)
    End Sub

    Private Sub updStartDate_EditValueChanged(ByVal c As Object, ByVal e As System.EventArgs) Handles updStartDate.EditValueChanged
        Dim strDateRange As String
        Dim startDate As Date = updStartDate.EditValue
        Dim endDate As Date = updEndDate.EditValue
        strDateRange = DateUtil.GetDateRange(startDate, endDate)
        ShowReport(strDateRange)
    End Sub

    Private Sub updStartDate_MouseDown(ByVal c As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles updStartDate.MouseDown
        Dim strDateRange As String
        Dim startDate As Date = updStartDate.EditValue
        Dim endDate As Date = updEndDate.EditValue
        strDateRange = DateUtil.GetDateRange(startDate, endDate)
        ShowReport(strDateRange)
    End Sub

    Private Sub updStartDate_KeyDown(ByVal c As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles updStartDate.KeyDown
        Dim strDateRange As String
        Dim startDate As Date = updStartDate.EditValue
        Dim endDate As Date = updEndDate.EditValue
        strDateRange = DateUtil.GetDateRange(startDate, endDate)
        ShowReport(strDateRange)
    End Sub

    ''' <summary>
    ''' Resets the display format, edit format and mask to g_strDateFormat each time the value is
    ''' formatted, so a change to that global takes effect the next time the editor formats its
    ''' value.
    ''' </summary>
    Private Sub updEndDate_FormatEditValue(ByVal c As Object, ByVal e As DevExpress.XtraEditors.Controls.ConvertEditValueEventArgs) Handles updEndDate.FormatEditValue
        updEndDate.Properties.DisplayFormat.FormatString = g_strDateFormat
        updEndDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        updEndDate.Properties.EditFormat.FormatString = g_strDateFormat
        updEndDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        updEndDate.Properties.EditMask = g_strDateFormat
    End Sub

    Private Sub updStartDate_FormatEditValue(ByVal c As Object, ByVal e As DevExpress.XtraEditors.Controls.ConvertEditValueEventArgs) Handles updStartDate.FormatEditValue
        updStartDate.Properties.DisplayFormat.FormatString = g_strDateFormat
        updStartDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        updStartDate.Properties.EditFormat.FormatString = g_strDateFormat
        updStartDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        updStartDate.Properties.EditMask = g_strDateFormat
    End Sub

#End Region

    ''' <summary>
    ''' Turns on header word wrap for every column the view holds when this is called. Columns added
    ''' later are not affected, and a view with no columns is left unchanged.
    ''' </summary>
    Public Sub DoGridStandard(ByRef gv As GridView)
        For Each col As GridColumn In gv.Columns
            col.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Next
    End Sub

  
    ''' <summary>
    ''' Also attached to gvItemReserve and gvShelfLife by the load routine. It refreshes the filter
    ''' display only when the dropped object is a column.
    ''' </summary>
    Private Sub gvInv_DragObjectDrop(ByVal c As Object, ByVal e As DevExpress.XtraGrid.Views.Base.DragObjectDropEventArgs)
        If TypeOf e.DragObject Is GridColumn Then
            UpdateFilterDisplay(m_strReportType)
        End If
    End Sub

    ''' <summary>
    ''' This method has no Handles clause. In this file it is called directly by tvreport_MouseClick
    ''' when the clicked report is already the one shown, so every step below runs again on that
    ''' path.
    ''' </summary>
    Private Sub XtraUserctrlOrderDetails_Load(ByVal c As System.Object, ByVal e As System.EventArgs)

        BarAndDockingController1.LookAndFeel.SkinName = g_strSkinName
        BarAndDockingController1.LookAndFeel.UseDefaultLookAndFeel = False

        ApplyDefaultSkin(Me)
        ApplyDefaultSkinGridView(gvInv, gcInv, False, False)
        ApplyDefaultSkinGridView(gvItemReserve, gcItemReserve, False, False)
        ApplyDefaultSkinGridView(gvShelfLife, gcShelfLife, False, False)

        ' The combo shows the Range values in enum order. Setting Last7Days triggers
        ' cbRange_SelectedIndexChanged when this changes the selection, which sets both dates and
        ' shows the report.
        cbRange.Properties.Items.AddEnum(GetType(Range))
        DateUtil.GetImageComboBoxEditText(cbRange)
        cbRange.EditValue = Range.Last7Days

        ' AddHandler does not check for an existing subscription. After each rerun of this method,
        ' one drop or width change calls the shared handler once per run.
        AddHandler gvInv.DragObjectDrop, AddressOf gvInv_DragObjectDrop
        AddHandler gvItemReserve.DragObjectDrop, AddressOf gvInv_DragObjectDrop
        AddHandler gvShelfLife.DragObjectDrop, AddressOf gvInv_DragObjectDrop

        AddHandler gvInv.ColumnWidthChanged, AddressOf gvInv_ColumnWidthChanged
        AddHandler gvItemReserve.ColumnWidthChanged, AddressOf gvInv_ColumnWidthChanged
        AddHandler gvShelfLife.ColumnWidthChanged, AddressOf gvInv_ColumnWidthChanged

        CloseReportColumnChooser()
        CustomizeFilterDisplay(m_strReportType)

        ' If the license check fails, the skins and handlers above are already applied, but the
        ' SQL setup, the navbar caption and the report tree are skipped.
        If Not RequiredLicense() Then Exit Sub
        g_bIsLoad = False
        GEN_SQL()
        NavBarControl.ActiveGroup.Caption = NavbarStatus.Status
        ShowTreeReportList(MainReportID.Alert)
    End Sub

    Private Sub gvInv_ColumnWidthChanged(ByVal c As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ColumnEventArgs)
        If TypeOf e.Column Is GridColumn Then
            UpdateFilterDisplay(m_strReportType)
        End If
    End Sub

    ''' <summary>
    ''' Clears the tree first, so any group other than MainReportID.Alert leaves the tree empty.
    ''' Each report node is added only when the current user has that report's privilege code, and
    ''' its tooltip gets the same RenameText result as its label.
    ''' </summary>
    Private Sub ShowTreeReportList(ByRef strReportGroup As String)
        tvreport.Nodes.Clear()
        Select Case strReportGroup
            Case MainReportID.Alert
                If g_objCurrentUser.IsPrivilegesCodeAllowed(Code.AuditTrail) Then tvreport.Nodes.Add(My.Forms.XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.AuditTrail.ToString)).ToolTipText = My.Forms.XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.AuditTrail.ToString)
                If g_objCurrentUser.IsPrivilegesCodeAllowed(Code.AlertSummary) Then tvreport.Nodes.Add(My.Forms.XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.AlertSummary.ToString)).ToolTipText = My.Forms.XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.AlertSummary.ToString)
                If g_objCurrentUser.IsPrivilegesCodeAllowed(Code.AlertDetails) Then tvreport.Nodes.Add(My.Forms.XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.AlertDetails.ToString)).ToolTipText = My.Forms.XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.AlertDetails.ToString)
                If g_objCurrentUser.IsPrivilegesCodeAllowed(Code.FrequencyOfItemSummary) Then tvreport.Nodes.Add(My.Forms.XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.FrequencyOfItemSummary.ToString)).ToolTipText = My.Forms.XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.FrequencyOfItemSummary.ToString)
                If g_objCurrentUser.IsPrivilegesCodeAllowed(Code.FrequencyOfLocationSummary) Then tvreport.Nodes.Add(My.Forms.XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.FrequencyOfLocationSummary.ToString)).ToolTipText = My.Forms.XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.FrequencyOfLocationSummary.ToString)
                If g_objCurrentUser.IsPrivilegesCodeAllowed(Code.FrequencyOfItemToLocationSummary) Then tvreport.Nodes.Add(My.Forms.XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.FrequencyOfItemToLocationSummary.ToString)).ToolTipText = My.Forms.XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.FrequencyOfItemToLocationSummary.ToString)
                If g_objCurrentUser.IsPrivilegesCodeAllowed(Code.FrequencyOfLocationToItemSummary) Then tvreport.Nodes.Add(My.Forms.XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.FrequencyOfLocationToItemSummary.ToString)).ToolTipText = My.Forms.XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.FrequencyOfLocationToItemSummary.ToString)
                If g_objCurrentUser.IsPrivilegesCodeAllowed(Code.FrequencyOfOperationTask) Then tvreport.Nodes.Add(My.Forms.XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.FrequencyOfOperationTask.ToString)).ToolTipText = My.Forms.XtraFrmReportList.RenameText(XtraFrmReportList.ReportNameList.FrequencyOfOperationTask.ToString)
        End Select
    End Sub

    ''' <summary>
    ''' Reacts only to clicks on a node label, not on its indent or icon. The marker characters are
    ''' stripped before the text is turned into a tag. For example, "Alert Details +" becomes "Alert
    ''' Details". The untrimmed node text is still what gets passed as the tab caption.
    ''' </summary>
    Private Sub tvreport_MouseClick(ByVal c As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvreport.MouseClick
        Dim info As TreeViewHitTestInfo = tvreport.HitTest(e.X, e.Y)
        If info.Location = TreeViewHitTestLocations.Label Then
            If info.Node IsNot Nothing Then
                tvreport.SelectedNode = info.Node
                Me.Cursor = Cursors.WaitCursor
                Dim f As New XtraFrmReportList
                Dim strText As String = info.Node.Text.Trim
                If strText.Contains("*") Then strText = strText.Replace("*", "")
                If strText.Contains(" +") Then strText = strText.Replace(" +", "")
                If strText.Contains(" -") Then strText = strText.Replace(" -", "")
                Dim tag As String = f.CutStringForTag(f.AssignReportSubGroupAndTag(strText))
                ' If the tag differs from the report this control shows, frmMain opens that report
                ' in a tab. If it matches, this control reloads itself.
                If Not m_strReportType.Equals(tag) Then
                    frmMain.CallMenuReportToTab(MainReportID.Alert, tag, info.Node.Text.Trim, False, False, "", True)
                Else
                    XtraUserctrlOrderDetails_Load(Me, Nothing)
                End If
                ' Reached only if nothing above throws, so an exception leaves the wait cursor on.
                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter first expands a collapsed node that has children, or collapses an expanded one.
    ''' Collapse(True) leaves the state of deeper child nodes as it is. Then the report is opened
    ''' through frmMain even when it is the report already shown, which the mouse-click path handles
    ''' differently.
    ''' </summary>
    Private Sub tvreport_KeyDown(ByVal c As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tvreport.KeyDown
        If e.KeyCode = Keys.Enter Then
            If tvreport.SelectedNode Is Nothing Then Exit Sub
            If tvreport.SelectedNode.GetNodeCount(True) > 0 Then
                If Not tvreport.SelectedNode.IsExpanded Then
                    tvreport.SelectedNode.Expand()
                Else
                    tvreport.SelectedNode.Collapse(True)
                End If
            End If
            Me.Cursor = Cursors.WaitCursor
            Dim f As New XtraFrmReportList
            Dim strText As String = tvreport.SelectedNode.Text.Trim
            If strText.Contains("*") Then strText = strText.Replace("*", "")
            If strText.Contains(" +") Then strText = strText.Replace(" +", "")
            If strText.Contains(" -") Then strText = strText.Replace(" -", "")
            Dim tag As String = f.CutStringForTag(f.AssignReportSubGroupAndTag(strText))

            frmMain.CallMenuReportToTab(MainReportID.Alert, tag, tvreport.SelectedNode.Text.Trim, False, False, "", True)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Switching tabs hides the column chooser of all three grid views. Each one is null-checked
    ''' because a view has no customization form until its chooser has been opened.
    ''' </summary>
    Private Sub tc_SelectedPageChanged(ByVal c As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tc.SelectedPageChanged
        If gvInv.CustomizationForm IsNot Nothing Then gvInv.CustomizationForm.Hide()
        If gvShelfLife.CustomizationForm IsNot Nothing Then gvShelfLife.CustomizationForm.Hide()
        If gvItemReserve.CustomizationForm IsNot Nothing Then gvItemReserve.CustomizationForm.Hide()
    End Sub
End Class

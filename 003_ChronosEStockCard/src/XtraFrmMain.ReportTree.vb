' Links the main form's report tree to its tab control. Clicking a node label, or pressing Enter
' on a node, either opens the custom report form or passes the node text to CallMenuReportToTab.
' The Call...ToTabPage methods build or rebuild the month-end, alert detail and stock take tabs.
' Each Load...Tab method takes a form field by reference, so its first call creates the control
' and tab page and later calls replace only the embedded control. Changing tabs hides grid
' customization windows on the page being left and shows the report control panel only for report
' tabs.
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmMain
    Inherits DevExpress.XtraEditors.XtraForm

#Region "SubReportForm"

#End Region

#Region "Init Tab Page"
#End Region


#Region "Alert Item Module"
    ''' <summary>
    ''' Both arguments are ByRef so the caller's fields keep the created form and page. The first
    ''' call builds everything and later calls only reselect the stored page. Nothing here resets
    ''' alertForm to Nothing.
    ''' </summary>
    Private Sub ShowAlertModuleTab(ByRef alertForm As XtraFrmAlertModule, ByRef tabPage As DevExpress.XtraTab.XtraTabPage)
        Dim strTabHeader As String = ""
        If alertForm Is Nothing Then
            alertForm = New XtraFrmAlertModule()
            strTabHeader = My.Resources.String_FrmMain_tvRC_ndAlert_nd16_Text

            tabPage = New DevExpress.XtraTab.XtraTabPage
            XtraTabControlMain.TabPages.Add(tabPage)
            tabPage.Text = strTabHeader

            ' InitScreen runs before the form is embedded and shown, so the screen is prepared
            ' before it first becomes visible.
            alertForm.InitScreen()

            With alertForm
                ' TopLevel must be False before Parent is set, because WinForms refuses to place a
                ' top-level form inside another control.
                .TopLevel = False
                ' The item looked up by IndexOf(tabPage) is tabPage itself, so the form is hosted
                ' inside the new page and fills it borderless.
                .Parent = XtraTabControlMain.TabPages.Item(XtraTabControlMain.TabPages.IndexOf(tabPage))
                .FormBorderStyle = FormBorderStyle.None
                .Dock = DockStyle.Fill
                .Show()
            End With

            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(tabPage)
        Else
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(tabPage)
        End If

    End Sub


#End Region

    ''' <summary>
    ''' Only a returnStatus of 0 can show the notice. The Call...ToTabPage methods reset
    ''' f.ReportQueryFailed to False before loading, so the notice is suppressed only when that flag
    ''' has become True by the time this runs.
    ''' </summary>
    Public Sub status(ByVal returnStatus As Integer)

        If returnStatus = 0 Then

            If f.ReportQueryFailed = False Then

                DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

            End If

        End If

    End Sub


#Region "TreeViewReports"

    Private Sub tvreport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tvreport.KeyDown
        ' Enter does two things in order. It toggles expansion for a node with descendants, then
        ' still tries to open a report for the same node.
        If e.KeyCode = Keys.Enter Then
            If tvreport.SelectedNode.GetNodeCount(True) > 0 Then
                If tvreport.SelectedNode.IsExpanded = False Then
                    tvreport.SelectedNode.Expand()
                Else
                    ' Collapse(True) leaves the children's own expanded state as it is, so
                    ' re-expanding restores the previous subtree layout.
                    tvreport.SelectedNode.Collapse(True)
                End If
            End If
            If tvreport.SelectedNode.Tag IsNot Nothing Then
                ' A node whose Tag equals the RC_ID value opens the custom report form and returns
                ' before the wait cursor is set. No report tab is opened for it.
                If tvreport.SelectedNode.Tag.ToString = EStockCardXmlInterface.V1VjBBHE9jponQ1mOW(EStockCardXmlInterface.ENu5NGA1f5Qkzx2o.RC_ID) Then
                    CallCustomReportForm()
                    Exit Sub
                End If
            End If
            Me.Cursor = Cursors.WaitCursor
            ' The trimmed node text serves as both the report key and the tab title. The status
            ' text appends the NewTabPage or ExistingTabPage resource depending on whether
            ' IsTabAlreadyThere finds that title.
            If IsTabAlreadyThere(tvreport.SelectedNode.Text.Trim) = False Then
                Me.CallMenuReportToTab(tvreport.SelectedNode.Text.Trim, "", tvreport.SelectedNode.Text.Trim & My.Resources.NewTabPage, True, False, String.Empty, False)
            Else
                Me.CallMenuReportToTab(tvreport.SelectedNode.Text.Trim, "", tvreport.SelectedNode.Text.Trim & My.Resources.ExistingTabPage, False, False, String.Empty, False)
            End If
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub tvreport_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvreport.MouseClick
        ' Only hits on the node label act. Clicks on the expand glyph, indent or blank area fall
        ' through without opening a report.
        Dim hitTestInfo As TreeViewHitTestInfo = tvreport.HitTest(e.X, e.Y)

        If hitTestInfo.Location = TreeViewHitTestLocations.Label Then
            If hitTestInfo.Node Is Nothing = False Then
                tvreport.SelectedNode = hitTestInfo.Node
                ' A node whose Tag matches RC_ID_D calls CallCustomReportForm and opens no tab.
                If hitTestInfo.Node.Tag IsNot Nothing Then
                    If hitTestInfo.Node.Tag.ToString = EStockCardXmlInterface.V1VjBBHE9jponQ1mOW(EStockCardXmlInterface.ENu5NGA1f5Qkzx2o.RC_ID_D) Then
                        CallCustomReportForm()
                        Exit Sub
                    End If
                End If
                tvreport.SelectedNode = hitTestInfo.Node

                Dim tabTitle As String = ""

                Me.Cursor = Cursors.WaitCursor

                ' The title is trimmed so that stray spaces in node text do not create a second
                ' tab for the same report.
                tabTitle = hitTestInfo.Node.Text.Trim
                If IsTabAlreadyThere(tabTitle) = False Then
                    Me.CallMenuReportToTab(tabTitle, "", tabTitle & My.Resources.NewTabPage, True, False, String.Empty, False)
                Else
                    Me.CallMenuReportToTab(tabTitle, "", tabTitle & My.Resources.ExistingTabPage, True, False, String.Empty, False)
                End If

                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub


#End Region

#Region "RenameTab"
    'Form ini mempunyai banyak tab Page
    'Di bawah ini untuk memberikan header text bagi setiap new Tab atau rename tabpage lama
    Public Sub RenameTabPageTextBasedOnReportClicked(ByRef strTabHeader As String, ByRef strReportType As String)

        XtraTabControlMain.SelectedTabPage.Text = strTabHeader
        ' PadRight(50) pads shorter headers to at least 50 characters and leaves longer ones
        ' unchanged. For example, "Stock" (5 chars) gets 45 trailing spaces. Combined with centre
        ' alignment, this widens the tab header.
        XtraTabControlMain.SelectedTabPage.Text = XtraTabControlMain.SelectedTabPage.Text.PadRight(50)
        XtraTabControlMain.SelectedTabPage.Appearance.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center

    End Sub
#End Region

#Region "Form Call"
    Public Sub CallMonthEndReportToTabPage(ByRef strReportType As String)
        ' Clearing the flag first makes the empty-result check below reflect only this load.
        f.ReportQueryFailed = False
        Me.LoadMonthEndTab(eReportName.InventoryMonthEnd, ctrlMonthEndReport, Me.tpMonthEndReport, strReportType)
        If ctrlMonthEndReport.gv.RowCount = 0 Then Me.status(0)
    End Sub
    Public Sub CallAlertDetailToTabPage(ByRef strReportType As String)
        f.ReportQueryFailed = False
        Me.LoadAlertDetailTab(eReportName.AlertDetail, ctrlAlertDetail, Me.tpAlertDetailReport, strReportType)
        ' And evaluates all three counts, so the notice appears only when the inventory, shelf
        ' life and item reserve grids are all empty. One non-empty grid is enough to suppress it.
        If ctrlAlertDetail.gvInv.RowCount = 0 And ctrlAlertDetail.gvShelfLife.RowCount = 0 And ctrlAlertDetail.gvItemReserve.RowCount = 0 Then Me.status(0)
    End Sub

    Public Sub CallStockTakeToTabPage(ByRef strReportType As String)
        f.ReportQueryFailed = False
        Me.LoadStockTakeTab(eReportName.CycleCountStatisticBySum, ctrlStockTakeReport, Me.tpStockTakeReport, strReportType)
        If ctrlStockTakeReport.gv.RowCount = 0 Then Me.status(0)
    End Sub

#Region "Show Report use menu item"

    Public Sub EnableReportPreviewPanel()
        pnlReportControl.Visible = True
    End Sub

    ''' <summary>
    ''' reportCtrl and tabPage are ByRef so the form's fields receive the new instances. Only
    ''' CycleCountStatisticBySum is handled, and any other reportName changes only the panel layout
    ''' at the end.
    ''' </summary>
    Private Sub LoadStockTakeTab(ByVal reportName As eReportName, ByRef reportCtrl As XtraUserctrlStkTake, ByRef tabPage As DevExpress.XtraTab.XtraTabPage, ByRef reportType As String)

        Dim strTabHeader As String = My.Resources.String_FrmMain_strTabHeader_Report_Text
        Select Case reportName
            Case eReportName.CycleCountStatisticBySum
                If reportCtrl Is Nothing Then

                    reportCtrl = New XtraUserctrlStkTake(reportType)

                    strTabHeader = strTabHeader & " - " & My.Resources.String_FrmMain_tvReport_Node2_nd33_Text

                    reportCtrl.Dock = DockStyle.Fill

                    tabPage = New DevExpress.XtraTab.XtraTabPage
                    tabPage.Controls.Add(reportCtrl)
                    tabPage.Text = strTabHeader
                    XtraTabControlMain.TabPages.Add(tabPage)
                    XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(tabPage)

                Else
                    ' On reload, the old control is removed from the page and disposed before a
                    ' new one is built with the new reportType. The tab page itself is reused, so
                    ' its position in the tab strip is kept.
                    XtraTabControlMain.SelectedTabPage = tabPage
                    tabPage.Controls.Remove(reportCtrl)
                    reportCtrl.Dispose()
                    reportCtrl = Nothing
                    reportCtrl = New XtraUserctrlStkTake(reportType)
                    reportCtrl.Dock = DockStyle.Fill
                    tabPage.Controls.Add(reportCtrl)

                    tabPage.Text = strTabHeader & " - " & My.Resources.String_FrmMain_tvReport_Node2_nd33_Text

                End If
                ' The page Tag holds the report type string, not a control. This is why the
                ' page-change handler reaches these pages through their identity rather than
                ' through the XtraUserctrlGC Tag test.
                tabPage.Tag = reportType

        End Select
        ' Every load leaves the report control panel visible at the bottom, with the tab control
        ' filling the space above it.
        pnlReportControl.Visible = True
        pnlReportControl.Dock = DockStyle.Bottom
        XtraTabControlMain.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Follows the same create-or-replace pattern as LoadStockTakeTab. The replace branch here
    ''' keeps the existing tab text instead of rewriting it.
    ''' </summary>
    Private Sub LoadAlertDetailTab(ByVal reportName As eReportName, ByRef reportCtrl As XtraUserctrlAlertDetails, ByRef tabPage As DevExpress.XtraTab.XtraTabPage, ByRef reportType As String)

        Dim strTabHeader As String = My.Resources.String_FrmMain_strTabHeader_Report_Text
        Select Case reportName
            Case eReportName.AlertDetail
                If reportCtrl Is Nothing Then

                    reportCtrl = New XtraUserctrlAlertDetails(reportType)

                    strTabHeader = strTabHeader & " - " & My.Resources.String_tv_alert_details

                    reportCtrl.Dock = DockStyle.Fill

                    tabPage = New DevExpress.XtraTab.XtraTabPage
                    tabPage.Controls.Add(reportCtrl)
                    tabPage.Text = strTabHeader
                    XtraTabControlMain.TabPages.Add(tabPage)
                    XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(tabPage)

                Else
                    XtraTabControlMain.SelectedTabPage = tabPage
                    tabPage.Controls.Remove(reportCtrl)
                    reportCtrl.Dispose()
                    reportCtrl = Nothing
                    reportCtrl = New XtraUserctrlAlertDetails(reportType)
                    reportCtrl.Dock = DockStyle.Fill
                    tabPage.Controls.Add(reportCtrl)

                End If

        End Select
        ' This Tag assignment sits outside the Select, so it runs for any reportName and expects
        ' tabPage to be set already.
        tabPage.Tag = reportType

        pnlReportControl.Visible = True
        pnlReportControl.Dock = DockStyle.Bottom
        XtraTabControlMain.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Follows the same create-or-replace pattern for the month-end report, keyed on
    ''' InventoryMonthEnd.
    ''' </summary>
    Private Sub LoadMonthEndTab(ByVal reportName As eReportName, ByRef reportCtrl As XtraUserCtrlMonthEnd, ByRef tabPage As DevExpress.XtraTab.XtraTabPage, ByRef reportType As String)

        Dim strTabHeader As String = My.Resources.String_FrmMain_strTabHeader_Report_Text
        Select Case reportName
            Case eReportName.InventoryMonthEnd
                If reportCtrl Is Nothing Then

                    reportCtrl = New XtraUserCtrlMonthEnd(reportType)

                    strTabHeader = strTabHeader & " - " & My.Resources.String_FrmMain_tvReport_Node0_nd31_Text

                    reportCtrl.Dock = DockStyle.Fill

                    tabPage = New DevExpress.XtraTab.XtraTabPage
                    tabPage.Controls.Add(reportCtrl)
                    tabPage.Text = strTabHeader
                    XtraTabControlMain.TabPages.Add(tabPage)
                    XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(tabPage)

                Else
                    XtraTabControlMain.SelectedTabPage = tabPage
                    tabPage.Controls.Remove(reportCtrl)
                    reportCtrl.Dispose()
                    reportCtrl = Nothing
                    reportCtrl = New XtraUserCtrlMonthEnd(reportType)
                    reportCtrl.Dock = DockStyle.Fill
                    tabPage.Controls.Add(reportCtrl)

                End If
                tabPage.Tag = reportType

        End Select
        pnlReportControl.Visible = True
        pnlReportControl.Dock = DockStyle.Bottom
        XtraTabControlMain.Dock = DockStyle.Fill
    End Sub
    Private Sub XtraTabControlMain_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) _
        Handles XtraTabControlMain.SelectedPageChanged
        ' First, any grid customization window belonging to the page being left is hidden, so it
        ' does not float over the newly selected tab.
        If e.PrevPage Is Nothing = False Then
            If e.PrevPage.Tag Is Nothing = False AndAlso TypeOf e.PrevPage.Tag Is XtraUserctrlGC Then
                Dim gcCtrl As XtraUserctrlGC = CType(e.PrevPage.Tag, XtraUserctrlGC)
                If gcCtrl.gv.CustomizationForm Is Nothing = False Then
                    gcCtrl.gv.CustomizationForm.Hide()
                End If
            Else
                ' The three report pages store a string in Tag and so fail the XtraUserctrlGC
                ' test. They are matched by reference, and the alert detail page checks each of
                ' its three grids.
                If e.PrevPage Is Me.tpAlertDetailReport Then

                    If ctrlAlertDetail.gvInv.CustomizationForm Is Nothing = False Then
                        ctrlAlertDetail.gvInv.CustomizationForm.Hide()
                    End If

                    If ctrlAlertDetail.gvShelfLife.CustomizationForm Is Nothing = False Then
                        ctrlAlertDetail.gvShelfLife.CustomizationForm.Hide()
                    End If

                    If ctrlAlertDetail.gvItemReserve.CustomizationForm Is Nothing = False Then
                        ctrlAlertDetail.gvItemReserve.CustomizationForm.Hide()
                    End If

                ElseIf e.PrevPage Is Me.tpMonthEndReport AndAlso ctrlMonthEndReport.gv.CustomizationForm Is Nothing = False Then
                    ctrlMonthEndReport.gv.CustomizationForm.Hide()
                ElseIf e.PrevPage Is Me.tpStockTakeReport AndAlso ctrlStockTakeReport.gv.CustomizationForm Is Nothing = False Then
                    ctrlStockTakeReport.gv.CustomizationForm.Hide()
                End If
            End If
        End If

        With XtraTabControlMain

            ' With no selected page (for example after the last tab closes), the handler stops
            ' here, and the enable-state updates at the end do not run.
            If .SelectedTabPage Is Nothing Then
                Exit Sub
            End If

            ' Tabs whose Tag is an XtraUserctrlGC get the bottom panel, and their control is
            ' re-docked to fill. The three report pages get the panel too, and every other page
            ' hides it.
            If .SelectedTabPage.Tag Is Nothing = False AndAlso TypeOf .SelectedTabPage.Tag Is XtraUserctrlGC Then
                Me.pnlReportControl.Visible = True
                Me.pnlReportControl.Dock = DockStyle.Bottom
                CType(.SelectedTabPage.Tag, XtraUserctrlGC).Dock = DockStyle.Fill
            ElseIf Me.XtraTabControlMain.SelectedTabPage Is Me.tpAlertDetailReport Then
                Me.pnlReportControl.Visible = True
                Me.pnlReportControl.Dock = DockStyle.Bottom

            ElseIf .SelectedTabPage Is Me.tpMonthEndReport Then
                Me.pnlReportControl.Visible = True
                Me.pnlReportControl.Dock = DockStyle.Bottom
            ElseIf .SelectedTabPage Is Me.tpStockTakeReport Then
                Me.pnlReportControl.Visible = True
                Me.pnlReportControl.Dock = DockStyle.Bottom
            Else
                Me.pnlReportControl.Visible = False
            End If

        End With
        ' This runs on every page change, so the license item is re-hidden each time f.fc is
        ' False.
        If f.fc = False Then
            Me.lycBottomLicense.Visible = False
        End If

        ' The enable state of the max-view and print-detail actions is refreshed last, after the
        ' panel layout for the new page is set.
        UpdateMaxViewEnabled()
        UpdatePrintDetailEnabled(Me.XtraTabControlMain.SelectedTabPage)

    End Sub
#End Region

#End Region

#Region "UserDefined Variable"
#End Region

End Class

' Builds and switches the main form's tab pages for the operation, sales and purchase menus and
' for report grids, and routes purchasing tree clicks and the max-view button. Each menu opener
' takes its control and tab page by reference. It creates them and adds the page on the first
' call, and afterwards only reselects the page. Image-button registration, menu privileges and
' report-link access are then applied again on every call. Report tabs keep their XtraUserctrlGC
' in the page Tag, and cmdMaxView_Click reads it back to decide what to enlarge.
Imports Chronos.EStockCard.Common

Partial Public Class XtraFrmMain
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' These read-only wrappers expose the month-end and stock-take report controls and the
    ''' alert-detail and stock-take tab pages, so cmdMaxView_Click can compare the selected page and
    ''' check row counts through them.
    ''' </summary>
    Private ReadOnly Property UserCtrlMonthEnd As XtraUserCtrlMonthEnd
        Get
            Return ctrlMonthEndReport
        End Get
    End Property
    Private ReadOnly Property UserCtrlStktake As XtraUserctrlStkTake
        Get
            Return ctrlStockTakeReport
        End Get
    End Property
    Private ReadOnly Property TPAlertDetail As DevExpress.XtraTab.XtraTabPage
        Get
            Return tpAlertDetailReport
        End Get
    End Property
    Private ReadOnly Property TPStockTaking As DevExpress.XtraTab.XtraTabPage
        Get
            Return tpStockTakeReport
        End Get
    End Property


    ' Out of the build: a repeat of CallPurchaseOrderToTabPage (XtraFrmMain.SalesAndPurchaseScreens holds the copy in use).
#If False Then
    Public Sub CallPurchaseOrderToTabPage(ByVal scName As PurchaseModule, ByRef UsrCtrl As XtraFrmPurchaseOrder, ByRef TPage As Global.DevExpress.XtraTab.XtraTabPage, Optional ConvertFromINfo As PurchaseModuleConvertToInfo = Nothing, Optional sqlfilter As String = "")
        Dim strCaption As String = String.Empty

        If UsrCtrl Is Nothing Then
            UsrCtrl = New XtraFrmPurchaseOrder

            UsrCtrl.FromConvertToInfo = ConvertFromINfo
            UsrCtrl.SQLFilter = sqlfilter

            strCaption = STR_FROM_Purchase_Order

            TPage = New Global.DevExpress.XtraTab.XtraTabPage()

            Me.XtraTabControlMain.TabPages.Add(TPage)

            TPage.Text = strCaption

            With UsrCtrl
                .TopLevel = False
                .Parent = Me.XtraTabControlMain.TabPages.Item(Me.XtraTabControlMain.TabPages.IndexOf(TPage))
                .FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
                .Dock = System.Windows.Forms.DockStyle.Fill
                .Show()
            End With

            Me.XtraTabControlMain.SelectedTabPageIndex = Me.XtraTabControlMain.TabPages.IndexOf(TPage)

        Else

            If Not CtrlFrmPurchaseOrder.m_dsPurchaseOrderDetail Is Nothing Then

                If CtrlFrmPurchaseOrder.m_dsPurchaseOrderDetail.HasChanges = True Then

                    DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, STR_INFO_SAVE_CURRENT_TAB, My.Resources.Resources.Msg_Title_INFO, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)

                    Exit Sub
                End If

            End If

            If Not ConvertFromINfo Is Nothing Then
                CtrlFrmPurchaseOrder.FromConvertToInfo = ConvertFromINfo

                CtrlFrmPurchaseOrder.InitConvertFromData()

            End If


            Me.XtraTabControlMain.SelectedTabPageIndex = Me.XtraTabControlMain.TabPages.IndexOf(TPage)

        End If

    End Sub
#End If

    ''' <summary>
    ''' Only the top-level nodes of tv are searched, so a matching child node is never selected.
    ''' Node text is trimmed but treetext is not, and the match is exact and case-sensitive: a node
    ''' "Orders " matches "Orders" but not " Orders" or "orders". The first match wins, and an empty
    ''' tree or no match leaves the selection unchanged.
    ''' </summary>
    Public Sub SetClickNodeOnName(ByRef tv As TreeView, ByVal treetext As String)
        If tv.Nodes.Count > 0 Then
            Dim tn As TreeNode
            For Each tn In tv.Nodes
                If tn.Text.Trim.Equals(treetext) Then

                    tv.SelectedNode = tn
                    Exit For
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Only clicks on a node's label count, so clicks on the expand glyph, the indent or empty
    ''' space open nothing. The node is selected first, then its untrimmed text is passed as the
    ''' screen name to CallPurchaseModuleScreen.
    ''' </summary>
    Private Sub tvPurchasing_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvPurchasing.MouseClick

        Dim info As TreeViewHitTestInfo = Me.tvPurchasing.HitTest(e.X, e.Y)
        If Not info Is Nothing Then
            If info.Location = TreeViewHitTestLocations.Label Then
                If Not info.Node Is Nothing Then
                    SetClickNodeOnName(Me.tvPurchasing, info.Node.Text)

                    Me.CallPurchaseModuleScreen(info.Node.Text)
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Both parameters are ByRef, so the caller's variables keep the created menu control and tab
    ''' page, and the next call with them only reselects the page. The access setup at the end runs
    ''' on every call, including reselection. This is the only menu opener here that also docks the
    ''' whole tab control to fill the form.
    ''' </summary>
    Private Sub CallOperationMenu(ByRef c As XtraUserCtrlOperationMenu, ByRef e As Global.DevExpress.XtraTab.XtraTabPage)
        Me.XtraTabControlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Dim strCaption As String = String.Empty

        ' On first use the menu is placed borderless and docked to fill a new page. The page is
        ' added to XtraTabControlMain and selected by its index.
        If c Is Nothing Then
            c = New XtraUserCtrlOperationMenu

            strCaption = STR_OPERATION_MODULES

            e = New Global.DevExpress.XtraTab.XtraTabPage()

            e.Controls.Add(c)
            e.Text = strCaption

            With c
                .BorderStyle = System.Windows.Forms.BorderStyle.None
                e.BorderStyle = System.Windows.Forms.BorderStyle.None
                .Dock = System.Windows.Forms.DockStyle.Fill
            End With

            Me.XtraTabControlMain.TabPages.Add(e)

            Me.XtraTabControlMain.SelectedTabPageIndex = Me.XtraTabControlMain.TabPages.IndexOf(e)
        Else
            Me.XtraTabControlMain.SelectedTabPage = e
        End If
        SetupControlControlAccess(c)
        'Setup Menu Accessibility For Operation MainScreen
        SetupMenuPrivilegesForOperationMainScreen(c)

        SetupReportLinkAccessForOperationMainScreen(c)
    End Sub
    ''' <summary>
    ''' Every XtraUserCtrlImageButton found under c by FindControlsByType is added to
    ''' ListUserCtrlCount. Buttons already in the list are skipped, so reopening a menu does not add
    ''' them twice. If the list is Nothing, nothing is registered.
    ''' </summary>
    Private Sub SetupControlControlAccess(ByRef c As XtraUserCtrlOperationMenu)
        If Me.ListUserCtrlCount Is Nothing = False Then
            ' Declare a list of controls.
            Dim cons As New List(Of Control)()
            ' Add control to the list.
            For Each ucb As XtraUserCtrlImageButton In FindControlsByType(cons, c, GetType(XtraUserCtrlImageButton))
                If Me.ListUserCtrlCount.Contains(ucb) Then
                Else
                    Me.ListUserCtrlCount.Add(ucb)
                End If
            Next

        End If

    End Sub
    ''' <summary>
    ''' The sales menu is opened the same way as the operation menu, but the tab control's docking
    ''' is left alone. The caller's control and page variables are filled on the first call and only
    ''' reselected afterwards.
    ''' </summary>
    Private Sub CallSalesMenu(ByRef c As XtraUserCtrlSalesMenu, ByRef e As Global.DevExpress.XtraTab.XtraTabPage)
        Dim strCaption As String = String.Empty

        If c Is Nothing Then
            c = New XtraUserCtrlSalesMenu

            strCaption = STR_SALES

            e = New Global.DevExpress.XtraTab.XtraTabPage()

            e.Controls.Add(c)
            e.Text = strCaption

            With c
                .BorderStyle = System.Windows.Forms.BorderStyle.None
                e.BorderStyle = System.Windows.Forms.BorderStyle.None
                .Dock = System.Windows.Forms.DockStyle.Fill
            End With

            Me.XtraTabControlMain.TabPages.Add(e)

            Me.XtraTabControlMain.SelectedTabPageIndex = Me.XtraTabControlMain.TabPages.IndexOf(e)
        Else
            Me.XtraTabControlMain.SelectedTabPage = e
        End If

        SetupControlControlAccess(c)
        'Setup Menu Accessibility For Sales MainScreen
        SetupMenuPrivilegesForSalesMainScreen(c)

        SetupReportLinkAccessForSalesMainScreen(c)
    End Sub
    ''' <summary>
    ''' This overload does the same image-button registration as the operation-menu overload, for
    ''' the sales menu control.
    ''' </summary>
    Private Sub SetupControlControlAccess(ByRef c As XtraUserCtrlSalesMenu)
        If Me.ListUserCtrlCount Is Nothing = False Then
            ' Declare a list of controls.
            Dim cons As New List(Of Control)()
            ' Add control to the list.
            For Each ucb As XtraUserCtrlImageButton In FindControlsByType(cons, c, GetType(XtraUserCtrlImageButton))
                If Me.ListUserCtrlCount.Contains(ucb) Then
                Else
                    Me.ListUserCtrlCount.Add(ucb)
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' The purchase menu follows the same create-once, reselect-later pattern. Registration,
    ''' privileges and report links are applied again each time.
    ''' </summary>
    Private Sub CallPurchaseMenu(ByRef c As XtraUserCtrlPurchaseMenu, ByRef e As Global.DevExpress.XtraTab.XtraTabPage)
        Dim strCaption As String = String.Empty

        If c Is Nothing Then
            c = New XtraUserCtrlPurchaseMenu

            strCaption = STR_PURCHASE

            e = New Global.DevExpress.XtraTab.XtraTabPage()

            e.Controls.Add(c)
            e.Text = strCaption

            With c
                .BorderStyle = System.Windows.Forms.BorderStyle.None
                e.BorderStyle = System.Windows.Forms.BorderStyle.None
                .Dock = System.Windows.Forms.DockStyle.Fill
            End With

            Me.XtraTabControlMain.TabPages.Add(e)

            Me.XtraTabControlMain.SelectedTabPageIndex = Me.XtraTabControlMain.TabPages.IndexOf(e)
        Else
            Me.XtraTabControlMain.SelectedTabPage = e
        End If

        SetupControlControlAccess(c)

        'Setup Menu Accessibility For Purchase MainScreen
        SetupMenuPrivilegesForPurchaseMainScreen(c)

        SetupReportLinkAccessForPurchaseMainScreen(c)
    End Sub
    ''' <summary>
    ''' This overload does the same duplicate-skipping registration of image buttons for the
    ''' purchase menu control.
    ''' </summary>
    Private Sub SetupControlControlAccess(ByRef c As XtraUserCtrlPurchaseMenu)
        If Me.ListUserCtrlCount Is Nothing = False Then
            ' Declare a list of controls.
            Dim cons As New List(Of Control)()
            ' Add control to the list.
            For Each ucb As XtraUserCtrlImageButton In FindControlsByType(cons, c, GetType(XtraUserCtrlImageButton))
                If Me.ListUserCtrlCount.Contains(ucb) Then
                Else
                    Me.ListUserCtrlCount.Add(ucb)
                End If
            Next

        End If

    End Sub
    ''' <summary>
    ''' Tab captions are trimmed before the comparison but ReportName is not. A page captioned
    ''' "Stock Report " matches "Stock Report", but a ReportName with trailing spaces never matches.
    ''' The search runs over MDIMainScreen's tab control, not Me.
    ''' </summary>
    Public Function IsTabAlreadyThere(ReportName As String) As Boolean
        Dim Istabfound As Boolean = False
        Dim tp As DevExpress.XtraTab.XtraTabPage
        For Each tp In MDIMainScreen.XtraTabControlMain.TabPages
            If tp.Text.Trim = ReportName Then
                Istabfound = True
                Exit For
            End If
        Next
        Return Istabfound
    End Function
    ''' <summary>
    ''' The first page whose trimmed caption equals ReportName is selected, the same way
    ''' IsTabAlreadyThere finds it. If none matches, the selection is left as it was.
    ''' </summary>
    Public Sub SelectedTab(ReportName As String)
        Dim tp As DevExpress.XtraTab.XtraTabPage
        For Each tp In MDIMainScreen.XtraTabControlMain.TabPages
            If tp.Text.Trim = ReportName Then
                MDIMainScreen.XtraTabControlMain.SelectedTabPage = tp
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' NewTab opens a separate report tab on every call. Otherwise a single shared report tab,
    ''' TPReportMenu with UserCtrlReportMenu, is created once and has its grid control replaced on
    ''' each later call. In both paths the page Tag holds the grid control for cmdMaxView_Click.
    ''' </summary>
    Public Sub CallMenuReportToTab(ByRef ReportGroup As String, ByRef strReportType As String, Optional ByRef strReportHeader As String = "", Optional NewTab As Boolean = False, Optional FromQuickLink As Boolean = False, Optional RealReportName As String = "", Optional RunReportInstant As Boolean = True)

        Dim strCaption As String = String.Empty
        Dim TPage As Global.DevExpress.XtraTab.XtraTabPage = Nothing

        strCaption = strReportHeader


        ' ReportMenu stays Nothing for the three sale report types, so no tab is added for them,
        ' and the Nothing check further down keeps RunReport from running.
        If NewTab Then
            Dim ReportMenu As XtraUserctrlGC = Nothing

            If strReportType = REPORT_SALE_ORDER Then

            ElseIf strReportType = REPORT_SALE_INVOICE Then

            ElseIf strReportType = REPORT_SALE_RETURN Then

            Else
                ReportMenu = New XtraUserctrlGC(ReportGroup, strReportType, FromQuickLink, strReportHeader)

                ' The real report name is stored separately from the header, because the header is
                ' also used as the tab caption.
                ReportMenu.m_strReportName = RealReportName

                TPage = New Global.DevExpress.XtraTab.XtraTabPage()

                TPage.Controls.Add(ReportMenu)
                TPage.Text = strCaption

                With ReportMenu
                    .Dock = System.Windows.Forms.DockStyle.Fill
                End With
                Me.XtraTabControlMain.TabPages.Add(TPage)
                Me.XtraTabControlMain.SelectedTabPageIndex = Me.XtraTabControlMain.TabPages.IndexOf(TPage)
                TPage.Tag = Nothing
                TPage.Tag = ReportMenu
            End If

            ' For the two online account reports and the scheduler, the method returns after the
            ' tab is added, with no preview panel and no automatic run.
            If strReportType = REPORT_ACCOUNT_ACCPAY_ONLINE Or strReportType = REPORT_ACCOUNT_ACCRECE_ONLINE Or strReportType = REPORT_SYS_SCHEDULER Then Exit Sub

            EnableReportPreviewPanel()

            If RunReportInstant AndAlso Not ReportMenu Is Nothing Then
                ReportMenu.RunReport()
            End If

        Else


            ' The third constructor argument is False only when the report type is empty, and True
            ' for every other type. The NewTab path fills that argument from FromQuickLink
            ' instead.
            If UserCtrlReportMenu Is Nothing Then
                If strReportType = "" Then
                    UserCtrlReportMenu = New XtraUserctrlGC(ReportGroup, strReportType, False, strReportHeader)
                ElseIf strReportType = REPORT_PICKORDER_RPT_1 Or strReportType = REPORT_PICKORDER_RPT_2 Or strReportType = REPORT_PICKORDER_RPT_3 Then
                    ' For the three pick-order reports, the first call opens no shared tab. A
                    ' throwaway XtraUserctrlGC handles the header through MenuReportClick and the
                    ' method returns, so UserCtrlReportMenu stays Nothing.
                    Dim rptGC As XtraUserctrlGC = New XtraUserctrlGC
                    rptGC.MenuReportClick(strReportHeader)
                    Exit Sub
                Else
                    UserCtrlReportMenu = New XtraUserctrlGC(ReportGroup, strReportType, True, strReportHeader)
                End If

                TPage = New Global.DevExpress.XtraTab.XtraTabPage()

                TPReportMenu = TPage


                TPReportMenu.Controls.Add(UserCtrlReportMenu)
                TPReportMenu.Text = strCaption

                UserCtrlReportMenu.Dock = DockStyle.Fill

                Me.XtraTabControlMain.TabPages.Add(TPReportMenu)
                Me.XtraTabControlMain.SelectedTabPageIndex = Me.XtraTabControlMain.TabPages.IndexOf(TPReportMenu)
                TPReportMenu.Tag = Nothing
                TPReportMenu.Tag = UserCtrlReportMenu
            Else
                ' The old grid control is removed from the page and disposed before a new one is
                ' built, so the shared page never holds two report controls.
                Dim strTabcapText As String = strReportHeader

                Me.XtraTabControlMain.SelectedTabPage = TPReportMenu
                TPReportMenu.Controls.Remove(UserCtrlReportMenu)
                UserCtrlReportMenu.Dispose()
                UserCtrlReportMenu = Nothing

                If strReportType = "" Then
                    UserCtrlReportMenu = New XtraUserctrlGC(ReportGroup, strReportType, False, strReportHeader)
                ElseIf strReportType = REPORT_PICKORDER_RPT_1 Or strReportType = REPORT_PICKORDER_RPT_2 Or strReportType = REPORT_PICKORDER_RPT_3 Then
                    ' On a reused tab, pick-order reports get a scheduler caption; for example,
                    ' ReportGroup "SALES" gives "SALES SCHEDULER". Every other type keeps
                    ' strReportHeader as the caption.
                    strTabcapText = ReportGroup & " SCHEDULER"
                    UserCtrlReportMenu = New XtraUserctrlGC(ReportGroup, strReportType, True, strReportHeader)
                Else
                    UserCtrlReportMenu = New XtraUserctrlGC(ReportGroup, strReportType, True, strReportHeader)
                End If

                UserCtrlReportMenu.Dock = System.Windows.Forms.DockStyle.Fill
                TPReportMenu.Text = strTabcapText

                ' PadRight(50) widens any caption shorter than 50 characters. For example, "SALES
                ' SCHEDULER" (15 characters) gains 35 trailing spaces. Together with center
                ' alignment this gives reused report tabs a wider header. A newly created shared
                ' tab keeps its caption unpadded.
                TPReportMenu.Text = TPReportMenu.Text.PadRight(50)
                TPReportMenu.Appearance.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center

                TPReportMenu.Controls.Add(UserCtrlReportMenu)
                TPReportMenu.Tag = Nothing
                TPReportMenu.Tag = UserCtrlReportMenu

            End If

            ' For these three purchase reports the shared-tab path ends here, with no empty-result
            ' message and no preview panel.
            If strReportType = REPORT_PO_STATUSxDATE_CONDITION Or strReportType = REPORT_PROPOSAL_STATUSxDATE_CONDITION Or strReportType = REPORT_PURCHASE_SUMMARY Then Exit Sub

            If strReportType <> "" Then

                ' The no-data message is shown only for a named report with an empty grid. It is
                ' suppressed while the auto-refresh timer is running, so timed refreshes do not
                ' raise dialogs.
                If UserCtrlReportMenu.gv.RowCount = 0 Then

                    If Not IsOnAutoRefreshTimer Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.msg_0012, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                End If
            Else
                'enables panel Report Preview 
                EnableReportPreviewPanel()
            End If


        End If

    End Sub


    ''' <summary>
    ''' The enlarged view is chosen from the selected page. A page whose Tag holds an XtraUserctrlGC
    ''' goes to ViewCtrl. The alert-detail, month-end and stock-take pages go to their own max-view
    ''' routines. Any other page does nothing.
    ''' </summary>
    Private Sub cmdMaxView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMaxView.Click
        If Not Me.XtraTabControlMain.SelectedTabPage.Tag Is Nothing AndAlso TypeOf Me.XtraTabControlMain.SelectedTabPage.Tag Is XtraUserctrlGC Then
            Dim ct As XtraUserctrlGC = CType(Me.XtraTabControlMain.SelectedTabPage.Tag, XtraUserctrlGC)

            If Not ct Is Nothing Then
                ' An empty report grid is not enlarged.
                If ct.gv.RowCount = 0 Then
                    Exit Sub
                End If
                ViewCtrl(ct)
            End If

        ElseIf Me.XtraTabControlMain.SelectedTabPage Is TPAlertDetail Then
            If Not Me.ctrlAlertDetail Is Nothing Then

                ' The alert-detail view opens if at least one of its three grids (inventory, item
                ' reserve, shelf life) has rows. It stays closed only when all three are empty.
                If Me.ctrlAlertDetail.gvInv.RowCount = 0 AndAlso Me.ctrlAlertDetail.gvItemReserve.RowCount = 0 AndAlso Me.ctrlAlertDetail.gvShelfLife.RowCount = 0 Then
                    Exit Sub
                Else
                    MaxView_AlertDetail()
                End If

            End If
        ElseIf Me.XtraTabControlMain.SelectedTabPage Is TPMonthEnd Then
            If Not Me.UserCtrlMonthEnd Is Nothing Then

                ' The month-end view opens only when its grid has rows, the same rule as for
                ' report tabs.
                If Me.UserCtrlMonthEnd.gv.RowCount = 0 Then
                    Exit Sub
                Else
                    MaxMonthEnd_View()
                End If

            End If
        ElseIf Me.XtraTabControlMain.SelectedTabPage Is TPStockTaking Then
            If Not Me.UserCtrlStktake Is Nothing Then

                ' The stock-take view also opens only when its grid has at least one row.
                If Me.UserCtrlStktake.gv.RowCount = 0 Then
                    Exit Sub
                Else
                    MaxStockTake_View()
                End If

            End If
        End If


    End Sub


End Class

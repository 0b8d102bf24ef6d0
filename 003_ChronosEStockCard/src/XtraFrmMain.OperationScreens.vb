' Opens operation screens as tabs in the main form and handles the report toolbar buttons. Preview
' and refresh look at the selected tab page: a page whose Tag holds an XtraUserctrlGC takes the
' generic path, while the fixed month-end, stock-take, alert-detail and stock-card pages use their
' own controls. A click or Enter on an operation tree node passes the node text to
' CallOperationScreenByName, which matches it against resource strings and calls one of the
' Call...ToTab helpers. Each helper takes a form field and a tab page field by reference. On the
' first call it creates both and embeds the form as a borderless child that fills the page. On
' later calls it only selects the existing page, so a form field that is not Nothing means that
' screen is already open.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraTab
Imports System.Data.SqlClient
Imports Chronos.EStockCard.Common
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraRichEdit
Imports DevExpress.LookAndFeel
Imports Chronos.EStockCard.Licensing
Imports System.Data.OleDb
Imports System.Windows.Forms
Partial Public Class XtraFrmMain
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The refresh handler uses this only when TpStockCard is the selected page, and then calls its
    ''' GEN_SQL.
    ''' </summary>
    Private ctrlStockCard As XtraUserctrlGC

    ''' <summary>
    ''' Wraps the designer page so the handlers can match the selected page by reference with Is.
    ''' </summary>
    Private ReadOnly Property TpMonthEnd As XtraTabPage
        Get
            Return tpMonthEndReport
        End Get
    End Property

    Private ReadOnly Property TpStkTake As XtraTabPage
        Get
            Return tpStockTakeReport
        End Get
    End Property
    ''' <summary>
    ''' Returns the alert detail report page. Preview matches it by reference and prints one of the
    ''' ctrlAlertDetail grids.
    ''' </summary>
    Private ReadOnly Property TpSO As XtraTabPage
        Get
            Return tpAlertDetailReport
        End Get
    End Property
    ''' <summary>
    ''' Unlike the three properties above, this is a settable field. While it is Nothing, the
    ''' refresh comparison never matches, because the selected page has already been checked to be
    ''' non-null.
    ''' </summary>
    Private TpStockCard As XtraTabPage

    ''' <summary>
    ''' Picks the grid behind the selected page and checks IsPrintingAvailable, showing error
    ''' msg_0024 if printing is not available. It then passes the grid, an ID taken from the page
    ''' caption, a report type and both print check boxes to modGeneral.ShowGridPrintPreview.
    ''' </summary>
    Private Sub XtraBtnPreview_Click(sender As System.Object, e As System.EventArgs) Handles cmdPreview.Click
        Dim ctrlGC As XtraUserctrlGC

        Dim strIDAry As String()
        Dim strID As String
        ' With no tab selected there is nothing to preview.
        If XtraTabControlMain.SelectedTabPage Is Nothing Then Exit Sub
        ' The Tag test comes first, so a page that carries a grid control in its Tag uses this
        ' branch even if it would also match a fixed page below.
        If Not XtraTabControlMain.SelectedTabPage.Tag Is Nothing AndAlso TypeOf XtraTabControlMain.SelectedTabPage.Tag Is XtraUserctrlGC Then
            ctrlGC = CType(XtraTabControlMain.SelectedTabPage.Tag, XtraUserctrlGC)
            If ctrlGC.gc.IsPrintingAvailable = False Then

                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0024, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            strID = String.Empty
            ' The ID is the caption text after "]". For example, "[R01] Sales" splits into "[R01"
            ' and " Sales", giving "Sales". A caption without "]" yields one element, and the
            ' whole trimmed caption is used.
            strIDAry = XtraTabControlMain.SelectedTabPage.Text.Split("]")
            If strIDAry.Length = 0 Then Exit Sub
            If strIDAry.Length = 1 Then
                strID = strIDAry(0).Trim
            Else
                strID = strIDAry(1).Trim
            End If
            ' The report type comes from the control itself, so each generic grid page prints
            ' under its own type.
            Call modGeneral.ShowGridPrintPreview(ctrlGC.gc, strID, ctrlGC.m_strReportType, chkPrintDetail.Checked, chkPrintAll.Checked)
        ElseIf XtraTabControlMain.SelectedTabPage Is TpMonthEnd Then
            If Me.ctrlMonthEnd.gc.IsPrintingAvailable = False Then

                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0024, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Unlike the generic branch, this takes element 1 directly, so it relies on the
            ' month-end caption containing "]".
            strIDAry = XtraTabControlMain.SelectedTabPage.Text.Split("]")
            If strIDAry.Length = 0 Then Exit Sub
            Call modGeneral.ShowGridPrintPreview(Me.ctrlMonthEnd.gc, strIDAry(1).Trim, XtraUserCtrlMonthEnd.Type_Monthly, chkPrintDetail.Checked, chkPrintAll.Checked)
        ElseIf XtraTabControlMain.SelectedTabPage Is TpStkTake Then
            ' This splits the stock-take page's own caption and takes its second part as the ID,
            ' the same way as the month-end branch.
            Dim strListOfID As String() = TpStkTake.Text.Split("]")
            If strListOfID.Length = 0 Then Exit Sub

            If Me.ctrlStkTake.gc.IsPrintingAvailable = False Then

                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0024, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            Call modGeneral.ShowGridPrintPreview(Me.ctrlStkTake.gc, strListOfID(1).Trim, XtraUserctrlStkTake.Type_Stock_Count, chkPrintDetail.Checked, chkPrintAll.Checked)
        ElseIf XtraTabControlMain.SelectedTabPage Is TpSO Then
            Dim strListOfID As String() = TpSO.Text.Split("]")
            If strListOfID.Length = 0 Then Exit Sub
            ' The alert detail control holds three grids in its inner tab control tc. Index 0
            ' prints the inventory reminder grid, 1 the shelf life grid and 2 the item reserve
            ' grid; any other index prints nothing.
            If Me.ctrlAlertDetail.tc.SelectedTabPageIndex = 0 Then
                If Me.ctrlAlertDetail.gcInv.IsPrintingAvailable = False Then

                    DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0024, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                Call modGeneral.ShowGridPrintPreview(Me.ctrlAlertDetail.gcInv, strListOfID(1).Trim, XtraUserctrlStkTake.Type_Inv_Reminder, chkPrintDetail.Checked, chkPrintAll.Checked)
            ElseIf Me.ctrlAlertDetail.tc.SelectedTabPageIndex = 1 Then
                If Me.ctrlAlertDetail.gcShelfLife.IsPrintingAvailable = False Then

                    DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0024, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                Call modGeneral.ShowGridPrintPreview(Me.ctrlAlertDetail.gcShelfLife, strListOfID(1).Trim, XtraUserctrlAlertDetails.Type_ShelfLife, chkPrintDetail.Checked, chkPrintAll.Checked)
            ElseIf Me.ctrlAlertDetail.tc.SelectedTabPageIndex = 2 Then
                If Me.ctrlAlertDetail.gcItemReserve.IsPrintingAvailable = False Then

                    DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0024, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                Call modGeneral.ShowGridPrintPreview(Me.ctrlAlertDetail.gcItemReserve, strListOfID(1).Trim, XtraUserctrlAlertDetails.Type_ItemRServe, chkPrintDetail.Checked, chkPrintAll.Checked)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Re-runs the query of the control behind the selected page by calling its GEN_SQL, with a
    ''' wait cursor shown meanwhile. The alert detail page is not in this list, so refresh leaves it
    ''' unchanged.
    ''' </summary>
    Private Sub XtraBtnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles cmdRefresh.Click
        Me.Cursor = Cursors.WaitCursor

        ' This early exit must restore the cursor set just above.
        If XtraTabControlMain.SelectedTabPage Is Nothing Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' The same Tag-first order as preview, so generic grid pages refresh through their own
        ' control.
        If Not XtraTabControlMain.SelectedTabPage.Tag Is Nothing AndAlso TypeOf XtraTabControlMain.SelectedTabPage.Tag Is XtraUserctrlGC Then
            Call CType(XtraTabControlMain.SelectedTabPage.Tag, XtraUserctrlGC).GEN_SQL()
        ElseIf XtraTabControlMain.SelectedTabPage Is TpMonthEnd Then
            Call ctrlMonthEnd.GEN_SQL()
        ElseIf XtraTabControlMain.SelectedTabPage Is TpStkTake Then
            Call ctrlStkTake.GEN_SQL()
        ElseIf XtraTabControlMain.SelectedTabPage Is TpStockCard Then
            Call ctrlStockCard.GEN_SQL()
        End If
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' The Close button shares the tab close handler, passing on its own sender and arguments.
    ''' </summary>
    Private Sub XtraBtnClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        Call XtraTabControlMain_CloseButtonClick(sender, e)
    End Sub

    ''' <summary>
    ''' Enter on a selected node opens the same screen as clicking its label.
    ''' </summary>
    Private Sub tvOperation_KeyDown(sender As System.Object, e As KeyEventArgs) Handles tvOperation.KeyDown
        If e.KeyCode = Keys.Enter AndAlso Not Me.tvOperation.SelectedNode Is Nothing Then
            Call CallOperationScreenByName(Me.tvOperation.SelectedNode.Text)
        End If
    End Sub

    Private Sub tvOperation_MouseClick(sender As System.Object, e As MouseEventArgs) Handles tvOperation.MouseClick
        Dim ptMouse As TreeViewHitTestInfo
        ' The hit test lets only clicks on a node's label open a screen. Clicks on the expander,
        ' the indent or empty space are ignored.
        ptMouse = Me.tvOperation.HitTest(e.X, e.Y)

        If ptMouse.Location = TreeViewHitTestLocations.Label AndAlso Not ptMouse.Node Is Nothing Then
            ' Layout is suspended while parent nodes collapse and the screen opens, so the tree is
            ' laid out once at the end.
            Me.tvOperation.SuspendLayout()
            Call Me.tvOperation_CollapseParentNode(ptMouse.Node)
            Call Me.CallOperationScreenByName(ptMouse.Node.Text)
            Me.tvOperation.ResumeLayout()

        End If
    End Sub


    ''' <summary>
    ''' ByRef lets the caller's fields receive the new form and page. The form field being non-null
    ''' is what makes later calls reuse the page.
    ''' </summary>
    Private Sub CallStockReserveFormToTab(ByRef frmStockReserve As Chronos.EStockCard.XtraFrmStkReserve, ByRef TpLock As DevExpress.XtraTab.XtraTabPage)
        Dim strTPageText As String = ""
        If frmStockReserve Is Nothing Then
            frmStockReserve = New Chronos.EStockCard.XtraFrmStkReserve
            strTPageText = My.Resources.String_XtraFrmStkReserve_Text
            TpLock = New DevExpress.XtraTab.XtraTabPage
            ' The page is added before the form is parented, because the parent is looked up
            ' through IndexOf on the page collection.
            XtraTabControlMain.TabPages.Add(TpLock)
            TpLock.Text = strTPageText
            With frmStockReserve
                ' A form must not be top-level before it can sit inside a tab page. With no border
                ' and Fill docking it looks like part of the tab.
                .TopLevel = False
                .Parent = XtraTabControlMain.TabPages(XtraTabControlMain.TabPages.IndexOf(TpLock))
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Dock = DockStyle.Fill
                .Show()
            End With
            ' The report panel is undocked and the tab control's Fill docking is re-applied, so
            ' the tab control recomputes its fill against the space now available.
            XtraTabControlMain.Dock = DockStyle.None
            pnlReportControl.Dock = DockStyle.None
            XtraTabControlMain.Dock = DockStyle.Fill
            ' InitScreen runs after the form is shown and docked, so it starts up already parented
            ' and sized.
            frmStockReserve.InitScreen()
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(TpLock)
        Else
            ' An already open screen is only brought to the front. It is not re-initialised, so
            ' its current state is kept.
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(TpLock)
        End If

    End Sub

    ''' <summary>
    ''' Follows the same pattern as the stock reserve helper, but sets SQLFilter before Show and
    ''' makes no InitScreen call. The filter is applied only when the form is created. If the page
    ''' already exists, the argument is ignored.
    ''' </summary>
    Private Sub CallStockReleaseFormToTab(ByRef frmStockRelease As Chronos.EStockCard.XtraFrmStockRelease, ByRef TpUnlock As DevExpress.XtraTab.XtraTabPage, Optional ByVal SQLFiter As String = "")
        Dim strTPageText As String = ""
        If frmStockRelease Is Nothing Then
            frmStockRelease = New Chronos.EStockCard.XtraFrmStockRelease
            strTPageText = My.Resources.String_XtraFrmStockRelease_Text
            TpUnlock = New DevExpress.XtraTab.XtraTabPage
            XtraTabControlMain.TabPages.Add(TpUnlock)
            TpUnlock.Text = strTPageText
            With frmStockRelease
                .TopLevel = False
                .Parent = XtraTabControlMain.TabPages(XtraTabControlMain.TabPages.IndexOf(TpUnlock))
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Dock = DockStyle.Fill
                .SQLFilter = SQLFiter
                .Show()
            End With
            XtraTabControlMain.Dock = DockStyle.None
            pnlReportControl.Dock = DockStyle.None
            XtraTabControlMain.Dock = DockStyle.Fill
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(TpUnlock)
        Else
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(TpUnlock)
        End If

    End Sub

    ''' <summary>
    ''' Opens the custom report designer as a separate window owned by this form rather than as a
    ''' tab. It is rebuilt whenever the field is Nothing or the window has been disposed, as it is
    ''' after the user closes it.
    ''' </summary>
    Private Sub CallCustomReportForm()
        If frmCustomReportDesigner Is Nothing Then frmCustomReportDesigner = New CustomReport.XtraFrmMain(modGeneral.g_DBConfig.DBConnectionString, modGeneral.g_DBName, modGeneral.g_CurrentUser.UserID, modGeneral.g_CurrentUser.UserName)
        If frmCustomReportDesigner.IsDisposed Then frmCustomReportDesigner = New CustomReport.XtraFrmMain(modGeneral.g_DBConfig.DBConnectionString, modGeneral.g_DBName, modGeneral.g_CurrentUser.UserID, modGeneral.g_CurrentUser.UserName)

        ' These shared CustomReport.General settings are copied from this application on every
        ' call, before the window is shown.
        CustomReport.General.PackageModule = My.Settings.package_module
        CustomReport.General.g_AllUserApplicationData = modGeneral.g_AllUserApplicationData
        CustomReport.General.g_ApplicationData = modGeneral.g_ApplicationData
        With frmCustomReportDesigner
            ' The window fills the primary screen width and its height minus 30 pixels. For
            ' example, a 1920x1080 screen gives a 1920x1050 window.
            .Size = New System.Drawing.Size(Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height - 30)
            .StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            .WindowState = System.Windows.Forms.FormWindowState.Normal
            .Show(Me)
        End With
    End Sub


    ''' <summary>
    ''' The stock take adjustment helper. The filter is set before Show, and InitScreen runs after
    ''' docking, as in the stock reserve helper.
    ''' </summary>
    Private Sub CallStkTakeFormToTab(ByRef frmSTAdjust As Chronos.EStockCard.XtraFrmStockTake, ByRef Tp As DevExpress.XtraTab.XtraTabPage, Optional ByVal SQLFilter As String = "")
        Dim strTPageText As String = ""
        If frmSTAdjust Is Nothing Then
            frmSTAdjust = New Chronos.EStockCard.XtraFrmStockTake
            strTPageText = My.Resources.String_XtraFrmStockTake_Text
            Tp = New DevExpress.XtraTab.XtraTabPage
            XtraTabControlMain.TabPages.Add(Tp)
            Tp.Text = strTPageText
            With frmSTAdjust
                .TopLevel = False
                .Parent = XtraTabControlMain.TabPages(XtraTabControlMain.TabPages.IndexOf(Tp))
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Dock = DockStyle.Fill
                .SQLFilter = SQLFilter
                .Show()
            End With
            XtraTabControlMain.Dock = DockStyle.None
            pnlReportControl.Dock = DockStyle.None
            XtraTabControlMain.Dock = DockStyle.Fill
            frmSTAdjust.InitScreen()
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(Tp)
        Else
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(Tp)
        End If

    End Sub


    ''' <summary>
    ''' The caption strips the " [%s]" placeholder from the resource text, so "Stock Transfer [%s]"
    ''' would become "Stock Transfer".
    ''' </summary>
    Private Sub CallStockTransferFormToTab(ByRef Frm As XtraFrmStockTransfer, ByRef Tp As DevExpress.XtraTab.XtraTabPage, Optional ByVal SQLFilter As String = "")
        Dim strTPageText As String = ""
        If Frm Is Nothing Then
            Frm = New XtraFrmStockTransfer
            strTPageText = My.Resources.String_XtraFrmStockTransfer_Text.Replace(" [%s]", "")
            Tp = New DevExpress.XtraTab.XtraTabPage
            XtraTabControlMain.TabPages.Add(Tp)
            Tp.Text = strTPageText
            With Frm
                .TopLevel = False
                .Parent = XtraTabControlMain.TabPages(XtraTabControlMain.TabPages.IndexOf(Tp))
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Dock = DockStyle.Fill
                .SQLFilter = SQLFilter
                .Show()
            End With
            ' Here the page is selected before the docking reset, and the form starts through
            ' InitStartScreen rather than InitScreen.
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(Tp)

            pnlReportControl.Dock = DockStyle.None
            XtraTabControlMain.Dock = DockStyle.None
            XtraTabControlMain.Dock = DockStyle.Fill
            Frm.InitStartScreen()

        Else
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(Tp)
        End If

    End Sub

    ''' <summary>
    ''' Public, unlike most helpers. Form layout is suspended across the whole call, and
    ''' ResumeLayout is reached on both branches.
    ''' </summary>
    Public Sub CallStorageFormToTab(ByRef frm As XtraFrmStorage, ByRef TPage As DevExpress.XtraTab.XtraTabPage)

        Me.SuspendLayout()
        Dim strTPageText As String = ""
        If frm Is Nothing Then
            frm = New XtraFrmStorage
            ' The caption comes from My._Universal_Storage_LIC_ABBR rather than a resource string.
            strTPageText = My._Universal_Storage_LIC_ABBR
            ' The docking reset happens here before the page is added, unlike the helpers above.
            XtraTabControlMain.Dock = DockStyle.None
            pnlReportControl.Dock = DockStyle.None
            XtraTabControlMain.Dock = DockStyle.Fill
            TPage = New DevExpress.XtraTab.XtraTabPage
            XtraTabControlMain.TabPages.Add(TPage)
            TPage.Text = strTPageText
            ' InitScreen runs before the form is embedded and shown, which is the opposite order
            ' to the stock reserve and stock take helpers.
            frm.InitScreen()

            With frm
                .TopLevel = False
                .Parent = XtraTabControlMain.TabPages(XtraTabControlMain.TabPages.IndexOf(TPage))
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Dock = DockStyle.Fill
                .Show()
            End With

            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(TPage)
        Else
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(TPage)
        End If
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Follows the same order as the storage helper: docking reset, page creation, InitScreen, then
    ''' embedding. The caption comes from My._Universal_Retrieval_LIC_ABBR.
    ''' </summary>
    Public Sub CallRetrieveFormToTab(ByRef frm As XtraFrmRetrieve, ByRef TPage As DevExpress.XtraTab.XtraTabPage)

        Me.SuspendLayout()
        Dim strTPageText As String = ""
        If frm Is Nothing Then
            frm = New XtraFrmRetrieve
            strTPageText = My._Universal_Retrieval_LIC_ABBR
            XtraTabControlMain.Dock = DockStyle.None
            pnlReportControl.Dock = DockStyle.None
            XtraTabControlMain.Dock = DockStyle.Fill
            TPage = New DevExpress.XtraTab.XtraTabPage
            XtraTabControlMain.TabPages.Add(TPage)
            TPage.Text = strTPageText
            frm.InitScreen()

            With frm
                .TopLevel = False
                .Parent = XtraTabControlMain.TabPages(XtraTabControlMain.TabPages.IndexOf(TPage))
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Dock = DockStyle.Fill
                .Show()
            End With

            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(TPage)
        Else
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(TPage)
        End If
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Select Case compares the node text with localized resource strings, so a tree caption must
    ''' equal its resource text exactly. Text that matches no case opens nothing. Each branch passes
    ''' its form field and page field by reference, so the first open stores them.
    ''' </summary>
    Public Sub CallOperationScreenByName(ByVal strSelectedNode As String)


        Select Case strSelectedNode


            Case My.Resources.String_FrmMain_tvOperation_ndStockLock_Text
                Me.Cursor = Cursors.WaitCursor
                CallStockReserveFormToTab(frmStockReserve, TpLock)
                Me.Cursor = Cursors.Default

            Case My.Resources.String_FrmMain_tvOperation_ndStockUnlock_Text
                Me.Cursor = Cursors.WaitCursor
                CallStockReleaseFormToTab(frmStockRelease, TpUnlock)
                Me.Cursor = Cursors.Default

            Case My.Resources.String_FrmMain_tvOperation_ndStockAdjust_Text
                Me.Cursor = Cursors.WaitCursor
                CallStkTakeFormToTab(frmStockTakeAdjustment, TpStockTake)
                Me.Cursor = Cursors.Default
            ' Activation is checked first, and a False result stops here. If the edition locks the
            ' alert system, ShowUpgrade is called next; when it returns True the screen is not
            ' opened, and when it returns False the screen opens.
            Case My.Resources.string_alert_event

                If clsActivationManager.GetActivationStatus().CheckandCallUpgradeDialog = False Then Exit Sub
                If modGeneral.g_EditionLimit.IsEditionLockFeatures(ProductEditionLimitControl.LockFeatures.NoAlertSystem) Then

                    If XtraFrmQuestion.ShowUpgrade Then Exit Sub
                End If
                Me.Cursor = Cursors.WaitCursor
                CallOpAlertMsgViewerToTab(frmOpAlerMsgViewer, TpOpAlertMsgViewer)
                Me.Cursor = Cursors.Default
            ' Stock transfer passes the activation check only, with no edition lock test.
            Case My.Resources.String_FrmMain_tvOperation_ndStockTransfer_Text
                If clsActivationManager.GetActivationStatus().CheckandCallUpgradeDialog = False Then Exit Sub
                Me.Cursor = Cursors.WaitCursor
                CallStockTransferFormToTab(frmStockTransfer, TpStockTansfer)
                Me.Cursor = Cursors.Default
        End Select

    End Sub

    ''' <summary>
    ''' This overload takes the same cases but forwards sqlfilter only to stock release, stock take
    ''' and stock transfer. Stock reserve and alert events ignore it. Because the helpers apply a
    ''' filter only when they create the form, a filter sent to a screen that is already open has no
    ''' effect.
    ''' </summary>
    Public Sub CallOperationScreenByName(ByVal strSelectedNode As String, ByVal sqlfilter As String)
        Select Case strSelectedNode


            Case My.Resources.String_FrmMain_tvOperation_ndStockLock_Text
                Me.Cursor = Cursors.WaitCursor
                CallStockReserveFormToTab(frmStockReserve, TpLock)
                Me.Cursor = Cursors.Default

            Case My.Resources.String_FrmMain_tvOperation_ndStockUnlock_Text
                Me.Cursor = Cursors.WaitCursor
                CallstockReleaseFormToTab(frmStockRelease, TpUnlock, sqlfilter)
                Me.Cursor = Cursors.Default

            Case My.Resources.String_FrmMain_tvOperation_ndStockAdjust_Text
                Me.Cursor = Cursors.WaitCursor
                CallStkTakeFormToTab(frmStockTakeAdjustment, TpStockTake, sqlfilter)
                Me.Cursor = Cursors.Default
            Case My.Resources.string_alert_event
                If clsActivationManager.GetActivationStatus().CheckandCallUpgradeDialog = False Then Exit Sub
                If modGeneral.g_EditionLimit.IsEditionLockFeatures(ProductEditionLimitControl.LockFeatures.NoAlertSystem) Then

                    If XtraFrmQuestion.ShowUpgrade Then Exit Sub
                End If
                Me.Cursor = Cursors.WaitCursor
                CallOpAlertMsgViewerToTab(frmOpAlerMsgViewer, TpOpAlertMsgViewer)
                Me.Cursor = Cursors.Default
            Case My.Resources.String_FrmMain_tvOperation_ndStockTransfer_Text
                If clsActivationManager.GetActivationStatus().CheckandCallUpgradeDialog = False Then Exit Sub
                Me.Cursor = Cursors.WaitCursor
                CallStockTransferFormToTab(frmStockTransfer, TpStockTansfer, sqlfilter)
                Me.Cursor = Cursors.Default

        End Select

    End Sub

    ''' <summary>
    ''' The caption is the same resource string that CallOperationScreenByName uses as this screen's
    ''' key. InitScreen runs before the form is embedded, as in the storage and retrieve helpers.
    ''' </summary>
    Private Sub CallOpAlertMsgViewerToTab(ByRef frm As XtraFrmAlertMessageViewer, ByRef Tp As XtraTabPage)
        Dim strTPageText As String = ""
        If frm Is Nothing Then
            frm = New XtraFrmAlertMessageViewer
            strTPageText = My.Resources.string_alert_event
            Tp = New DevExpress.XtraTab.XtraTabPage
            XtraTabControlMain.TabPages.Add(Tp)
            Tp.Text = strTPageText
            frm.InitScreen()
            With frm
                .TopLevel = False
                .Parent = XtraTabControlMain.TabPages(XtraTabControlMain.TabPages.IndexOf(Tp))
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Dock = DockStyle.Fill
                .Show()
            End With
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(Tp)
        Else
            ' An already open viewer is only reselected and is not re-initialised.
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(Tp)
        End If


    End Sub

End Class

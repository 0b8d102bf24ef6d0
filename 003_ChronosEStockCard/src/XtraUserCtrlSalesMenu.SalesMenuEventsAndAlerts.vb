' Routes clicks on the sales menu's buttons and count controls to the main form: each route first
' selects the node with the matching name in the main form's tvSales tree, then opens the screen
' of that name, sometimes with a filter clause. On Load it pins button and line-label layout
' against DPI scaling, applies the skin and module font colours, and adds the four count controls
' to the shared gc_AlertPixel list. The alert-viewer code opens the viewer through the main form,
' or builds an XtraFrmAlertMessageViewer inside background workers and marshals it onto the UI
' thread.
Partial Public Class XtraUserCtrlSalesMenu
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Parameterless signature so that a lambda can be passed to Control.Invoke, which needs a
    ''' Delegate rather than a plain lambda.
    ''' </summary>
    Public Delegate Sub CallAlertMessageViewerForm()

#Region "Sales Menu Click Event"

    ''' <summary>
    ''' The tree node and the screen are both looked up by the button's caption, so changing
    ''' cmdShip.Text changes which node is selected and which screen opens.
    ''' </summary>
    Private Sub cmdShip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShip.Click
        gf_Scf_Cls.MainForm.SetClickNodeOnName(gf_Scf_Cls.MainForm.tvSales, Me.cmdShip.Text)
        gf_Scf_Cls.MainForm.CallSalesModuleScreen(Me.cmdShip.Text)
    End Sub

    Private Sub cmdSO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSO.Click
        gf_Scf_Cls.MainForm.SetClickNodeOnName(gf_Scf_Cls.MainForm.tvSales, Me.cmdSO.Text)
        gf_Scf_Cls.MainForm.CallSalesModuleScreen(Me.cmdSO.Text)
    End Sub

#End Region

#Region "Old Code Deprecated"

    Private Sub Label1_Click(sender As Object, e As EventArgs)
        ' Because of AndAlso, ShowUpgrade is only called when the alert feature is locked for the
        ' edition; the Then branch is empty, so nothing opens only when both calls return True.
        If (gf_Scf_Cls.EditionLimit.IsEditionLockFeatures(ProductEditionLimitControl.LockFeatures.NoAlertSystem) AndAlso XtraFrmQuestion.ShowUpgrade) Then
        Else
            gf_Scf_Cls.MainForm.CallOperationScreenByName(My.Resources.string_alert_event)
            ' The tab is set after CallOperationScreenByName, reaching the viewer through
            ' MainForm.frmOpAlerMsgViewer rather than a new instance.
            gf_Scf_Cls.MainForm.frmOpAlerMsgViewer.tc.SelectedTabPage = gf_Scf_Cls.MainForm.frmOpAlerMsgViewer.XtraTabPage1
        End If
    End Sub

    ''' <summary>
    ''' Same as Label1_Click except that it selects XtraTabPage3; Label3_Click selects XtraTabPage2.
    ''' </summary>
    Private Sub Label2_Click(sender As Object, e As EventArgs)
        If (gf_Scf_Cls.EditionLimit.IsEditionLockFeatures(ProductEditionLimitControl.LockFeatures.NoAlertSystem) AndAlso XtraFrmQuestion.ShowUpgrade) Then
        Else
            gf_Scf_Cls.MainForm.CallOperationScreenByName(My.Resources.string_alert_event)
            gf_Scf_Cls.MainForm.frmOpAlerMsgViewer.tc.SelectedTabPage = gf_Scf_Cls.MainForm.frmOpAlerMsgViewer.XtraTabPage3
        End If
    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs)
        If (gf_Scf_Cls.EditionLimit.IsEditionLockFeatures(ProductEditionLimitControl.LockFeatures.NoAlertSystem) AndAlso XtraFrmQuestion.ShowUpgrade) Then
        Else
            gf_Scf_Cls.MainForm.CallOperationScreenByName(My.Resources.string_alert_event)
            gf_Scf_Cls.MainForm.frmOpAlerMsgViewer.tc.SelectedTabPage = gf_Scf_Cls.MainForm.frmOpAlerMsgViewer.XtraTabPage2
        End If
    End Sub

    ''' <summary>
    ''' ShowDialog blocks the caller until the viewer closes.
    ''' </summary>
    Private Sub CallAlertMessageFrom()
        Dim frmAlertMsgViewer As New XtraFrmAlertMessageViewer
        frmAlertMsgViewer.ShowDialog()
    End Sub

    ''' <summary>
    ''' DoWork runs on a worker thread, but a form must be created and shown on the UI thread, so
    ''' the work is wrapped in the delegate and passed to Me.Invoke. Invoke blocks the worker until
    ''' the dialog is closed and disposed.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim di As New CallAlertMessageViewerForm(Sub()
                                                     Dim frmAlertMsgViewer As New XtraFrmAlertMessageViewer
                                                     ' The three workers differ only in this flag:
                                                     ' b_ShowTPInv here, b_ShowTPShelfLife and
                                                     ' b_ShowTPItemReserve in the other two.
                                                     frmAlertMsgViewer.b_ShowTPInv = True
                                                     frmAlertMsgViewer.ShowDialog()
                                                     ' A form shown with ShowDialog is hidden rather than
                                                     ' disposed when it closes, so it is disposed
                                                     ' explicitly once ShowDialog returns.
                                                     frmAlertMsgViewer.Dispose()
                                                 End Sub)
        If Me.InvokeRequired Then
            ' The empty argument array matches the delegate's empty parameter list.
            Me.Invoke(di, New Object() {})
        Else
            ' Already on the UI thread, so the delegate runs directly.
            di.Invoke()
        End If
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

    End Sub

    ''' <summary>
    ''' Same marshalling as BackgroundWorker1_DoWork, setting b_ShowTPShelfLife instead.
    ''' </summary>
    Private Sub BackgroundWorker2_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        Dim di As New CallAlertMessageViewerForm(Sub()
                                                     Dim frmAlertMsgViewer As New XtraFrmAlertMessageViewer
                                                     frmAlertMsgViewer.b_ShowTPShelfLife = True
                                                     frmAlertMsgViewer.ShowDialog()
                                                     frmAlertMsgViewer.Dispose()
                                                 End Sub)
        If Me.InvokeRequired Then
            Me.Invoke(di, New Object() {})
        Else
            di.Invoke()
        End If
    End Sub

    Private Sub BackgroundWorker2_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted

    End Sub

    ''' <summary>
    ''' Same marshalling as BackgroundWorker1_DoWork, setting b_ShowTPItemReserve instead.
    ''' </summary>
    Private Sub BackgroundWorker3_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker3.DoWork
        Dim di As New CallAlertMessageViewerForm(Sub()
                                                     Dim frmAlertMsgViewer As New XtraFrmAlertMessageViewer
                                                     frmAlertMsgViewer.b_ShowTPItemReserve = True
                                                     frmAlertMsgViewer.ShowDialog()
                                                     frmAlertMsgViewer.Dispose()
                                                 End Sub)
        If Me.InvokeRequired Then
            Me.Invoke(di, New Object() {})
        Else
            di.Invoke()
        End If
    End Sub

    Private Sub BackgroundWorker3_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker3.RunWorkerCompleted

    End Sub

#End Region

    Private Sub cmdSalesReturn_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub XtraUserCtrlSalesMenu_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'UX Enhancement - DPI
        Dim g As Drawing.Graphics
        ' One Graphics object serves every PreventDPIResizeLocate call below and is disposed once
        ' they finish.
        g = Me.CreateGraphics
        ' The buttons pass False as the last argument and the lblLineC labels pass True.
        Common.PreventDPIResizeLocate(Me.cmdSalesQuote, g, False)
        Common.PreventDPIResizeLocate(Me.cmdSO, g, False)
        Common.PreventDPIResizeLocate(Me.cmdPicking, g, False)
        Common.PreventDPIResizeLocate(Me.cmdPacking, g, False)
        Common.PreventDPIResizeLocate(Me.cmdShip, g, False)
        Common.PreventDPIResizeLocate(Me.cmdCashSales, g, False)
        Common.PreventDPIResizeLocate(Me.cmdDO, g, False)
        Common.PreventDPIResizeLocate(Me.cmdInv, g, False)
        Common.PreventDPIResizeLocate(Me.cmdReceivePay, g, False)
        Common.PreventDPIResizeLocate(Me.cmdSalesReturn, g, False)
        Common.PreventDPIResizeLocate(Me.lblLineC1, g, True)
        Common.PreventDPIResizeLocate(Me.lblLineC2, g, True)
        Common.PreventDPIResizeLocate(Me.lblLineC3, g, True)
        Common.PreventDPIResizeLocate(Me.lblLineC4, g, True)
        Common.PreventDPIResizeLocate(Me.lblLineC5, g, True)
        Common.PreventDPIResizeLocate(Me.lblLineC6, g, True)
        Common.PreventDPIResizeLocate(Me.lblLineC7, g, True)
        Common.PreventDPIResizeLocate(Me.lblLineC8, g, True)
        Common.PreventDPIResizeLocate(Me.lblLineC10, g, True)
        g.Dispose()
        Common.ApplyDefaultSkin(Me)
        ' The per-control font colours are applied after ApplyDefaultSkin.
        Common.ApplyModuleRelatedFontColor(Me.lblTitle, False, False)
        Common.ApplyModuleRelatedFontColor(Me.lblTitleLine, True, False)
        Common.ApplyModuleRelatedFontColor(Me.lblLineC1, True, False)
        Common.ApplyModuleRelatedFontColor(Me.lblLineC2, True, False)
        Common.ApplyModuleRelatedFontColor(Me.lblLineC3, True, False)
        Common.ApplyModuleRelatedFontColor(Me.lblLineC4, True, False)
        Common.ApplyModuleRelatedFontColor(Me.lblLineC5, True, False)
        Common.ApplyModuleRelatedFontColor(Me.lblLineC6, True, False)
        Common.ApplyModuleRelatedFontColor(Me.lblLineC7, True, False)
        Common.ApplyModuleRelatedFontColor(Me.lblLineC8, True, False)
        Common.ApplyModuleRelatedFontColor(Me.lblLineC10, True, False)
        Common.ApplyModuleRelatedFontColor(Me.PanelControl1, True, False)
        ' The count controls are registered on every Load, so registerCountUserCtrl has to
        ' tolerate controls that are already in the list.
        Call registerCountUserCtrl()
    End Sub

    ''' <summary>
    ''' Adds each of the four count controls to the shared ListUserCtrlCount at most once, because
    ''' the Contains checks skip any control already present. If the list is Nothing, nothing is
    ''' registered.
    ''' </summary>
    Private Sub registerCountUserCtrl()
        If gc_AlertPixel.Instance.ListUserCtrlCount IsNot Nothing Then
            If gc_AlertPixel.Instance.ListUserCtrlCount.Contains(UserCtrlOrder) = False Then
                gc_AlertPixel.Instance.ListUserCtrlCount.Add(UserCtrlOrder)
            End If
            If gc_AlertPixel.Instance.ListUserCtrlCount.Contains(UserCtrlDeliver) = False Then
                gc_AlertPixel.Instance.ListUserCtrlCount.Add(UserCtrlDeliver)
            End If
            If gc_AlertPixel.Instance.ListUserCtrlCount.Contains(UserCtrlPick) = False Then
                gc_AlertPixel.Instance.ListUserCtrlCount.Add(UserCtrlPick)
            End If
            If gc_AlertPixel.Instance.ListUserCtrlCount.Contains(UserCtrlInvoice) = False Then
                gc_AlertPixel.Instance.ListUserCtrlCount.Add(UserCtrlInvoice)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same tree-then-screen routing as cmdShip_Click, keyed on the cmdCashSales caption.
    ''' </summary>
    Private Sub cmdCashSales_Click(sender As System.Object, e As System.EventArgs) Handles cmdCashSales.Click
        gf_Scf_Cls.MainForm.SetClickNodeOnName(gf_Scf_Cls.MainForm.tvSales, Me.cmdCashSales.Text)
        gf_Scf_Cls.MainForm.CallSalesModuleScreen(Me.cmdCashSales.Text)
    End Sub

    ''' <summary>
    ''' Opens the same screen as cmdSO_Click, but through the overload that also takes a filter
    ''' clause. The clause is read from EncryptedStrings by a numeric id.
    ''' </summary>
    Private Sub UserCtrlOrder_ControlClick(sender As Object, e As EventArgs) Handles UserCtrlOrder.ControlClick
        gf_Scf_Cls.MainForm.SetClickNodeOnName(gf_Scf_Cls.MainForm.tvSales, Me.cmdSO.Text)
        Dim s_FilterClause As String = String.Empty
        s_FilterClause = EncryptedStrings.GetString(3785940)
        gf_Scf_Cls.MainForm.CallSalesModuleScreen(Me.cmdSO.Text, s_FilterClause)
    End Sub

    ''' <summary>
    ''' Selects the node and opens the screen named by cmdDO's caption, passing its own filter
    ''' clause id.
    ''' </summary>
    Private Sub UserCtrlDeliver_ControlClick(sender As Object, e As EventArgs) Handles UserCtrlDeliver.ControlClick
        gf_Scf_Cls.MainForm.SetClickNodeOnName(gf_Scf_Cls.MainForm.tvSales, Me.cmdDO.Text)
        Dim s_FilterClause As String = String.Empty
        s_FilterClause = EncryptedStrings.GetString(3786880)
        gf_Scf_Cls.MainForm.CallSalesModuleScreen(Me.cmdDO.Text, s_FilterClause)
    End Sub

    ''' <summary>
    ''' Selects the node and opens the screen named by cmdPicking's caption, passing its own filter
    ''' clause id.
    ''' </summary>
    Private Sub UserCtrlPick_ControlClick(sender As Object, e As EventArgs) Handles UserCtrlPick.ControlClick
        gf_Scf_Cls.MainForm.SetClickNodeOnName(gf_Scf_Cls.MainForm.tvSales, Me.cmdPicking.Text)
        Dim s_FilterClause As String = String.Empty
        s_FilterClause = EncryptedStrings.GetString(3787702)
        gf_Scf_Cls.MainForm.CallSalesModuleScreen(Me.cmdPicking.Text, s_FilterClause)
    End Sub

    ''' <summary>
    ''' Unlike the other count controls, the node name and the screen name come from
    ''' EncryptedStrings rather than from a button caption. They use separate ids (3788548 and
    ''' 3788936), so the two names are read independently.
    ''' </summary>
    Private Sub UserCtrlInvoice_ControlClick(sender As Object, e As EventArgs) Handles UserCtrlInvoice.ControlClick
        gf_Scf_Cls.MainForm.SetClickNodeOnName(gf_Scf_Cls.MainForm.tvSales, EncryptedStrings.GetString(3788548))
        Dim s_FilterClause As String = String.Empty
        s_FilterClause = EncryptedStrings.GetString(3788566)
        gf_Scf_Cls.MainForm.CallSalesModuleScreen(EncryptedStrings.GetString(3788936), s_FilterClause)
    End Sub

End Class

' Routes clicks from the purchase menu's buttons, alert labels and summary controls to screens on
' the main form reached through clsMain.f.frmXtraMain. Button handlers pass their own caption to
' CallPurchaseModuleScreen, so the caption text picks the screen to open. Alert label handlers
' first check an edition lock, then open the alert viewer screen and switch it to one tab page.
' Each background worker builds an alert viewer with one display flag set and shows it modally,
' using the CallAlertMessageViewerForm delegate to reach this control's thread when needed.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Partial Public Class XtraUserCtrlPurchaseMenu
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Barcode callback support"
    ''' <summary>
    ''' Has no parameters and no return value, matching callAlertMessageDialogViewer, so Me.Invoke
    ''' can run it with an empty argument array.
    ''' </summary>
    Public Delegate Sub CallAlertMessageViewerForm()

#End Region

#Region "Event handler"

    Private Sub cmdGoodsReceive_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGoodsReceive.Click
        ' The button's Text is the screen key, so renaming the caption changes which screen opens.
        clsMain.f.frmXtraMain.CallPurchaseModuleScreen(cmdGoodsReceive.Text)
    End Sub


    Private Sub cmdGoodsReturn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGoodsReturn.Click
        ' Before the goods return screen opens, the node in tvPurchasing whose name matches
        ' cmdPO's caption is selected.
        clsMain.f.frmXtraMain.SetClickNodeOnName(clsMain.f.frmXtraMain.tvPurchasing, cmdPO.Text)

        clsMain.f.frmXtraMain.CallPurchaseModuleScreen(cmdGoodsReturn.Text)
    End Sub

    Private Sub cmdPO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPO.Click
        clsMain.f.frmXtraMain.CallPurchaseModuleScreen(cmdPO.Text)
    End Sub

    Private Sub cmdPurchasePayment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPurchasePayment.Click
        clsMain.f.frmXtraMain.CallPurchaseModuleScreen(cmdPurchasePayment.Text)

    End Sub

#End Region

#Region "Alert Message Viewer Callback"

    ''' <summary>
    ''' Has no Handles clause, so it runs only if attached with AddHandler; the same holds for the
    ''' other two alert label handlers.
    ''' </summary>
    Private Sub lblOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' On a locked edition, the handler stops only when ShowUpgrade returns True; if it returns
        ' False, the alert screen still opens.
        If clsMain.f.fj.IsEditionLockFeatures(ProductEditionLimitControl.LockFeatures.NoAlertSystem) Then
            If XtraFrmQuestion.ShowUpgrade Then
                Exit Sub
            End If
        End If
        ' The screen is opened by its resource name first, and the tab is then set on the form
        ' reached through frmOpAlerMsgViewer.
        clsMain.f.frmXtraMain.CallOperationScreenByName(My.Resources.string_alert_event)
        clsMain.f.frmXtraMain.frmOpAlerMsgViewer.tc.SelectedTabPage = clsMain.f.frmXtraMain.frmOpAlerMsgViewer.XtraTabPage1
    End Sub

    Private Sub lblLowStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If clsMain.f.fj.IsEditionLockFeatures(ProductEditionLimitControl.LockFeatures.NoAlertSystem) Then
            If XtraFrmQuestion.ShowUpgrade Then
                Exit Sub
            End If
        End If
        clsMain.f.frmXtraMain.CallOperationScreenByName(My.Resources.string_alert_event)
        ' Low stock maps to XtraTabPage3, while outstanding orders use page 1 and low balance uses
        ' page 2.
        clsMain.f.frmXtraMain.frmOpAlerMsgViewer.tc.SelectedTabPage = clsMain.f.frmXtraMain.frmOpAlerMsgViewer.XtraTabPage3

    End Sub

    Private Sub lblLowBalance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If clsMain.f.fj.IsEditionLockFeatures(ProductEditionLimitControl.LockFeatures.NoAlertSystem) Then
            If XtraFrmQuestion.ShowUpgrade Then
                Exit Sub
            End If
        End If
        clsMain.f.frmXtraMain.CallOperationScreenByName(My.Resources.string_alert_event)
        clsMain.f.frmXtraMain.frmOpAlerMsgViewer.tc.SelectedTabPage = clsMain.f.frmXtraMain.frmOpAlerMsgViewer.XtraTabPage2
    End Sub

    ''' <summary>
    ''' Builds a viewer with none of the b_Show flags set and shows it modally; the workers'
    ''' delegate points here.
    ''' </summary>
    Private Sub callAlertMessageDialogViewer()
        Dim ofrmAlertMessageViewer As New XtraFrmAlertMessageViewer
        ofrmAlertMessageViewer.ShowDialog()

    End Sub

    ''' <summary>
    ''' Runs on a worker thread and sets b_ShowTPInv before the viewer is shown.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim ofrmAlertMessageViewer As New XtraFrmAlertMessageViewer
        ofrmAlertMessageViewer.b_ShowTPInv = True
        ' If InvokeRequired, the delegate is run on this control's thread and shows a new viewer
        ' from callAlertMessageDialogViewer; otherwise this flagged instance is shown modally
        ' here.
        If ofrmAlertMessageViewer.InvokeRequired Then
            Dim d As New CallAlertMessageViewerForm(AddressOf callAlertMessageDialogViewer)
            Me.Invoke(d, New Object() {})
        Else
            ofrmAlertMessageViewer.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Empty, so nothing happens when the worker finishes, including when DoWork threw.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
    End Sub

    ''' <summary>
    ''' Same path as BackgroundWorker1, but sets b_ShowTPShelfLife.
    ''' </summary>
    Private Sub BackgroundWorker2_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        Dim ofrmAlertMessageViewer As New XtraFrmAlertMessageViewer
        ofrmAlertMessageViewer.b_ShowTPShelfLife = True

        If ofrmAlertMessageViewer.InvokeRequired Then
            Dim d As New CallAlertMessageViewerForm(AddressOf callAlertMessageDialogViewer)
            Me.Invoke(d, New Object() {})
        Else
            ofrmAlertMessageViewer.ShowDialog()
        End If

    End Sub

    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted

    End Sub

    ''' <summary>
    ''' Same path again, with b_ShowTPItemReserve set.
    ''' </summary>
    Private Sub BackgroundWorker3_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker3.DoWork
        Dim ofrmAlertMessageViewer As New XtraFrmAlertMessageViewer
        ofrmAlertMessageViewer.b_ShowTPItemReserve = True

        If ofrmAlertMessageViewer.InvokeRequired Then
            Dim d As New CallAlertMessageViewerForm(AddressOf callAlertMessageDialogViewer)
            Me.Invoke(d, New Object() {})
        Else
            ofrmAlertMessageViewer.ShowDialog()
        End If

    End Sub

    Private Sub BackgroundWorker3_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker3.RunWorkerCompleted

    End Sub

#End Region

#Region "User defined control handler"
    ''' <summary>
    ''' Applies the default skin first, then module colours: the title gets False as its second
    ''' argument, while the line labels and the panel get True.
    ''' </summary>
    Private Sub UserCtrlTitle1_LoaderEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ApplyDefaultSkin(Me)
        ApplyModuleRelatedFontColor(lblTitle, False, False)
        ApplyModuleRelatedFontColor(lblTitleLine, True, False)
        ApplyModuleRelatedFontColor(lblLineC1, True, False)
        ApplyModuleRelatedFontColor(lblLineC2, True, False)
        ApplyModuleRelatedFontColor(lblLineC3, True, False)
        ApplyModuleRelatedFontColor(lblLineC4, True, False)
        ApplyModuleRelatedFontColor(lblLineC5, True, False)
        ApplyModuleRelatedFontColor(lblLineC6, True, False)
        ApplyModuleRelatedFontColor(PanelControl1, True, False)

    End Sub
    Private Sub cmdPurchaseBill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPurchaseBill.Click
        clsMain.f.frmXtraMain.CallPurchaseModuleScreen(cmdPurchaseBill.Text)
    End Sub

    ''' <summary>
    ''' Empty, and it has no Handles clause.
    ''' </summary>
    Private Sub DirectAlertAccessControl1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
#End Region


#Region "Control mouse effect handler"

    ''' <summary>
    ''' Public, with no Handles clause, so controls must attach it themselves. A hovered RichTextBox
    ''' also has all its text selected; senders of any other type are left unchanged.
    ''' </summary>
    Public Sub HandlerMouseHover(ByVal sender As Object, ByVal e As System.EventArgs)

        If TypeOf sender Is LabelControl Then
            DirectCast(sender, LabelControl).Appearance.BackColor = Color.LightSteelBlue
        ElseIf TypeOf sender Is RichTextBox Then
            DirectCast(sender, RichTextBox).SelectAll()
            DirectCast(sender, RichTextBox).BackColor = Color.LightSteelBlue
        End If

    End Sub


    ''' <summary>
    ''' Restores LabelControl to Transparent and RichTextBox to g_TreeViewBackColor; the selection
    ''' made on hover is not cleared.
    ''' </summary>
    Public Sub HandlerMouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is LabelControl Then
            DirectCast(sender, LabelControl).Appearance.BackColor = Color.Transparent
        ElseIf TypeOf sender Is RichTextBox Then
            DirectCast(sender, RichTextBox).BackColor = g_TreeViewBackColor
        End If

    End Sub

#End Region

#Region "Unconfirm Variance document alert"

    ''' <summary>
    ''' A click on UserCtrlUnconfirmPO opens the PO screen, passing eStockMoveAddReduct as the
    ''' second argument.
    ''' </summary>
    Private Sub LinkLabelPur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserCtrlUnconfirmPO.ControlClick
        Dim g_Key As String = String.Empty
        g_Key = clsOpCommon.eStockMoveAddReduct
        clsMain.f.frmXtraMain.CallPurchaseModuleScreen(cmdPO.Text, g_Key)
    End Sub
    ''' <summary>
    ''' Outstanding orders open the goods receive screen with the eStockMoveGoodsReceive key.
    ''' </summary>
    Private Sub lblOSCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserCtrlOutstandingOrder.ControlClick
        Dim g_Key As String = String.Empty
        g_Key = clsOpCommon.eStockMoveGoodsReceive
        clsMain.f.frmXtraMain.CallPurchaseModuleScreen(cmdGoodsReceive.Text, g_Key)
    End Sub

    ''' <summary>
    ''' Unconfirmed bills open the purchase bill screen with an empty key, unlike the two handlers
    ''' above.
    ''' </summary>
    Private Sub lblLowStockCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserCtrlUnconfirmBill.ControlClick
        Dim g_Key As String = String.Empty
        g_Key = String.Empty
        clsMain.f.frmXtraMain.CallPurchaseModuleScreen(cmdPurchaseBill.Text, g_Key)
    End Sub

#End Region

End Class

' Opens the stock operation screens and alert pop-ups for a menu user control. CallOperationForm
' maps an operation name to one of six form fields, makes the form again when it is missing or
' disposed, and shows it maximized. The three background worker handlers each pass a lambda to the
' control's own thread, which shows the alert viewer modally with one flag set. The link-click
' handlers do not open forms themselves: they select a node in the main form's tvOperation tree
' and then ask the main form to open the screen with a query string.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports System.Drawing

Partial Public Class XtraUserCtrlOperationMenu
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region " Operation links  "

#Region " Declare Form "

    ''' <summary>
    ''' One cached instance per operation, shared across calls, so a second click brings the open
    ''' window forward instead of opening a duplicate.
    ''' </summary>
    Dim f_StkReserve As XtraFrmStkReserve
    Dim f_StkRelease As XtraFrmStockRelease
    Dim f_StockTransfer As XtraFrmStockTransfer
    Dim f_StockTake As XtraFrmStockTake
    Dim f_StockStorage As XtraFrmStorage
    Dim f_StockRetrieve As XtraFrmRetrieve

#End Region

#Region " Call Operation Form "

    ''' <summary>
    ''' Dispatches on the display text of the chosen operation; a name that matches no Case falls
    ''' through the Select and nothing opens. Each branch shows a wait cursor, gets or makes the
    ''' form, maximizes it, then calls Show and Activate.
    ''' </summary>
    Private Sub CallOperationForm(ByVal c_Operation As String)

        Select Case c_Operation

            Case cGrp_Storage
                Me.Cursor = Cursors.WaitCursor
                ' Two checks are needed: Nothing covers the first call, and IsDisposed covers a
                ' form the user has closed, since a disposed form cannot be shown again.
                If f_StockStorage Is Nothing Then
                    f_StockStorage = New XtraFrmStorage
                End If

                If f_StockStorage.IsDisposed Then
                    f_StockStorage = Nothing
                    f_StockStorage = New XtraFrmStorage
                End If

                ' Only the storage branch sets a start position; the other branches set just the
                ' window state.
                f_StockStorage.StartPosition = FormStartPosition.CenterScreen
                f_StockStorage.WindowState = FormWindowState.Maximized

                f_StockStorage.Show()
                f_StockStorage.Activate()
                Me.Cursor = Cursors.Default

            Case cGrp_Retrieve
                Me.Cursor = Cursors.WaitCursor
                If f_StockRetrieve Is Nothing Then
                    f_StockRetrieve = New XtraFrmRetrieve
                End If
                If f_StockRetrieve.IsDisposed Then
                    f_StockRetrieve = Nothing
                    f_StockRetrieve = New XtraFrmRetrieve
                End If

                ' Unlike the branches below, retrieve does not set TopMost.
                f_StockRetrieve.WindowState = FormWindowState.Maximized

                f_StockRetrieve.Show()
                f_StockRetrieve.Activate()
                Me.Cursor = Cursors.Default

            ' These Case values come from resource strings, so matching depends on the caller
            ' passing the same localized text.
            Case My.Resources.String_FrmMain_tvOperation_ndStockLock_Text
                Me.Cursor = Cursors.WaitCursor
                If f_StkReserve Is Nothing Then
                    f_StkReserve = New XtraFrmStkReserve
                End If

                If f_StkReserve.IsDisposed Then
                    f_StkReserve = Nothing
                    f_StkReserve = New XtraFrmStkReserve
                End If

                f_StkReserve.WindowState = FormWindowState.Maximized
                ' TopMost is cleared so the maximized form does not stay above other windows of
                ' the application.
                f_StkReserve.TopMost = False

                f_StkReserve.Show()
                f_StkReserve.Activate()
                Me.Cursor = Cursors.Default

            Case My.Resources.String_FrmMain_tvOperation_ndStockUnlock_Text
                Me.Cursor = Cursors.WaitCursor
                If f_StkRelease Is Nothing Then
                    f_StkRelease = New XtraFrmStockRelease
                End If

                If f_StkRelease.IsDisposed Then
                    f_StkRelease = Nothing
                    f_StkRelease = New XtraFrmStockRelease
                End If

                f_StkRelease.WindowState = FormWindowState.Maximized
                f_StkRelease.TopMost = False

                f_StkRelease.Show()
                f_StkRelease.Activate()
                Me.Cursor = Cursors.Default

            Case My.Resources.String_FrmMain_tvOperation_ndStockAdjust_Text
                Me.Cursor = Cursors.WaitCursor
                If f_StockTake Is Nothing Then
                    f_StockTake = New XtraFrmStockTake
                End If

                If f_StockTake.IsDisposed Then
                    f_StockTake = Nothing
                    f_StockTake = New XtraFrmStockTake
                End If

                f_StockTake.WindowState = FormWindowState.Maximized
                f_StockTake.TopMost = False

                f_StockTake.Show()
                f_StockTake.Activate()
                Me.Cursor = Cursors.Default

            ' Same get-or-make pattern as the branches above, keyed on the cGrp_StockTransfer
            ' text.
            Case cGrp_StockTransfer

                Me.Cursor = Cursors.WaitCursor
                If f_StockTransfer Is Nothing Then
                    f_StockTransfer = New XtraFrmStockTransfer
                End If

                If f_StockTransfer.IsDisposed Then
                    f_StockTransfer = Nothing
                    f_StockTransfer = New XtraFrmStockTransfer
                End If

                f_StockTransfer.WindowState = FormWindowState.Maximized
                f_StockTransfer.TopMost = False

                f_StockTransfer.Show()
                f_StockTransfer.Activate()
                Me.Cursor = Cursors.Default

        End Select

    End Sub

#End Region

#End Region

#Region "Form Load / Close"

    ''' <summary>
    ''' On load, applies the shared skin and then the module's font colour to the title label, the
    ''' seven line labels and the panel.
    ''' </summary>
    Private Sub XtraUserCtrlOperationMenu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Common.ApplyDefaultSkin(Me)
        Common.ApplyModuleRelatedFontColor(lblTitleLine, True, False)
        Common.ApplyModuleRelatedFontColor(lblLineC1, True, False)
        Common.ApplyModuleRelatedFontColor(lblLineC2, True, False)
        Common.ApplyModuleRelatedFontColor(lblLineC3, True, False)
        Common.ApplyModuleRelatedFontColor(lblLineC4, True, False)
        Common.ApplyModuleRelatedFontColor(lblLineC5, True, False)
        Common.ApplyModuleRelatedFontColor(lblLineC6, True, False)
        Common.ApplyModuleRelatedFontColor(lblLineC7, True, False)
        Common.ApplyModuleRelatedFontColor(PanelControl1, True, False)

    End Sub

#End Region

#Region "Popup Message Viewer"

    ''' <summary>
    ''' Parameterless delegate type, so Control.Invoke can run each worker's lambda on the control's
    ''' owning thread.
    ''' </summary>
    Delegate Sub CallAlertMessageViewerForm()

    ''' <summary>
    ''' Each worker sets a different flag on its viewer: b_ShowTPInv here, b_ShowTPShelfLife and
    ''' b_ShowTPItemReserve below. The viewer is made and shown on the thread that owns this
    ''' control, and ShowDialog blocks that thread until the viewer closes.
    ''' </summary>
    Private Sub bgInvoice_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim d As New CallAlertMessageViewerForm(Sub()
                                                    Dim f1 As New XtraFrmAlertMessageViewer
                                                    f1.b_ShowTPInv = True
                                                    f1.ShowDialog()
                                                    f1.Dispose()
                                                End Sub)
        ' DoWork runs on a pool thread, so InvokeRequired is normally True and the viewer is made
        ' on the UI thread; the direct call covers the case where no marshalling is needed.
        If Me.InvokeRequired Then
            Me.Invoke(d)
        Else
            d.Invoke()
        End If


    End Sub

    ''' <summary>
    ''' Same marshalling as bgInvoice_DoWork, but the viewer opens with b_ShowTPShelfLife set.
    ''' </summary>
    Private Sub bgShelfLife_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        Dim d As New CallAlertMessageViewerForm(Sub()
                                                    Dim f2 As New XtraFrmAlertMessageViewer
                                                    f2.b_ShowTPShelfLife = True
                                                    f2.ShowDialog()
                                                    f2.Dispose()
                                                End Sub)
        If Me.InvokeRequired Then
            Me.Invoke(d)
        Else
            d.Invoke()
        End If
    End Sub


    ''' <summary>
    ''' Same marshalling again, with b_ShowTPItemReserve set.
    ''' </summary>
    Private Sub bgItemReserve_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker3.DoWork
        Dim d As New CallAlertMessageViewerForm(Sub()
                                                    Dim f3 As New XtraFrmAlertMessageViewer
                                                    f3.b_ShowTPItemReserve = True
                                                    f3.ShowDialog()
                                                    f3.Dispose()
                                                End Sub)
        If Me.InvokeRequired Then
            Me.Invoke(d)
        Else
            d.Invoke()
        End If

    End Sub

    ''' <summary>
    ''' Shows the viewer modally with none of the three flags set, on whatever thread calls it, and
    ''' disposes it once it closes.
    ''' </summary>
    Private Sub PopupAlertMessageViewerForm()
        Dim f1 As New XtraFrmAlertMessageViewer
        f1.ShowDialog()
        f1.Dispose()
    End Sub

#End Region

#Region "Operation link page events"

    Private Sub grpOperation_ControlLinkClicked(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Shared hover handler: it checks the sender's type, so one method can be attached to labels
    ''' and rich text boxes alike; other control types are ignored.
    ''' </summary>
    Public Sub HandlerMouseHover(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf (sender) Is DevExpress.XtraEditors.LabelControl Then
            CType(sender, DevExpress.XtraEditors.LabelControl).Appearance.BackColor = Color.LightSteelBlue
        ElseIf TypeOf (sender) Is RichTextBox Then
            ' Selecting all text makes the whole box read as highlighted together with the new
            ' back colour.
            CType(sender, RichTextBox).SelectAll()
            CType(sender, RichTextBox).BackColor = Color.LightSteelBlue
        End If

    End Sub

    ''' <summary>
    ''' Undoes HandlerMouseHover: labels go back to transparent and rich text boxes to
    ''' g_TreeViewBackColor, not to their own earlier colour. The selection made on hover is left in
    ''' place.
    ''' </summary>
    Public Sub HandlerMouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)

        If TypeOf (sender) Is DevExpress.XtraEditors.LabelControl Then
            CType(sender, DevExpress.XtraEditors.LabelControl).Appearance.BackColor = Color.Transparent
        ElseIf TypeOf (sender) Is RichTextBox Then

            CType(sender, RichTextBox).BackColor = g_TreeViewBackColor
        End If

    End Sub

    Private Sub grpStockStorage_ControlLinkClicked(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Wired to UserCtrlCycleCount, and it opens the stock-adjust screen.
    ''' </summary>
    Private Sub grpStockXfr_ControlLinkClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles UserCtrlCycleCount.ControlClick

        ' Selects the tree node first so the main form's navigation matches the screen being
        ' opened.
        f.frmMain.SetClickNodeOnName(f.frmMain.tvOperation, My.Resources.String_FrmMain_tvOperation_ndStockAdjust_Text)
        Dim cQuery As String = String.Empty
        ' The module value goes between two fixed parts; for example, if f.VariableModule.ToString
        ' gives "2", cQuery is XtraFrmMain_cQuery1 & "2" & XtraFrmMain_cQuery2.
        cQuery = XtraFrmMain_cQuery1 & f.VariableModule.ToString & XtraFrmMain_cQuery2

        f.frmMain.CallOperationScreenByName(My.Resources.String_FrmMain_tvOperation_ndStockAdjust_Text, cQuery)
    End Sub

    ''' <summary>
    ''' Wired to UserCtrlStockTransfer, and it opens the Stock_Transfer screen.
    ''' </summary>
    Private Sub grpStockLock_ControlLinkClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles UserCtrlStockTransfer.ControlClick
        f.frmMain.SetClickNodeOnName(f.frmMain.tvOperation, Stock_Transfer)
        Dim cQuery As String = String.Empty
        ' Unlike the other two link handlers, this query uses no module value.
        cQuery = XtraFrmMain_cQuery3
        f.frmMain.CallOperationScreenByName(Stock_Transfer, cQuery)
    End Sub

    ''' <summary>
    ''' Wired to UserCtrlLock, and it opens the stock-unlock screen.
    ''' </summary>
    Private Sub grpStockUnlock_ControlLinkClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles UserCtrlLock.ControlClick

        f.frmMain.SetClickNodeOnName(f.frmMain.tvOperation, My.Resources.String_FrmMain_tvOperation_ndStockUnlock_Text)
        Dim cQuery As String = String.Empty
        ' Built like the cycle-count query, but it ends with XtraFrmMain_cQuery4 in place of
        ' cQuery2.
        cQuery = XtraFrmMain_cQuery1 & f.VariableModule.ToString & XtraFrmMain_cQuery4
        f.frmMain.CallOperationScreenByName(My.Resources.String_FrmMain_tvOperation_ndStockUnlock_Text, cQuery)

    End Sub


#End Region

End Class

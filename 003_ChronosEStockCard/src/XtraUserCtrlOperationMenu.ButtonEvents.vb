' Drives the operation menu's buttons and their visual state. Enter, focus and mouse handlers swap
' the IN and OUT buttons between hover and idle images. Click handlers send each operation to the
' main form reached through _MainFrmHandler. Adjust, lock, unlock and transfer first select a
' tvOperation node by resource text and then open the screen by name, while IN and OUT load forms
' into tabs under a wait cursor. Customer, supplier and product entry check edition limits before
' a modal form opens on a new row, and alert handlers check a feature lock before opening the
' alert screen and picking a tab.
Partial Public Class XtraUserCtrlOperationMenu
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Keyboard entry gets the same look as hovering; the transparent MouseOverBackColor stops the
    ''' flat button's hover color from covering the stretched image.
    ''' </summary>
    Private Sub cmdIN_Enter(sender As Object, e As System.EventArgs) Handles cmdIN.Enter
        Me.cmdIN.BackgroundImage = My.Resources.in_mouse_hover
        Me.cmdIN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdIN.FlatAppearance.MouseOverBackColor = Color.Transparent
    End Sub

    ''' <summary>
    ''' Repeats the Enter styling, so gaining focus by any route shows the hover image.
    ''' </summary>
    Private Sub cmdIN_GotFocus(sender As System.Object, e As System.EventArgs) Handles cmdIN.GotFocus
        Me.cmdIN.BackgroundImage = My.Resources.in_mouse_hover
        Me.cmdIN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdIN.FlatAppearance.MouseOverBackColor = Color.Transparent
    End Sub

    ''' <summary>
    ''' Restores the idle image once focus moves off the button.
    ''' </summary>
    Private Sub cmdIN_Leave(sender As System.Object, e As System.EventArgs) Handles cmdIN.Leave
        Me.cmdIN.BackgroundImage = My.Resources.in_mouse_leave
        Me.cmdIN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    End Sub

    ''' <summary>
    ''' cmdOUT is reset to idle first, so hovering IN clears any hover image that focus left on OUT.
    ''' </summary>
    Private Sub cmdIN_MouseHover(sender As System.Object, e As System.EventArgs) Handles cmdIN.MouseHover
        Me.cmdOUT.BackgroundImage = My.Resources.out_mouse_leave
        Me.cmdOUT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdIN.BackgroundImage = My.Resources.in_mouse_hover
        Me.cmdIN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdIN.FlatAppearance.MouseOverBackColor = Color.Transparent
    End Sub

    ''' <summary>
    ''' Restores the idle image when the pointer leaves, even if the button still holds focus.
    ''' </summary>
    Private Sub cmdIN_MouseLeave(sender As Object, e As System.EventArgs) Handles cmdIN.MouseLeave
        Me.cmdIN.BackgroundImage = My.Resources.in_mouse_leave
        Me.cmdIN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    End Sub

    ''' <summary>
    ''' Mirrors the IN handlers: cmdIN goes back to idle before cmdOUT takes the hover image.
    ''' </summary>
    Private Sub cmdOUT_Enter(sender As Object, e As System.EventArgs) Handles cmdOUT.Enter
        Me.cmdIN.BackgroundImage = My.Resources.in_mouse_leave
        Me.cmdIN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdOUT.BackgroundImage = My.Resources.out_mouse_hover
        Me.cmdOUT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdOUT.FlatAppearance.MouseOverBackColor = Color.Transparent
    End Sub

    Private Sub cmdOUT_Leave(sender As Object, e As System.EventArgs) Handles cmdOUT.Leave
        Me.cmdOUT.BackgroundImage = My.Resources.out_mouse_leave
        Me.cmdOUT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    End Sub

    ''' <summary>
    ''' Same pairing as Enter, so at most the hovered button of the two shows its hover image.
    ''' </summary>
    Private Sub cmdOUT_MouseHover(sender As System.Object, e As System.EventArgs) Handles cmdOUT.MouseHover
        Me.cmdIN.BackgroundImage = My.Resources.in_mouse_leave
        Me.cmdIN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdOUT.BackgroundImage = My.Resources.out_mouse_hover
        Me.cmdOUT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdOUT.FlatAppearance.MouseOverBackColor = Color.Transparent
    End Sub

    Private Sub cmdOUT_MouseLeave(sender As Object, e As System.EventArgs) Handles cmdOUT.MouseLeave
        Me.cmdOUT.BackgroundImage = My.Resources.out_mouse_leave
        Me.cmdOUT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    End Sub

    ''' <summary>
    ''' The form is blocked only when a customer limit applies and is exceeded; the message then
    ''' shows the balance from GetCustomerLimitBalance with the cust message type.
    ''' </summary>
    Private Sub UserCtrlCustomer_ControlClick(sender As Object, e As System.EventArgs)
        If _MainFrmHandler.EditionLimitControl.IsCustomerLimit AndAlso _MainFrmHandler.EditionLimitControl.IsCustomerExceedLimit Then
            _MainFrmHandler.EditionLimitControl.ShowLimitMessage(Me.LookAndFeel, _MainFrmHandler.EditionLimitControl.GetCustomerLimitBalance, ProductEditionLimitControl.LimitMessageType.cust)
        Else
            Dim copiedDs As New DataSet
            ' The schema DataSet is read over the main form's shared connection and transaction.
            copiedDs = Common.LookupCustomerSchema(_MainFrmHandler.DbConnection, _MainFrmHandler.DbTransaction)
            ' NewRow builds a detached row with table 0's columns; the form gets it as FocusedRow
            ' together with the DataSet that defines its schema.
            Dim newRow As DataRow = copiedDs.Tables(0).NewRow
            Dim customerFrm As New XtraFrmCustomer
            customerFrm.StartPosition = FormStartPosition.CenterScreen
            customerFrm.OriginalDs = copiedDs
            customerFrm.FocusedRow = newRow
            customerFrm.TableMode = Constants.Master.Customer
            ' ShowDialog blocks until the form closes, so the form and DataSet are disposed only
            ' after editing ends.
            customerFrm.ShowDialog()
            customerFrm.Dispose()
            customerFrm = Nothing
            copiedDs.Dispose()
            copiedDs = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the customer handler, with supplier limits, LookupSupplierSchema and the supp
    ''' message type.
    ''' </summary>
    Private Sub UserCtrlSuppplier_ControlClick(sender As Object, e As System.EventArgs)
        If _MainFrmHandler.EditionLimitControl.IsSupplierLimit AndAlso _MainFrmHandler.EditionLimitControl.IsSupplierExceedLimit Then
            _MainFrmHandler.EditionLimitControl.ShowLimitMessage(Me.LookAndFeel, _MainFrmHandler.EditionLimitControl.GetSupplierLimitBalance, ProductEditionLimitControl.LimitMessageType.supp)
        Else
            Dim copiedDs As New DataSet
            copiedDs = Common.LookupSupplierSchema(_MainFrmHandler.DbConnection, _MainFrmHandler.DbTransaction)
            Dim newRow As DataRow = copiedDs.Tables(0).NewRow
            Dim supplierFrm As New XtraFrmSupplier
            supplierFrm.StartPosition = FormStartPosition.CenterScreen
            supplierFrm.OriginalDs = copiedDs
            supplierFrm.FocusedRow = newRow
            supplierFrm.TableMode = Constants.Master.Supplier
            supplierFrm.ShowDialog()
            supplierFrm.Dispose()
            supplierFrm = Nothing
            copiedDs.Dispose()
            copiedDs = Nothing
        End If
    End Sub
    Private Sub UserCtrlProduct_ControlClick(sender As Object, e As System.EventArgs)
        If _MainFrmHandler.EditionLimitControl.IsProductLimit AndAlso _MainFrmHandler.EditionLimitControl.isProductExceedLimit Then
            _MainFrmHandler.EditionLimitControl.ShowLimitMessage(Me.LookAndFeel, _MainFrmHandler.EditionLimitControl.GetProductLimitBalance, ProductEditionLimitControl.LimitMessageType.item)
        Else
            Dim copiedDs As New DataSet
            ' LookupItem is called with False and -1 instead of a schema lookup; its table 0 still
            ' supplies the columns for the new row.
            copiedDs = Common.LookupItem(_MainFrmHandler.DbConnection, _MainFrmHandler.DbTransaction, False, -1)
            Dim newRow As DataRow = copiedDs.Tables(0).NewRow
            Dim _frmProduct As New XtraFrmProduct
            _frmProduct.StartPosition = FormStartPosition.CenterScreen
            _frmProduct.OriginalDs = copiedDs
            _frmProduct.FocusedRow = newRow
            _frmProduct.TableMode = Constants.Master.Product
            _frmProduct.ShowDialog()
            _frmProduct.Dispose()
            _frmProduct = Nothing
            copiedDs.Dispose()
            copiedDs = Nothing
        End If

    End Sub

    ''' <summary>
    ''' The tree node is selected before the screen opens, and both calls use the same stock-adjust
    ''' text, so tree and screen stay in step.
    ''' </summary>
    Private Sub UserCtrlStockAdjustment_ControlClick(sender As Object, e As System.EventArgs) Handles cmdCycleCount.Click
        _MainFrmHandler.MainForm.SetClickNodeOnName(_MainFrmHandler.MainForm.tvOperation, My.Resources.String_FrmMain_tvOperation_ndStockAdjust_Text)
        _MainFrmHandler.MainForm.CallOperationScreenByName(My.Resources.String_FrmMain_tvOperation_ndStockAdjust_Text)
    End Sub

    Private Sub UserCtrlStockIN_ControlClick(sender As Object, e As System.EventArgs) Handles cmdIN.Click
        ' The wait cursor covers CallStorageFormToTab, which loads frmStorage into the TpIN tab;
        ' the default cursor comes back afterwards.
        Me.Cursor = Cursors.WaitCursor
        _MainFrmHandler.MainForm.CallStorageFormToTab(_MainFrmHandler.MainForm.frmStorage, _MainFrmHandler.MainForm.TpIN)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same select-then-open order as stock adjustment, keyed by the stock-lock text.
    ''' </summary>
    Private Sub UserCtrlLock_ControlClick(sender As Object, e As System.EventArgs) Handles cmdLock.Click
        _MainFrmHandler.MainForm.SetClickNodeOnName(_MainFrmHandler.MainForm.tvOperation, My.Resources.String_FrmMain_tvOperation_ndStockLock_Text)
        _MainFrmHandler.MainForm.CallOperationScreenByName(My.Resources.String_FrmMain_tvOperation_ndStockLock_Text)
    End Sub

    Private Sub UserCtrlStockOUT_ControlClick(sender As Object, e As System.EventArgs) Handles cmdOUT.Click
        Me.Cursor = Cursors.WaitCursor
        ' OUT uses CallRetrieveFormToTab with frmOUTScreen and TpOUT under the same wait cursor as
        ' IN.
        _MainFrmHandler.MainForm.CallRetrieveFormToTab(_MainFrmHandler.MainForm.frmOUTScreen, _MainFrmHandler.MainForm.TpOUT)
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub UserCtrlStockTransfer_ControlClick(sender As Object, e As System.EventArgs) Handles cmdStockTrans.Click
        ' The tree node is found by the transfer text; the screen is opened by its _Out name, the same text.
        _MainFrmHandler.MainForm.SetClickNodeOnName(_MainFrmHandler.MainForm.tvOperation, Constants.Resources.String_FrmMain_tvOperation_ndStockTransfer_Text)
        _MainFrmHandler.MainForm.CallOperationScreenByName(Constants.Resources.String_FrmMain_tvOperation_ndStockTransfer_Text_Out)
    End Sub

    Private Sub UserCtrlUnLock_ControlClick(sender As Object, e As System.EventArgs) Handles cmdUnlock.Click
        ' Same select-then-open order, keyed by the stock-unlock text.
        _MainFrmHandler.MainForm.SetClickNodeOnName(_MainFrmHandler.MainForm.tvOperation, My.Resources.String_FrmMain_tvOperation_ndStockUnlock_Text)
        _MainFrmHandler.MainForm.CallOperationScreenByName(My.Resources.String_FrmMain_tvOperation_ndStockUnlock_Text)
    End Sub

    Private Sub UserCtrlAlertEvent_ControlClick(sender As Object, e As System.EventArgs)
        ' AndAlso means ShowUpgrade is called only when the alert feature is locked; a True result
        ' exits, and a False one lets the screen open anyway.
        If _MainFrmHandler.EditionLimitControl.IsEditionLockFeatures(ProductEditionLimitControl.LockFeatures.NoAlertSystem) AndAlso XtraFrmQuestion.ShowUpgrade Then Exit Sub
        _MainFrmHandler.MainForm.CallOperationScreenByName(My.Resources.string_alert_event)
        ' The tab is set after CallOperationScreenByName so it applies to the screen just shown;
        ' this handler picks XtraTabPage1.
        _MainFrmHandler.MainForm.frmOpAlerMsgViewer.tc.SelectedTabPage = _MainFrmHandler.MainForm.frmOpAlerMsgViewer.XtraTabPage1
    End Sub

    Private Sub UserCtrlAlertReorder_ControlClick(sender As Object, e As System.EventArgs)
        ' Same lock check and screen as the event handler.
        If _MainFrmHandler.EditionLimitControl.IsEditionLockFeatures(ProductEditionLimitControl.LockFeatures.NoAlertSystem) AndAlso XtraFrmQuestion.ShowUpgrade Then Exit Sub
        _MainFrmHandler.MainForm.CallOperationScreenByName(My.Resources.string_alert_event)
        ' Only the chosen tab differs from the event handler: XtraTabPage3.
        _MainFrmHandler.MainForm.frmOpAlerMsgViewer.tc.SelectedTabPage = _MainFrmHandler.MainForm.frmOpAlerMsgViewer.XtraTabPage3
    End Sub

    Private Sub UserCtrlAlertExpired_ControlClick(sender As Object, e As System.EventArgs)
        If _MainFrmHandler.EditionLimitControl.IsEditionLockFeatures(ProductEditionLimitControl.LockFeatures.NoAlertSystem) AndAlso XtraFrmQuestion.ShowUpgrade Then Exit Sub
        _MainFrmHandler.MainForm.CallOperationScreenByName(My.Resources.string_alert_event)
        ' Same screen again, selecting XtraTabPage2.
        _MainFrmHandler.MainForm.frmOpAlerMsgViewer.tc.SelectedTabPage = _MainFrmHandler.MainForm.frmOpAlerMsgViewer.XtraTabPage2
    End Sub
    Public Property lblRpt1 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' Holds label controls addressed by position; each item is cast to LabelControl when written.
    ''' </summary>
    Private cmDRpt As ArrayList
    ''' <summary>
    ''' Sets the text and tag of the label at index. An empty list makes the call do nothing;
    ''' otherwise index must lie between 0 and Count - 1, so for three labels valid indexes are 0, 1
    ''' and 2.
    ''' </summary>
    Private Sub SetReportLabel(ByVal index As Integer, ByVal labelText As String, ByVal labelTag As String)
        If cmDRpt.Count = 0 Then
            Exit Sub
        End If
        ' Text and Tag are written through separate casts of the same item, so both land on one
        ' label.
        CType(cmDRpt.Item(index), DevExpress.XtraEditors.LabelControl).Text = labelText
        CType(cmDRpt.Item(index), DevExpress.XtraEditors.LabelControl).Tag = labelTag
    End Sub


End Class

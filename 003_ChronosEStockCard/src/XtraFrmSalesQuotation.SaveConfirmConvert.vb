' Runs the sales quotation form's transaction actions: void, duplicate, input checks before
' saving, revision switching, confirm, attachments and conversion to a sales order. Most actions
' key on the form's strTxnNo and intRevNo, and an intRevNo of -1 makes void and confirm do
' nothing. After a back-end call succeeds, the new status text is written to txtStatus, passed to
' EnableControl, and UpdateBackTOLHSList is called. ConfirmTxn fills ConvertInfo through
' PopulateConvertToInfo, and ConvertTo_Click later sets its target type before opening the sales
' order tab. Both revision entry paths, the lookup button and leaving the revision box, end in
' GetRevision.
Imports Chronos.ChronosCl
Imports Chronos.ChronosCl.clsSalesQuotation
Imports Chronos.ChronosCl.clsPurchaseQuotation
Partial Public Class XtraFrmSalesQuotation
   Inherits DevExpress.XtraEditors.XtraForm

#Region "VOID"

   ''' <summary>
   ''' Voids the current revision through clsSalesQuotation.VoidTxn. The question box defaults to
   ''' No, so pressing Enter cancels without touching the data.
   ''' </summary>
   Protected Sub VoidTxn()
       If DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_COM_VOID_CONFORMATION, My.Resources.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
       ' A revision number of -1 means nothing is saved yet, so the handler ends silently with no
       ' message.
       If intRevNo <> -1 Then
           Dim bolRet As Boolean
           Dim objVoidInfo As New VoidInfo
           objVoidInfo.strTxnNo = strTxnNo
           objVoidInfo.intRevTxnNo = intRevNo
           objVoidInfo.strType = "SALES_QUOTATION"
           Dim objSalesQuotation As New clsSalesQuotation(Dalvovia.LIB.MDIParent.ConString)
           bolRet = objSalesQuotation.VoidTxn(objVoidInfo)
           If bolRet = True Then
               DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_COM_VOID_OKAY, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
               ' The same status string is handed to EnableControl, so the text set here decides
               ' the control state that follows.
               txtStatus.Text = "VOID"
               EnableControl(txtStatus.Text)
               UpdateBackTOLHSList()
           Else
               DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_COM_VOID_FAILED, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
           End If
       End If
   End Sub

#End Region

#Region "DUPLICATE"

   ''' <summary>
   ''' Duplicates only a saved quotation: the number must not be the "AUTO" placeholder and a
   ''' revision must exist. The order matters: the source is loaded first, then
   ''' GiveNumberToEachMasterRow and InitDefaultValue run over it, and EnableControl gets an empty
   ''' status.
   ''' </summary>
   Private Sub cmdDup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDup.Click
       If strTxnNo.Trim <> "AUTO" AndAlso intRevNo <> -1 Then
           Dim row As DataRow
           ' NewRow only borrows the table's schema; the row is never added, so dsData stays
           ' unchanged and the row serves only as a number-plus-revision key for GetTxnMasterRow.
           row = dsData.Tables(0).NewRow
           row(COLUMN_NAME_TXNNO) = strTxnNo
           row(COLUMN_NAME_REVISION_TXNNO) = intRevNo

           GetTxnMasterRow(row)

           GiveNumberToEachMasterRow(dtSettings, intBeforeCode)

           row = Nothing

           InitDefaultValue()
           EnableControl(String.Empty)
       End If
   End Sub

#End Region

#Region "SAVE"

   ''' <summary>
   ''' Saving itself happens inside IsSavedSalesQuote; its Boolean result only decides whether the
   ''' handler ends early.
   ''' </summary>
   Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
       If IsSavedSalesQuote() = True Then Exit Sub
   End Sub

   ''' <summary>
   ''' Checks the header fields, then every grid row, and stops at the first failure: it shows a
   ''' message, focuses the offending control or row, flags the grid column and returns -1. When
   ''' every check passes, the function returns the 0 assigned on the next line.
   ''' </summary>
   Protected Function VerifyInput() As Integer
       VerifyInput = 0

       If GlkCustomer.Text.Trim = String.Empty Then
           DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_ENTER_CUSTOMER, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
           GlkCustomer.Focus()
           Return -1
       End If

       If glkCurrency.Text.Trim = String.Empty Then
           DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_ENTER_CURRENCY, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
           glkCurrency.Focus()
           Return -1
       End If

       ' EditValue is tested for Nothing first, because calling ToString on Nothing would throw.
       If glkPaymentTerm.EditValue Is Nothing OrElse glkPaymentTerm.EditValue.ToString.Trim = String.Empty Then
           DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_SO_ENTER_PAYMENT_TERM, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
           glkPaymentTerm.Focus()
           Return -1
       End If

       ' An empty grid fails here, before the row loop runs.
       If gv.RowCount = 0 Then
           DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.msg_ENTER_ITEM_CODE, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
           glkItem.Focus()
           Return -1
       End If

       For intCount As Integer = 0 To gv.RowCount - 1 Step 1
           ' A DBNull cell converts to an empty string through ToString, so blank cells fail this
           ' test.
           If gv.GetRowCellValue(intCount, COLN_ITEMCODE).ToString = String.Empty Then
               DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.msg_ENTER_ITEM_CODE, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
               gv.FocusedRowHandle = intCount
               gv.SelectRow(intCount)
               gv.SetColumnError(gv.Columns(COLN_ITEMCODE), My.Resources.Resources.msg_ENTER_ITEM_CODE, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
               gv.Focus()
               Return -1
           Else
               ' Each check that passes clears its column error, so a mark left by an earlier
               ' failed attempt does not linger once the row is corrected.
               gv.SetColumnError(gv.Columns(COLN_ITEMCODE), Nothing)
           End If

           If gv.GetRowCellValue(intCount, COLN_REQUIRED_QTY).ToString = String.Empty Then
               DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_ENTER_REQUIRED_QTY, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
               gv.FocusedRowHandle = intCount
               gv.SelectRow(intCount)
               gv.SetColumnError(gv.Columns(COLN_REQUIRED_QTY), My.Resources.Resources.Msg_ENTER_REQUIRED_QTY, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
               gv.Focus()
               Return -1
           Else
               gv.SetColumnError(gv.Columns(COLN_REQUIRED_QTY), Nothing)
           End If

           If gv.GetRowCellValue(intCount, COLN_UOM).ToString = String.Empty Then
               DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_UOM_NOT_FOUND, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
               gv.FocusedRowHandle = intCount
               gv.SelectRow(intCount)
               gv.SetColumnError(gv.Columns(COLN_UOM), My.Resources.Resources.Msg_UOM_NOT_FOUND, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
               gv.Focus()
               Return -1
           Else
               gv.SetColumnError(gv.Columns(COLN_UOM), Nothing)
           End If

           ' This empty-price check has no Else branch; the price column's error is cleared only
           ' by the sign check below.
           If gv.GetRowCellValue(intCount, COLN_UNIT_PRICE).ToString = String.Empty Then
               DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_ENTER_UNIT_PRICE, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
               gv.FocusedRowHandle = intCount
               gv.SelectRow(intCount)
               gv.SetColumnError(gv.Columns(COLN_UNIT_PRICE), My.Resources.Resources.Msg_ENTER_UNIT_PRICE, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
               gv.Focus()
               Return -1
           End If
           ' Only values below zero fail, so a price of 0 is accepted while -5 is rejected.
           If Common.GetDouble(gv.GetRowCellValue(intCount, COLN_UNIT_PRICE)) < 0 Then
               DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
               gv.FocusedRowHandle = intCount
               gv.SelectRow(intCount)
               gv.SetColumnError(gv.Columns(COLN_UNIT_PRICE), My.Resources.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
               gv.Focus()
               Return -1
           Else
               gv.SetColumnError(gv.Columns(COLN_UNIT_PRICE), Nothing)
           End If

           ' A blank line total means the row's total was never calculated, so the row is refused.
           If gv.GetRowCellValue(intCount, COLN_LINE_TOTAL).ToString = String.Empty Then
               DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_SO_CAL_LINE_TOTAL_FAILED, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
               gv.FocusedRowHandle = intCount
               gv.SelectRow(intCount)
               gv.SetColumnError(gv.Columns(COLN_LINE_TOTAL), My.Resources.Resources.Msg_SO_CAL_LINE_TOTAL_FAILED, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
               gv.Focus()
               Return -1
           Else
               gv.SetColumnError(gv.Columns(COLN_LINE_TOTAL), Nothing)
           End If
       Next
       If gv.RowCount > 0 Then
           ' An empty net amount box fails the save even when every row is valid.
           If txtNetAmount.Text.Trim = String.Empty Then
               DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_SO_CAL_NET_AMOUNT_FAILED, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
               txtNetAmount.Focus()
               Return -1
           End If
       End If
       ' Reached only after every check passed and every column error was cleared.
       gv.RefreshData()
   End Function

#End Region

   ''' <summary>
   ''' Loads a quotation when its row is pressed in the transaction list. CalcHitInfo gives a
   ''' negative handle for headers, group rows and empty space, so only data rows load.
   ''' </summary>
   Private Sub GridViewTxnList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gcTxnList.MouseDown
       Dim celHitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = GridViewTxnList.CalcHitInfo(e.X, e.Y)
       If celHitInfo.RowHandle >= 0 Then
           Dim row As DataRow = Nothing
           row = GridViewTxnList.GetDataRow(celHitInfo.RowHandle)
           ' GetDataRow can return Nothing for a handle that has no data row behind it.
           If Not row Is Nothing Then
               GetTxnMasterRow(row)
           End If
       End If
   End Sub

#Region "Bill To"

   ''' <summary>
   ''' Keeps the ship-to fields of header row 0 in step with the checkbox. When checked, the bill-to
   ''' memo text is copied into ship-to and the flag is set. When unchecked, ship-to is blanked only
   ''' if the stored bill-to still equals the memo, and otherwise it is kept. An indeterminate state
   ''' matches neither branch and leaves the row unchanged.
   ''' </summary>
   Private Sub ChkShipSameBill_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkShipSameBill.CheckStateChanged
       If ChkShipSameBill.CheckState = CheckState.Checked Then
           If Not dsTxnData Is Nothing AndAlso dsTxnData.Tables.Count > 0 AndAlso dsTxnData.Tables(0).Rows.Count > 0 Then
               dsTxnData.Tables(0).Rows(0)(COLUMN_NAME_SHIP_TO_ADDRESS) = MemoBilLTo.Text
               dsTxnData.Tables(0).Rows(0)(COLUMN_NAME_SHIP_SAME_BILL) = True
           End If
       ElseIf ChkShipSameBill.CheckState = CheckState.Unchecked Then
           If Not dsTxnData Is Nothing AndAlso dsTxnData.Tables.Count > 0 AndAlso dsTxnData.Tables(0).Rows.Count > 0 Then
               If dsTxnData.Tables(0).Columns.Contains(COLUMN_NAME_BILL_TO_ADDRESS) Then
                   If Common.GetString(dsTxnData.Tables(0).Rows(0)(COLUMN_NAME_BILL_TO_ADDRESS)).Equals(MemoBilLTo.Text) Then
                       dsTxnData.Tables(0).Rows(0)(COLUMN_NAME_SHIP_TO_ADDRESS) = String.Empty
                   End If
               End If
               dsTxnData.Tables(0).Rows(0)(COLUMN_NAME_SHIP_SAME_BILL) = False
           End If
       End If
   End Sub

#End Region

   ''' <summary>
   ''' Opens the revision picker for this transaction with the typed revision. intRevTxnNo is -1
   ''' because the internal number is not known yet, and the pick goes on to GetRevision.
   ''' </summary>
   Private Sub txtRevision_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtRevision.ButtonClick
       Dim objRevInfo As New CheckRevisionInfo
       objRevInfo.intCompanyID = Dalvovia.LIB.MDIParent.CompanyID
       objRevInfo.intRevTxnNo = -1
       objRevInfo.strTxnNo = strTxnNo
       objRevInfo.strRevisionNo = txtRevision.Text.Trim
       objRevInfo.strType = "SALES_QUOTATION"
       Dim RevisionInfo As CheckRevisionInfo = XtraFrmViewRevision.ViewRevision(objRevInfo)
       GetRevision(RevisionInfo)
   End Sub

   ''' <summary>
   ''' The requested revision is compared with strRevNo ignoring case and spaces, so " r1" against
   ''' "R1" returns early without reloading.
   ''' </summary>
   Protected Sub GetRevision(ByVal _RevisionInfo As CheckRevisionInfo)
       If _RevisionInfo.strRevisionNo.ToUpper.Trim.Equals(strRevNo.ToUpper.Trim) Then
           Exit Sub
       End If
       Dim comm As New SalesComm(Dalvovia.LIB.MDIParent.ConString)
       ' An invalid revision stops the method quietly, with no message and no reload.
       If comm.IsValidRevision(_RevisionInfo) = False Then
           _RevisionInfo = Nothing
           comm = Nothing
           Exit Sub
       End If

       Dim row As DataRow
       ' As in duplicate, an unattached NewRow carries only the key fields that GetTxnMasterRow
       ' loads from.
       row = dsData.Tables(0).NewRow
       row(COLUMN_NAME_TXNNO) = strTxnNo
       row(COLUMN_NAME_REVISION_TXNNO) = _RevisionInfo.intRevTxnNo
       GetTxnMasterRow(row)
       row = Nothing

       ' Enable / Disable Control based on latest revision number
       If comm.IsLatestRevision(_RevisionInfo) = True Then
           EnableControl(txtStatus.Text)
       Else
           ' Older revisions get the "NOT LATEST" state rather than their own status, so they open
           ' with a different control set.
           EnableControl("NOT LATEST")
       End If

       _RevisionInfo = Nothing
       comm = Nothing
   End Sub

#Region "CONFIRM"

   Private Sub cmdConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConfirm.Click
       ConfirmTxn()
   End Sub

   ''' <summary>
   ''' Prepares ConvertInfo with the source quotation. ToType stays empty until a menu item in
   ''' ConvertTo_Click sets it. The number comes from txtTxnNo, not from strTxnNo.
   ''' </summary>
   Protected Sub PopulateConvertToInfo()
       ConvertInfo.StrSONO = txtSoNo.Text.Trim()
       ConvertInfo.FromTxnNo = txtTxnNo.Text.Trim
       ConvertInfo.FromRevNo = intRevNo
       ConvertInfo.FromType = "SALES_QUOTATION"
       ConvertInfo.ToType = ""
   End Sub

   ''' <summary>
   ''' Confirms the current revision only while the quotation is still open. An expired quotation
   ''' gets an info message and is left unconfirmed.
   ''' </summary>
   Protected Sub ConfirmTxn()
       If intRevNo <> -1 Then
           If clsSalesQuotation.IsSalesQuoteStillOpen(Dalvovia.LIB.MDIParent.ConString, intRevNo) = False Then
               DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_SO_ALREADY_EXPIRED_UNABLE_TO_CONVERT_INTO_SO, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
               Return
           End If

           Dim bolRet As Boolean
           Dim objConfirmInfo As New ConfirmInfo
           objConfirmInfo.strTxnNo = strTxnNo
           objConfirmInfo.intRevTxnNo = intRevNo
           objConfirmInfo.strType = "SALES_QUOTATION"
           Dim objSalesQuotation As New clsSalesQuotation(Dalvovia.LIB.MDIParent.ConString)
           bolRet = objSalesQuotation.ConfirmTxn(objConfirmInfo)
           If bolRet = True Then
               DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_COM_CONFIRM_OKAY, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
               txtStatus.Text = "CONFIRMED"
               EnableControl(txtStatus.Text)
               UpdateBackTOLHSList()
               objSalesQuotation = Nothing
               ' ConvertInfo is filled only after a confirm succeeds, so a failed confirm leaves
               ' it as it was.
               PopulateConvertToInfo()
           Else
               DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_COM_CONFIRM_FAILED, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
           End If
       End If
   End Sub

#End Region

#Region "Attachment"

   ''' <summary>
   ''' Leaving the revision box loads the typed revision directly, without the picker. An empty box
   ''' is skipped.
   ''' </summary>
   Private Sub txtRevision_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRevision.Validated
       If txtRevision.Text.Trim = String.Empty Then Exit Sub
       Dim objRevInfo As New CheckRevisionInfo
       objRevInfo.intCompanyID = Dalvovia.LIB.MDIParent.CompanyID
       objRevInfo.intRevTxnNo = -1
       objRevInfo.strTxnNo = strTxnNo
       objRevInfo.strRevisionNo = txtRevision.Text.Trim
       objRevInfo.strType = "SALES_QUOTATION"
       GetRevision(objRevInfo)
   End Sub

   ''' <summary>
   ''' Passes a copy of dtiAttachment to the dialog, so the form's table changes only when the
   ''' dialog returns a table. The dialog's result replaces the form's table, and the link text is
   ''' then reloaded from a further copy.
   ''' </summary>
   Private Sub HyperLinkEditAttachment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HyperLinkEditAttachment.Click
       Dim objAttachmentInfo As New CheckAttachmentInfo
       objAttachmentInfo.intCompanyID = Dalvovia.LIB.MDIParent.CompanyID
       objAttachmentInfo.intRevTxnNo = intRevNo
       objAttachmentInfo.strRevisionNo = txtRevision.Text.Trim
       objAttachmentInfo.strType = "SALES_QUOTATION"
       objAttachmentInfo.strTxnNo = strTxnNo
       objAttachmentInfo.TxnStatus = txtStatus.Text.Trim()
       objAttachmentInfo.dtAttachment = dtiAttachment.Copy()
       objAttachmentInfo = XtraFrmAddAttachment.AddAttachment(objAttachmentInfo)
       If Not objAttachmentInfo.dtAttachment Is Nothing Then
           dtiAttachment = objAttachmentInfo.dtAttachment.Copy()
       End If
       Dalvovia.LIB.MDIParent.LoadAttachmentToTextEdit(HyperLinkEditAttachment, dtiAttachment.Copy())
   End Sub

#End Region

#Region "CONVERT TO"

   Private Sub cmdConvertTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConvertTo.Click
       CreateContextMenuForConvertToButton(cmdConvertTo)
   End Sub

   ''' <summary>
   ''' The menu item's Tag gives the target type, and AlreadyConvert is reset on each pick. Only
   ''' "SALES_ORDER" opens a form; any other tag would set ToType and open nothing.
   ''' </summary>
   Private Sub ConvertTo_Click(ByVal sender As Object, ByVal e As System.EventArgs)
       If TypeOf sender Is ToolStripMenuItem Then
           ConvertInfo.ToType = CType(sender, ToolStripMenuItem).Tag.ToString
           ConvertInfo.AlreadyConvert = False
           Select Case CType(sender, ToolStripMenuItem).Tag.ToString
               Case "SALES_ORDER"
                   Dalvovia.LIB.MDIParent.ShowViewFormAndCreateTabPageInstance.CallSalesOrderToTabPage(XtraFrmMain.SalesModule.ViewSalesOrder, Dalvovia.LIB.MDIParent.ShowViewFormAndCreateTabPageInstance.CtrlFrmSalesOrder, Dalvovia.LIB.MDIParent.ShowViewFormAndCreateTabPageInstance.TpSalesOrder, ConvertInfo, "")
           End Select
       End If
   End Sub

   ''' <summary>
   ''' A new menu is built on every click. Items without the add privilege stay visible but are
   ''' disabled.
   ''' </summary>
   Protected Sub CreateContextMenuForConvertToButton(ByRef Button As DevExpress.XtraEditors.SimpleButton)
       Button.ContextMenu = Nothing
       Dim menu As New ContextMenuStrip
       ' Disposal is queued with BeginInvoke so it runs after the Closed event finishes rather
       ' than inside it, and menus built per click do not pile up.
       AddHandler menu.Closed, Sub(s As Object, ev As ToolStripDropDownClosedEventArgs) Me.BeginInvoke(New MethodInvoker(Sub() CType(s, ContextMenuStrip).Dispose()))
       Dim menuCustomImage As ToolStripMenuItem = Nothing
       menu.ShowImageMargin = False

       menuCustomImage = Nothing

       menuCustomImage = New ToolStripMenuItem("Sales Order", Nothing, AddressOf ConvertTo_Click)
       menuCustomImage.Tag = "SALES_ORDER"
       If Dalvovia.LIB.MDIParent.UserPrivilegesInfo.IsPrivilegesCodeAllowed("Sales_Order_ADD") = False Then
           menuCustomImage.Enabled = False
       End If
       menu.Items.Add(menuCustomImage)

       ' Button.Location is turned into screen coordinates through lycMain, so the menu lines up
       ' only when lycMain is the button's parent. The menu opens above and to the right.
       menu.Show(lycMain.PointToScreen(Button.Location), ToolStripDropDownDirection.AboveRight)
   End Sub
#End Region

#Region "Calculate Net Amount"

   ''' <summary>
   ''' The net amount is recalculated on every keystroke in the delivery charges box.
   ''' </summary>
   Private Sub txtDeliveryCharges_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDeliveryCharges.TextChanged
       CalculateNetAmount()
   End Sub

   ''' <summary>
   ''' Likewise for the deposit box, so the net amount always reflects both boxes.
   ''' </summary>
   Private Sub txtLessDeposit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLessDeposit.TextChanged
       CalculateNetAmount()
   End Sub

#End Region

#Region "Change Control color"

   ''' <summary>
   ''' Refills the status list for the chosen search field. A null or blank choice leaves the
   ''' current list unchanged.
   ''' </summary>
   Private Sub cmbSearchBy_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSearchBy.EditValueChanged
       If cmbSearchBy.EditValue Is Nothing Then Return
       If cmbSearchBy.EditValue.ToString.Trim = String.Empty Then Return

       FillStatusAccordingToSearch(cmbSearchBy.EditValue.ToString)
   End Sub

#End Region

End Class

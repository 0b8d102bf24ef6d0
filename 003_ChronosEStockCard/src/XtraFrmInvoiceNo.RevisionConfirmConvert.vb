' Drives the sales invoice form's validation, revision switching, confirmation, "convert to" menu,
' attachments, auto-picking and printing. A click in the left-hand transaction list goes to a
' loader chosen by the search-by combo. Revision changes pass through GetRevision, which reloads
' the header with GetTxnMasterRow and then sets control states. ConfirmTxn confirms an open
' invoice, posts the customer statement, refreshes the list and fills ConvertToInfo. The Convert
' To menu later sets the target type on ConvertToInfo and hands it to the delivery order tab.
' Confirm and print return early while intRevNo is -1, which marks a transaction as not loaded.
Option Explicit On
Option Infer Off
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports Chronos.EStockCard.Common
Imports Chronos.EStockCard.SalesComm
Imports Chronos.EStockCard.Global_Lib
Imports Chronos.EStockCard.Report
Partial Public Class XtraFrmInvoiceNo
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the invoice header; the ship-to checkbox handler writes only to row 0 of table 0, and
    ''' only after checking that the set, the table and the row exist.
    ''' </summary>
    Private dsMaster As DataSet
    ''' <summary>
    ''' Only the column layout of table 0 is used here: GetRevision builds a detached row from it to
    ''' feed GetTxnMasterRow.
    ''' </summary>
    Private dsQueryLHS As DataSet


    ''' <summary>
    ''' Shared between confirmation and the Convert To menu: PopulateConvertToInfo fills in the
    ''' source invoice, ConvertToMenu_Click sets the target type, and the delivery order tab
    ''' receives the whole object.
    ''' </summary>
    Private ConvertToInfo As New SalesModuleConvertToInfo

    ''' <summary>
    ''' Returns 0 when the input is valid, or -1 at the first failure after showing a message and
    ''' focusing the offending control. Checks run in this order: customer, payment term, then item
    ''' code, location and quantity on each grid row. An empty grid therefore passes once the header
    ''' is filled.
    ''' </summary>
    Protected Function VerifyInput() As Integer
        'Check the header part
        If glkCustomer.Text.Trim = String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_ENTER_CUSTOMER, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkCustomer.Focus()
            Return -1
        End If

        'payment term
        If glkPaymentTerm.EditValue Is Nothing OrElse glkPaymentTerm.EditValue.ToString.Trim = String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SO_ENTER_PAYMENT_TERM, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkPaymentTerm.Focus()
            Return -1
        End If

        'Check Each Detail Row
        For intRowIndexer As Integer = 0 To gv.RowCount - 1
            'Item Code is Blank
            If gv.GetRowCellValue(intRowIndexer, My.Resources.COL_ITEM_CODE).ToString = String.Empty Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SO_ENTER_ITEM, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = intRowIndexer
                gv.SelectRow(intRowIndexer)
                gv.SetColumnError(gv.Columns(My.Resources.COL_ITEM_CODE), My.Resources.Msg_SO_ENTER_ITEM, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                gv.Focus()
                Return -1
            Else
                gv.SetColumnError(gv.Columns(My.Resources.COL_ITEM_CODE), Nothing)
            End If
            'Location Blank
            If gv.GetRowCellValue(intRowIndexer, My.Resources.COL_LOCATION_CODE).ToString = String.Empty Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_ENTER_LOCATION, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = intRowIndexer
                gv.SelectRow(intRowIndexer)
                gv.SetColumnError(gv.Columns(My.Resources.COL_LOCATION_CODE), My.Resources.Msg_ENTER_LOCATION, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                gv.Focus()
                Return -1
            Else
                gv.SetColumnError(gv.Columns(My.Resources.COL_LOCATION_CODE), Nothing)
            End If

            'Qty Blank
            If gv.GetRowCellValue(intRowIndexer, My.Resources.COL_QUANTITY).ToString = String.Empty Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SO_ENTER_QTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = intRowIndexer
                gv.SelectRow(intRowIndexer)
                gv.SetColumnError(gv.Columns(My.Resources.COL_QUANTITY), My.Resources.Msg_SO_ENTER_QTY, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                gv.Focus()
                Return -1
            Else
                gv.SetColumnError(gv.Columns(My.Resources.COL_QUANTITY), Nothing)
            End If
        Next

        Return 0
    End Function

    ''' <summary>
    ''' Hit-testing turns the click point into a row handle. Negative handles, such as headers,
    ''' group rows or empty space, are ignored. The search-by value decides the action: a
    ''' transaction number opens an existing invoice, while a DO, picking or SO number converts that
    ''' document into a new invoice. Any other value does nothing.
    ''' </summary>
    Private Sub GridViewTxnList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gcTxnList.MouseDown
        Dim hti As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
        hti = GridViewTxnList.CalcHitInfo(e.X, e.Y)
        If hti.RowHandle >= 0 Then
            Dim dr As DataRow = Nothing
            dr = GridViewTxnList.GetDataRow(hti.RowHandle)
            If Not dr Is Nothing Then
                Select Case cmbSearchBy.EditValue.ToString
                    Case My.Resources.COL_TXN_NO
                        GetTxnMasterRow(dr)
                    Case My.Resources.COL_DO_NO
                        GetConvertSalesDeliveryOrderToInvoice(dr)
                    Case My.Resources.COL_PICKING_NO
                        GetConvertSalesPickingToInvoice(dr)
                    Case My.Resources.COL_SO_NO
                        GetConvertSalesOrderToInvoice(dr)
                End Select
            End If
        End If
    End Sub


    ''' <summary>
    ''' When checked, copies the bill-to text into ship-to and sets the flag. When unchecked, blanks
    ''' ship-to only if it still equals the bill-to text, so a hand-entered shipping address
    ''' survives, and only when the billing-address column exists. The indeterminate state changes
    ''' nothing.
    ''' </summary>
    Private Sub ChkShipSameBill_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkShipSameBill.CheckStateChanged
        If ChkShipSameBill.CheckState = CheckState.Checked Then
            If Not dsMaster Is Nothing AndAlso dsMaster.Tables.Count > 0 AndAlso dsMaster.Tables(0).Rows.Count > 0 Then
                dsMaster.Tables(0).Rows(0)(My.Resources.COL_SHIPTO) = MemoBillTo.Text
                dsMaster.Tables(0).Rows(0)(My.Resources.COL_CTRLSHIPSAMEADDRESS) = True
            End If
        ElseIf ChkShipSameBill.CheckState = CheckState.Unchecked Then
            If Not dsMaster Is Nothing AndAlso dsMaster.Tables.Count > 0 AndAlso dsMaster.Tables(0).Rows.Count > 0 Then
                If dsMaster.Tables(0).Columns.Contains(My.Resources.COL_CONTACT_BILLING_ADDR) Then
                    ' GetString wraps the stored value so a DBNull ship-to can be compared with
                    ' the memo text.
                    If GetString(dsMaster.Tables(0).Rows(0)(My.Resources.COL_SHIPTO)).Equals(MemoBillTo.Text) Then
                        dsMaster.Tables(0).Rows(0)(My.Resources.COL_SHIPTO) = String.Empty
                    End If
                End If
                dsMaster.Tables(0).Rows(0)(My.Resources.COL_CTRLSHIPSAMEADDRESS) = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the revision viewer with the current transaction and typed revision, then applies the
    ''' chosen revision. intRevTxnNo starts at -1 and is taken from whatever the viewer returns.
    ''' </summary>
    Private Sub txtRevision_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtRevision.ButtonClick
        Dim CheckRevisionInfo As New CheckRevisionInfo
        CheckRevisionInfo.intCompanyID = EnterpriseID
        CheckRevisionInfo.intRevTxnNo = -1
        CheckRevisionInfo.strTxnNo = strTxnNo
        CheckRevisionInfo.strRevisionNo = txtRevision.Text.Trim
        CheckRevisionInfo.strType = My.Resources.DB_TABLE_SALESINVOICE
        '4. Call The Form and return the Revision User Selected
        CheckRevisionInfo = XtraFrmViewRevision.ViewRevision(CheckRevisionInfo)
        GetRevision(CheckRevisionInfo)
    End Sub

  
    ''' <summary>
    ''' Switches the form to another revision of the same transaction. Selecting the revision
    ''' already loaded is a no-op; the comparison ignores case and surrounding spaces. An invalid
    ''' revision exits silently with no message.
    ''' </summary>
    Protected Sub GetRevision(ByVal _RevisionInfo As CheckRevisionInfo)
        '5. Check if didn't change revision
        If _RevisionInfo.strRevisionNo.ToUpper.Trim.Equals(strRevNo.ToUpper.Trim) Then Exit Sub
        Dim objSalesComm As New SalesComm(Terminal.DBConnection)
        ' 6. Check if is valid revision
        If Not objSalesComm.IsValidRevision(_RevisionInfo) Then
            _RevisionInfo = Nothing
            objSalesComm = Nothing
            Exit Sub
        End If
        ' NewRow gives a row with dsQueryLHS's columns but does not add it to the table, so the
        ' list is unchanged. It only carries the transaction number and revision ID into the same
        ' loader a list click uses.
        Dim dr As DataRow = Me.dsQueryLHS.Tables(0).NewRow
        dr(My.Resources.COL_TXNNO) = strTxnNo
        dr(My.Resources.COL_REVNO) = _RevisionInfo.intRevTxnNo

        ' Get The Txn Master Row
        GetTxnMasterRow(dr)
        dr = Nothing
        ' 8. Check if is latest revision and disable control accordingly
        If objSalesComm.IsLatestRevision(_RevisionInfo) Then
            EnableControl(txtStatus.Text)
        Else
            EnableControl(My.Resources.COL_REVISION_MODE)
        End If

        _RevisionInfo = Nothing
        objSalesComm = Nothing
    End Sub

   
    Private Sub cmdConfirm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdConfirm.Click

        ConfirmTxn()

    End Sub

    ''' <summary>
    ''' Resets ConvertToInfo so it describes the current invoice as the source. ToType stays blank
    ''' until a Convert To menu item supplies it, and AlreadyConvert starts False.
    ''' </summary>
    Protected Sub PopulateConvertToInfo()
        ConvertToInfo.AlreadyConvert = False
        ConvertToInfo.StrSONO = Me.txtSoNo.Text.Trim
        ConvertToInfo.FromTxnNo = Me.txtTxnNo.Text.Trim
        ConvertToInfo.FromRevNo = Me.intRevNo
        ConvertToInfo.FromType = My.Resources.DB_TABLE_SALESINVOICE
        ConvertToInfo.ToType = ""
    End Sub

    ''' <summary>
    ''' Confirms the loaded invoice. The steps run in order: check it is loaded and still open,
    ''' confirm it, then apply the follow-up updates only after a successful confirm.
    ''' </summary>
    Protected Sub ConfirmTxn()
        If intRevNo = -1 Then Exit Sub

        ' Open status is read from the database by revision ID rather than from txtStatus, so an
        ' invoice already moved on elsewhere is stopped here.
        If clsNewSalesInvoice.IsSalesInvoiceStillOpen(Terminal.DBConnection, Me.intRevNo) = False Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SI_NOT_OPEN, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim ConfirmInfo As New ConfirmInfo
        ConfirmInfo.strTxnNo = strTxnNo
        ConfirmInfo.intRevTxnNo = intRevNo
        ConfirmInfo.strType = "Invoicing"
        ConfirmInfo.UserID = Terminal.globaluser.UserID
        ConfirmInfo.intCompanyID = EnterpriseID

        Dim clsINco As New clsNewSalesInvoice(Terminal.DBConnection)
        ' On success the net amount is posted to the customer statement as a receivable, with the
        ' next two amounts as zero. The form then shows the unallocated status, resets its
        ' controls, updates the left-hand list and readies ConvertToInfo. On failure only the
        ' message is shown and nothing on the form changes.
        If clsINco.ConfirmTxn(ConfirmInfo) Then
            SalesComm.AddCustomerStatement(Terminal.DBConnection.DBConnection, GetString(glkCustomer.EditValue), _
                                           GetDouble(txtNetAmount.EditValue), _
                                           0.0, 0.0, txtTxnNo.Text, _
                                           My.Resources.TXN_BUSINESS_RECEIVEABLE, True, False)

            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_CONFIRM_OKAY, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtStatus.Text = myResources.NewTransaction.NEWTRANSACTION_SUBMIT_STATUS_UNALLOCATED
            EnableControl(txtStatus.Text)
            UpdateBackTOLHSList()
            clsINco = Nothing
            PopulateConvertToInfo()
        Else
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_CONFIRM_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Applies a revision typed by hand without opening the viewer; blank text is ignored.
    ''' Reselecting the current revision is filtered out inside GetRevision.
    ''' </summary>
    Private Sub txtRevision_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRevision.Validated
        If txtRevision.Text.Trim <> String.Empty Then
            Dim CheckRevisionInfo As New CheckRevisionInfo
            CheckRevisionInfo.intCompanyID = EnterpriseID
            CheckRevisionInfo.intRevTxnNo = -1
            CheckRevisionInfo.strTxnNo = strTxnNo
            CheckRevisionInfo.strRevisionNo = txtRevision.Text.Trim
            CheckRevisionInfo.strType = My.Resources.DB_TABLE_SALESINVOICE
            Me.GetRevision(CheckRevisionInfo)
        End If
    End Sub

    ''' <summary>
    ''' The dialog receives a copy of dtAttachment, so the form's table changes only when the dialog
    ''' returns a table. A Nothing result keeps the existing attachments. The hyperlink is then
    ''' rebuilt from a further copy.
    ''' </summary>
    Private Sub HyperLinkEditAttachment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HyperLinkEditAttachment.Click
        Dim AttachmentCheck As New CheckAttachmentInfo
        AttachmentCheck.intCompanyID = EnterpriseID
        AttachmentCheck.intRevTxnNo = intRevNo
        AttachmentCheck.strRevisionNo = txtRevision.Text.Trim
        AttachmentCheck.strType = My.Resources.DB_TABLE_SALESINVOICE
        AttachmentCheck.strTxnNo = strTxnNo
        AttachmentCheck.TxnStatus = txtStatus.Text.Trim
        AttachmentCheck.dtAttachment = dtAttachment.Copy()

        AttachmentCheck = XtraFrmAddAttachment.AddAttachment(AttachmentCheck)

        If Not AttachmentCheck.dtAttachment Is Nothing Then
            dtAttachment = AttachmentCheck.dtAttachment.Copy
        End If

        PopulateAttachmentHyperLink(Me.HyperLinkEditAttachment, dtAttachment.Copy)
    End Sub

    ''' <summary>
    ''' A new menu is built on every click rather than reused.
    ''' </summary>
    Private Sub cmdConvertTo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdConvertTo.Click
        CreateContextMenuForConvertToButton(Me.cmdConvertTo)
    End Sub

    ''' <summary>
    ''' Menu items carry their target document type in Tag; senders that are not menu items are
    ''' ignored. For a delivery order, four checks run before the tab opens, and any failure shows a
    ''' message and stops: the invoice is fully delivered, the SO has no remaining picking, the
    ''' invoice already came from a DO, or the SO was already converted to an invoice. Any other tag
    ''' exits without action.
    ''' </summary>
    Private Sub ConvertToMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not (TypeOf (sender) Is ToolStripMenuItem) Then
            Exit Sub
        End If
        ConvertToInfo.ToType = CType(sender, ToolStripMenuItem).Tag.ToString
        ConvertToInfo.AlreadyConvert = False

        Select Case CType(sender, ToolStripMenuItem).Tag.ToString
            Case DB_TABLE_SALESDELIVERYORDER
                If clsNewSalesInvoice.IsInvoiceFullyDeliver(Terminal.DBConnection, EnterpriseID, intRevNo.ToString) Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SI_INVOICE_FULLY_DELIVER, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                If Not clsNewSalesPicking.IsHasRemainingPicking(Terminal.DBConnection, EnterpriseID, txtSoNo.Text, My.Resources.DB_TABLE_SALESINVOICE) Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SI_ALLOCATED_ALL_INVOICE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                If clsNewSalesInvoice.IsInvoiceAlreadyConvertFromDOBefore(Terminal.DBConnection, EnterpriseID, intRevNo.ToString) Then
                    XtraMessageBox.Show(Me.LookAndFeel, myResources.DO_HAS_INVOICE_EXIST_BEFORE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                ' The sales-order check is skipped when the invoice has no SO number. strInvoiceno
                ' is passed in and then used in the warning text.
                If Not txtSoNo.Text.Trim = String.Empty Then
                    Dim strInvoiceno As String = String.Empty
                    If SalesComm.IsSalesOrderBeenConvertToBefore(Terminal.DBConnection, EnterpriseID, txtSoNo.Text, My.Resources.DB_TABLE_SALESINVOICE, strInvoiceno) Then
                        XtraMessageBox.Show(Me.LookAndFeel, myResources.Msg_DoHasInvoiceExistBefore(txtSoNo.Text, strInvoiceno, "So"), My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                End If
                UpperframeSO.CallSalesDeliveryOrderToTabPage(XtraFrmMain.SalesModule.ViewSalesDeliveryOrder, UpperframeSO.CtrlFrmSalesDeliveryOrder, UpperframeSO.TpSalesDeliveryOrder, ConvertToInfo, "")
            Case Else
                Exit Sub
        End Select


    End Sub

    ''' <summary>
    ''' Builds and shows a one-item menu above and to the right of the button, with the delivery
    ''' order as the only target.
    ''' </summary>
    Protected Sub CreateContextMenuForConvertToButton(ByRef Button As DevExpress.XtraEditors.SimpleButton)
        Dim SubmitButtonMenu As ContextMenuStrip
        Dim actionOn1 As System.Windows.Forms.ToolStripMenuItem
        Dim actionOn2 As System.Windows.Forms.ToolStripMenuItem

        ' Clears any strip attached to the button so the menu is shown only through the explicit
        ' Show call below.
        Button.ContextMenuStrip = Nothing

        SubmitButtonMenu = New System.Windows.Forms.ContextMenuStrip
        SubmitButtonMenu.ShowImageMargin = False
        ' Disposal is queued with BeginInvoke so it runs after the Closed event has finished, not
        ' while the strip is still raising it. Each click's menu is released this way.
        AddHandler SubmitButtonMenu.Closed, Sub(s As Object, ev As ToolStripDropDownClosedEventArgs) Me.BeginInvoke(New MethodInvoker(Sub() CType(s, ContextMenuStrip).Dispose()))

        actionOn1 = Nothing
        actionOn2 = Nothing

        actionOn2 = New ToolStripMenuItem(myResources.Msg_MENU_DELIVERY_ORDER, Nothing, AddressOf ConvertToMenu_Click)
        actionOn2.Tag = DB_TABLE_SALESDELIVERYORDER
        ' The privilege code is the delivery order table name joined with the add suffix. Users
        ' without that right still see the item, but it is disabled.
        If Not Terminal.globaluser.IsPrivilegesCodeAllowed(DB_TABLE_SALESDELIVERYORDER & My.Resources.COL_ADD) Then actionOn2.Enabled = False

        SubmitButtonMenu.Items.Add(actionOn2)
        ' Button.Location is converted to screen coordinates through lycMain.
        SubmitButtonMenu.Show(Me.lycMain.PointToScreen(Button.Location), ToolStripDropDownDirection.AboveRight)


    End Sub

    ''' <summary>
    ''' Null or blank selections are ignored, so the status filter is refilled only for a real
    ''' search-by value.
    ''' </summary>
    Private Sub cmbSearchBy_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSearchBy.EditValueChanged
        If cmbSearchBy.EditValue Is Nothing Then Exit Sub
        If cmbSearchBy.EditValue.ToString.Trim = String.Empty Then Exit Sub
        FillStatusAccordingToSearch(cmbSearchBy.EditValue.ToString)
    End Sub

    ''' <summary>
    ''' Returns True to let the caller continue and False only when auto-picking ran and failed. It
    ''' returns True when the feature is off, when there is no SO number, when no picking is needed,
    ''' or when the user declines.
    ''' </summary>
    Protected Function AutoPicking() As Boolean
        If Not bAutoPicking Then Return True
        Dim blnReturn As Boolean = True
        If txtSoNo.Text.Trim <> String.Empty Then
            Dim objAutoPickInfo As New CheckAutoPickInfo
            objAutoPickInfo.strSoNO = txtSoNo.Text.Trim
            objAutoPickInfo.intCompanyID = EnterpriseID

            Dim objSalesComm As New SalesComm(Terminal.DBConnection)
            If objSalesComm.IsAutoPickingNeed(objAutoPickInfo) Then

                ' The second button, No, is the default, so pressing Enter skips auto-picking.
                Dim ans As DialogResult = XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_PROCEED_AS_AUTO, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

                If ans = Windows.Forms.DialogResult.No Then
                    Return True
                Else
                    Dim objAutoPickResult As New clsNewSalesPicking.AutoPickingResult
                    objAutoPickResult.GetAutoPickInfo = objAutoPickInfo
                    objAutoPickResult.MasterInfo.intCompanyID = EnterpriseID
                    objAutoPickResult.MasterInfo.intRevTxnNo = -1
                    ' The master info uses -1 as the revision ID and the picking table name as the
                    ' transaction number.
                    objAutoPickResult.MasterInfo.strTxnNo = My.Resources.DB_TABLE_SALESPICKING

                    Dim clsSP As New clsNewSalesPicking(Terminal.DBConnection)
                    clsSP.MasterRow = objAutoPickResult.MasterInfo

                    ' On failure the picking class's strError is shown to the user as the error
                    ' text.
                    If Not clsSP.AutoPicking(objAutoPickResult) Then
                        XtraMessageBox.Show(Me.LookAndFeel, objAutoPickResult.strError, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    Else
                        Return True
                    End If

                End If
            End If
        Else
            Return True
        End If
        Return blnReturn
    End Function

    Private Sub cmdASearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdASearch.Click
        ShowAdvancedSearch(sender)

    End Sub

    ''' <summary>
    ''' Printing needs a loaded revision. The wait cursor is restored on both the success and
    ''' failure paths, and a False result from the preview call is reported as a report-setting
    ''' problem.
    ''' </summary>
    Private Sub cmdPrint_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrint.Click
        If intRevNo = -1 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Dim objClsReport As New clsPreviewSetting
        If Not objClsReport.PrintPrevieweStockCardReport(clsPreviewSetting.ReportTypeEnum.Invoice, intRevNo.ToString, LookAndFeel) Then
            Me.Cursor = Cursors.Default
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_REPORT_SETTING_ISSUE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub
End Class

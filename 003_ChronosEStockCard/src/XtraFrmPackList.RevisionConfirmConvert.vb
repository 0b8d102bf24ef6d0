' Handles the revision, confirm, attachment and convert-to actions of the packing list form, plus
' a recompute of row statuses in the grid. Validating the revision box builds a CheckRevisionInfo
' and loads that revision's master row, then sets the controls by whether it is the latest
' revision. Confirming re-checks that the packing is still open, confirms it through
' clsNewSalesPack, marks the form CONFIRMED and refills m_ConvertToInfo. The Convert To button
' builds a short-lived context menu; its items run one handler that checks the sales order's state
' before opening the target tab page with m_ConvertToInfo. m_intCurrentRevisionTxnNo and
' m_strLastTransaction tie these actions to the loaded transaction.
Imports System.Data.SqlClient
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils

Partial Public Class XtraFrmPackList
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Constants / Variables "
    ''' <summary>
    ''' Tables(0) supplies the schema for the key row that GetRevision builds.
    ''' </summary>
    Dim m_objDataSet As DataSet
    ''' <summary>
    ''' Revision transaction number of the loaded document. ConfirmTxn treats -1 as nothing loaded
    ''' and does nothing; the attachment dialog and the convert info also read it.
    ''' </summary>
    Dim m_intCurrentRevisionTxnNo As Integer
    ''' <summary>
    ''' GetRevision calls ToUpper on this field, so it must be set before a revision is validated.
    ''' </summary>
    Dim m_strCurrentRevisionNo As String
    ''' <summary>
    ''' Working attachment table. Only copies go to the dialog and the hyperlink editor, so neither
    ''' holds this instance.
    ''' </summary>
    Dim m_dtAttachment As New DataTable

    ''' <summary>
    ''' Filled by PopulateConvertToInfo; the convert menu handler sets ToType and AlreadyConvert and
    ''' then passes it to the target page.
    ''' </summary>
    Dim m_ConvertToInfo As New SalesModuleConvertToInfo

#End Region

    ''' <summary>
    ''' Loads another revision of the current transaction. Re-entering the revision already shown
    ''' returns early. An invalid revision leaves the form untouched.
    ''' </summary>
    Protected Sub GetRevision(ByVal _RevisionInfo As CheckRevisionInfo)

        If _RevisionInfo.strRevisionNo.ToUpper.Trim.Equals(m_strCurrentRevisionNo.ToUpper.Trim) Then Exit Sub
        Dim ClsComm As New SalesComm(glbDBOLEDBConn)
        If Not ClsComm.IsValidRevision(_RevisionInfo) Then
            _RevisionInfo = Nothing
            ClsComm = Nothing
            Exit Sub
        Else
            ' Only the key columns TxnNo and RevisionTxnNo are filled; GetTxnMasterRow uses this
            ' row to load the rest of the revision.
            Dim mNewRow As DataRow
            mNewRow = m_objDataSet.Tables(0).NewRow
            mNewRow("TxnNo") = m_strLastTransaction
            mNewRow("RevisionTxnNo") = _RevisionInfo.intRevTxnNo
            GetTxnMasterRow(mNewRow)
            mNewRow = Nothing
            ' The latest revision keeps control state driven by the current status text. An older
            ' revision always gets the fixed "REVISED" state instead.
            If ClsComm.IsLatestRevision(_RevisionInfo) Then
                EnableControl(txtStatus.Text)
            Else
                EnableControl("REVISED")
            End If
            _RevisionInfo = Nothing
            ClsComm = Nothing
        End If
    End Sub

    Private Sub cmdConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConfirm.Click
        Call ConfirmTxn()
    End Sub

    ''' <summary>
    ''' Records the source of a conversion as an SO with the current SO number, transaction number
    ''' and revision. ToType is cleared here; the menu handler later sets it from the clicked item's
    ''' Tag.
    ''' </summary>
    Protected Sub PopulateConvertToInfo()


        m_ConvertToInfo.StrSONO = txtSoNo.Text.Trim
        m_ConvertToInfo.FromTxnNo = txtTxnNo.Text.Trim
        m_ConvertToInfo.FromRevNo = m_intCurrentRevisionTxnNo
        m_ConvertToInfo.FromType = "SO"

        m_ConvertToInfo.ToType = ""

    End Sub

    ''' <summary>
    ''' Sets Status on grid rows that have no status, comparing each one's picked quantity with the
    ''' quantity already picked on rows of the same item that do have a status.
    ''' </summary>
    Protected Sub UpdateQtyStatus()
        ' An empty grid has nothing to compare, so the method leaves at once.
        If gv.RowCount = 0 Then Exit Sub
        Dim mQty As Double

        ' Snapshot of the candidate rows. The untyped columns store strings, so Row is converted
        ' back with CInt when the status is written.
        Dim dtReceive As New DataTable
        dtReceive.Columns.Add("Row")
        dtReceive.Columns.Add("ItemCode")
        dtReceive.Columns.Add("UOM")
        dtReceive.Columns.Add("BatchNo")
        dtReceive.Columns.Add("Location")
        dtReceive.Columns.Add("OrderQty")
        Dim i, n, j As Integer

        For i = 0 To (gv.RowCount - 1)
            If gv.GetRowCellValue(i, "Status").ToString = String.Empty Then
                Dim dr As DataRow = dtReceive.NewRow
                dr("Row") = i
                dr("ItemCode") = gv.GetRowCellValue(i, "ItemCode").ToString
                dr("UOM") = gv.GetRowCellValue(i, "UOM").ToString
                dr("Location") = gv.GetRowCellValue(i, "Location").ToString
                ' A row without a batch number counts as ordering 0.
                If gv.GetRowCellValue(i, "BatchNo").ToString <> String.Empty Then
                    dr("OrderQty") = GetDouble(gv.GetRowCellValue(i, "PickedQty"))
                Else
                    dr("OrderQty") = 0
                End If
                dtReceive.Rows.Add(dr)
            End If
        Next

        mQty = 0
        For i = 0 To (dtReceive.Rows.Count - 1)
            mQty = 0
            For j = 0 To (gv.RowCount - 1)
                ' Sums PickedQty of rows that already have a status, match the trimmed ItemCode
                ' and have a batch number. Statuses written earlier in this loop are read live
                ' from the grid, so a row closed earlier counts toward later rows of the same
                ' item.
                If Not gv.GetRowCellValue(j, "Status").ToString = String.Empty And gv.GetRowCellValue(j, "ItemCode").ToString.Trim = dtReceive.Rows(i)("ItemCode").ToString.Trim Then
                    If gv.GetRowCellValue(j, "BatchNo").ToString <> String.Empty Then
                        mQty = mQty + GetDouble(gv.GetRowCellValue(j, "PickedQty"))
                    End If
                End If

            Next

            ' Both sides are rounded to glbQtyRounding. Example: order 10 against sum 10 gives
            ' CLOSED, 10 against 4 gives PARTIAL, 10 against 12 gives CLOSED, and 5 against 0
            ' falls through to the last branch and stays blank. Order 0 against sum 0 matches here
            ' and becomes CLOSED.
            If Math.Round(GetDouble(dtReceive.Rows(i)("OrderQty")), glbQtyRounding) = Math.Round(mQty, glbQtyRounding) Then
                gv.SetRowCellValue(CInt(dtReceive.Rows(i)("Row")), "Status", "CLOSED")
            ElseIf Math.Round(GetDouble(dtReceive.Rows(i)("OrderQty")), glbQtyRounding) > Math.Round(mQty, glbQtyRounding) And mQty <> 0 Then
                gv.SetRowCellValue(CInt(dtReceive.Rows(i)("Row")), "Status", "PARTIAL")
            ElseIf Math.Round(GetDouble(dtReceive.Rows(i)("OrderQty")), glbQtyRounding) < Math.Round(mQty, glbQtyRounding) Then
                gv.SetRowCellValue(CInt(dtReceive.Rows(i)("Row")), "Status", "CLOSED")
            ElseIf mQty = 0 Then
                gv.SetRowCellValue(CInt(dtReceive.Rows(i)("Row")), "Status", "")
            End If

        Next

        dtReceive = Nothing
    End Sub

    ''' <summary>
    ''' Confirms the loaded packing revision. The form changes only when the back end reports
    ''' success.
    ''' </summary>
    Protected Sub ConfirmTxn()
        If m_intCurrentRevisionTxnNo = -1 Then Exit Sub

        ' Re-checks the stored status, because the form may show a state that has since changed; a
        ' packing that is no longer open is refused.
        If Not clsNewSalesPack.IsSalesPackingStillOpen(glbDBOLEDBConn, m_intCurrentRevisionTxnNo) Then
            XtraMessageBox.Show(LookAndFeel, _
                                "Transaction status has changed. Confirm not allow.", _
                                My.Resources.Msg_Title_INFO, _
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim ConfirmInfo As New ConfirmInfo
        ConfirmInfo.strTxnNo = m_strLastTransaction
        ConfirmInfo.intRevTxnNo = m_intCurrentRevisionTxnNo
        ConfirmInfo.strType = cSALES_PACKING
        ConfirmInfo.UserID = Users.UserID
        ConfirmInfo.intCompanyID = glbCompID
        ConfirmInfo.sono = txtSoNo.Text.Trim


        Dim clsTxn As New clsNewSalesPack(glbDBOLEDBConn)
        ' On success the status text becomes CONFIRMED before EnableControl reads it. The
        ' left-hand list is then refreshed, and the convert info is filled so a conversion can
        ' follow.
        If clsTxn.ConfirmTxn(ConfirmInfo) Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_CONFIRM_OKAY, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtStatus.Text = "CONFIRMED"
            EnableControl(txtStatus.Text)
            UpdateBackTOLHSList()
            clsTxn = Nothing
            PopulateConvertToInfo()
        Else
            ' On failure the status, controls and convert info are left unchanged.
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_CONFIRM_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Blank text does nothing. Otherwise the typed revision number is looked up against the
    ''' current transaction.
    ''' </summary>
    Private Sub txtRevision_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRevision.Validated
        If Me.txtRevision.Text.Trim <> String.Empty Then
            Dim ClsInfo As New CheckRevisionInfo

            ClsInfo.intCompanyID = glbCompID
            ' Only the revision number is known at this point. GetRevision uses intRevTxnNo from
            ' this same object after validating it.
            ClsInfo.intRevTxnNo = -1
            ClsInfo.strTxnNo = m_strLastTransaction
            ClsInfo.strRevisionNo = Me.txtRevision.Text.Trim
            ClsInfo.strType = "SO"
            GetRevision(ClsInfo)

        End If
    End Sub

    ''' <summary>
    ''' Opens the attachment dialog with a copy of the working table and the current status. If the
    ''' dialog returns no table, the previous attachments are kept; the hyperlink is refreshed
    ''' either way.
    ''' </summary>
    Private Sub HyperLinkEditAttachment_Click(sender As System.Object, e As System.EventArgs) Handles HyperLinkEditAttachment.Click
        Dim oAdd As New CheckAttachmentInfo
        oAdd.intCompanyID = glbCompID
        oAdd.intRevTxnNo = m_intCurrentRevisionTxnNo
        oAdd.strRevisionNo = Me.txtRevision.Text.Trim
        oAdd.strType = "SO"
        oAdd.strTxnNo = m_strLastTransaction
        oAdd.TxnStatus = txtStatus.Text.Trim
        oAdd.dtAttachment = m_dtAttachment.Copy

        oAdd = XtraFrmAddAttachment.AddAttachment(oAdd)
        If oAdd.dtAttachment IsNot Nothing Then m_dtAttachment = oAdd.dtAttachment.Copy
        PopulateAttachment(HyperLinkEditAttachment, m_dtAttachment.Copy)
    End Sub

    ''' <summary>
    ''' A new menu is built on every click, so the privilege check in
    ''' CreateContextMenuForConvertToButton is re-evaluated each time.
    ''' </summary>
    Private Sub cmdConvertTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConvertTo.Click

        CreateContextMenuForConvertToButton(cmdConvertTo)

    End Sub


    ''' <summary>
    ''' Opens the target page named by the clicked item's Tag. Senders that are not menu items are
    ''' ignored, and AlreadyConvert is reset before every attempt.
    ''' </summary>
    Private Sub ConvertTo_ContextMenu_Handler(ByVal sender As Object, ByVal e As EventArgs)
        Dim mSo As Integer
        Dim mInv As Integer
        If TypeOf (sender) Is ToolStripMenuItem Then

            m_ConvertToInfo.ToType = CType(sender, ToolStripMenuItem).Tag.ToString
            m_ConvertToInfo.AlreadyConvert = False

            Select Case CType(sender, ToolStripMenuItem).Tag.ToString

                Case "SHIPPING"
                    glbDaddyUI.CallSalesShippingToTabPage(XtraFrmMain.SalesModule.ViewSalesShipping, _
                                                          glbDaddyUI.CtrlFrmSalesShipping, _
                                                          glbDaddyUI.TpSalesShipping, _
                                                          m_ConvertToInfo)

                Case "DELIVERY ORDER"
                    ' With a blank SO number the Delivery Order page opens without any order
                    ' checks.
                    If txtSoNo.Text.Trim <> String.Empty Then


                        ' A result of -1 means no revision was found; nothing opens and no message
                        ' is shown.
                        mSo = clsNewSalesOrder.GetLatestRevisioNo(glbDBOLEDBConn, txtSoNo.Text, glbCompID)
                        If Not mSo = -1 Then

                            ' Orders with inventory items must pass the allow-to-convert check,
                            ' which uses the packing's own transaction number, and the
                            ' fully-delivered check on the latest revision. Orders with only
                            ' non-inventory items use only their own fully-delivered check.
                            If Not clsNewSalesOrder.IsSalesOrderPureNonInventoryItems(glbDBOLEDBConn, mSo) Then
                                If Not clsNewSalesOrder.IsSalesOrderAllowToConvert(glbDBOLEDBConn, txtTxnNo.Text.Trim, glbCompID) Then
                                    XtraMessageBox.Show(LookAndFeel, "Invalid Sales Order convert action, this Sales Order has already converted to Delivery Order.", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                Else
                                    If clsNewSalesPicking.IsSalesOrderFullyDeliver(glbDBOLEDBConn, glbCompID, mSo.ToString, Nothing) Then
                                        XtraMessageBox.Show(LookAndFeel, "Invalid Sales Order convert action, this Sales Order had fully deliver to Customer..", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        Exit Sub
                                    End If
                                    glbDaddyUI.CallSalesDeliveryOrderToTabPage(XtraFrmMain.SalesModule.ViewSalesDeliveryOrder, _
                                                                               glbDaddyUI.CtrlFrmSalesDeliveryOrder, _
                                                                               glbDaddyUI.TpSalesDeliveryOrder, _
                                                                               m_ConvertToInfo, "")
                                End If
                            Else
                                If clsNewSalesPicking.IsNonInventoryItemSalesOrderFullyDeliver(glbDBOLEDBConn, glbCompID, mSo.ToString) Then
                                    XtraMessageBox.Show(LookAndFeel, "Invalid Sales Order convert action, this Sales Order had fully deliver to Customer..", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                Else
                                    glbDaddyUI.CallSalesDeliveryOrderToTabPage(XtraFrmMain.SalesModule.ViewSalesDeliveryOrder, _
                                                                               glbDaddyUI.CtrlFrmSalesDeliveryOrder, _
                                                                               glbDaddyUI.TpSalesDeliveryOrder, _
                                                                               m_ConvertToInfo, "")
                                End If

                            End If

                        End If
                    Else
                        glbDaddyUI.CallSalesDeliveryOrderToTabPage(XtraFrmMain.SalesModule.ViewSalesDeliveryOrder, _
                                                                   glbDaddyUI.CtrlFrmSalesDeliveryOrder, _
                                                                   glbDaddyUI.TpSalesDeliveryOrder, _
                                                                   m_ConvertToInfo, "")
                    End If

                Case "INVOICE"
                    ' Same flow as the Delivery Order case, using the invoice checks and the
                    ' Invoice page.
                    If txtSoNo.Text.Trim <> String.Empty Then


                        ' As above, -1 means no revision was found and nothing opens.
                        mInv = clsNewSalesOrder.GetLatestRevisioNo(glbDBOLEDBConn, txtSoNo.Text, glbCompID)
                        If Not mInv = -1 Then

                            If Not clsNewSalesOrder.IsSalesOrderPureNonInventoryItems(glbDBOLEDBConn, mInv) Then
                                If Not clsNewSalesOrder.IsSalesOrderAllowToConvert(glbDBOLEDBConn, txtTxnNo.Text.Trim, glbCompID) Then
                                    XtraMessageBox.Show(LookAndFeel, "Invalid Sales Order convert action, this Sales Order has already converted to Invoice.", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                Else
                                    If clsNewSalesPicking.IsSalesOrderFullyInvoice(glbDBOLEDBConn, glbCompID, mInv.ToString, Nothing) Then
                                        XtraMessageBox.Show(LookAndFeel, "Invalid Sales Order convert action, this Sales Order had fully deliver invoice to Customer..", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        Exit Sub
                                    End If
                                    glbDaddyUI.CallSalesInvoiceToTabPage(XtraFrmMain.SalesModule.ViewSalesInvoice, _
                                                                         glbDaddyUI.CtrlFrmSalesInvoice, _
                                                                         glbDaddyUI.TpSalesInvoice, _
                                                                         m_ConvertToInfo, "")
                                End If

                            Else
                                If clsNewSalesPicking.IsNonInventoryItemSalesOrderFullyInvoice(glbDBOLEDBConn, glbCompID, mInv.ToString) Then
                                    XtraMessageBox.Show(LookAndFeel, "Invalid Sales Order convert action, this Sales Order had fully deliver invoice to Customer..", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                Else
                                    glbDaddyUI.CallSalesInvoiceToTabPage(XtraFrmMain.SalesModule.ViewSalesInvoice, _
                                                                         glbDaddyUI.CtrlFrmSalesInvoice, _
                                                                         glbDaddyUI.TpSalesInvoice, _
                                                                         m_ConvertToInfo, "")
                                End If

                            End If

                        End If
                    Else
                        glbDaddyUI.CallSalesInvoiceToTabPage(XtraFrmMain.SalesModule.ViewSalesInvoice, _
                                                             glbDaddyUI.CtrlFrmSalesInvoice, _
                                                             glbDaddyUI.TpSalesInvoice, _
                                                             m_ConvertToInfo, "")
                    End If

            End Select
        End If

    End Sub

    ''' <summary>
    ''' Builds a one-off menu shown above and to the right of the button. Each item's Tag must match
    ''' a Case in ConvertTo_ContextMenu_Handler.
    ''' </summary>
    Protected Sub CreateContextMenuForConvertToButton(ByRef Button As DevExpress.XtraEditors.SimpleButton)
        ' Detaching any strip set before keeps the button from showing an old menu on right-click.
        Button.ContextMenuStrip = Nothing
        Dim MenuStrip As New ContextMenuStrip

        MenuStrip.ShowImageMargin = False
        ' Disposal is queued with BeginInvoke so the strip is not disposed inside its own Closed
        ' event; every click creates a fresh strip.
        AddHandler MenuStrip.Closed, Sub(s As Object, ev As ToolStripDropDownClosedEventArgs) Me.BeginInvoke(New MethodInvoker(Sub() CType(s, ContextMenuStrip).Dispose()))

        Dim ItemToolStripMenuItem As ToolStripMenuItem = Nothing
        ItemToolStripMenuItem = Nothing

        ItemToolStripMenuItem = New ToolStripMenuItem("Delivery Order", Nothing, AddressOf ConvertTo_ContextMenu_Handler)
        ItemToolStripMenuItem.Tag = "DELIVERY ORDER"
        ' Without the privilege the item is still listed but disabled.
        If Not Users.IsPrivilegesCodeAllowed("AllowNewSalesPacking") Then
            ItemToolStripMenuItem.Enabled = False
        End If
        MenuStrip.Items.Add(ItemToolStripMenuItem)


        ' Button.Location is mapped through lycMain to get the screen point for the menu.
        MenuStrip.Show(lycMain.PointToScreen(Button.Location), ToolStripDropDownDirection.AboveRight)
    End Sub

    ''' <summary>
    ''' A null or blank selection is ignored, so the status list is refilled only for a real search
    ''' choice.
    ''' </summary>
    Private Sub cmbSearchBy_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles cmbSearchBy.EditValueChanged
        If cmbSearchBy.EditValue Is Nothing Then Exit Sub
        If cmbSearchBy.EditValue.ToString.Trim = String.Empty Then Exit Sub
        FillStatusAccordingToSearch(cmbSearchBy.EditValue.ToString)

    End Sub

End Class

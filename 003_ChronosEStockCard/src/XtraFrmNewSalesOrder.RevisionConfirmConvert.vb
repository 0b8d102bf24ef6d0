' Drives the sales order form's actions on the loaded order: keeping ship-to in step with bill-to,
' loading another revision, confirming, editing attachments and converting the order into later
' sales documents. Choosing a revision goes through GetRevision, which validates it with
' SalesComm, reloads the master row through GetTxnMasterRow and sets control state from the
' current status or from "HISTORY". Confirming checks that the order is still open, confirms it
' through clsNewSalesOrder, refreshes status and the side list, then fills the shared
' ConvertToInfo. The Convert To button builds a short-lived menu whose items call ToType_Clicked.
' That handler sets ConvertToInfo.ToType, runs checks for the chosen target and hands
' ConvertToInfo to the main form to open the target tab.
Imports Chronos.SharedLibrary
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmNewSalesOrder
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Private Local Declaration "
    ''' <summary>
    ''' Holds the order header; the ship-to handler reads and writes only Tables(0).Rows(0) and does
    ''' nothing while this is Nothing or has no tables or rows.
    ''' </summary>
    Private dsSO As DataSet
    ''' <summary>
    ''' Used by GetRevision only as the schema for a search row, so it must hold at least one table
    ''' with TxnNo and RevTxnNo columns before a revision is chosen.
    ''' </summary>
    Private ds As DataSet

    ''' <summary>
    ''' Shared by PopulateConvertToInfo, which sets the source fields, and ToType_Clicked, which
    ''' sets the target and passes the same object to the opened tab.
    ''' </summary>
    Private ConvertToInfo As New SalesModuleConvertToInfo
#End Region

    ''' <summary>
    ''' Checked copies the bill-to memo into ShipToAddress and sets the flag; Unchecked clears the
    ''' flag. The indeterminate state changes nothing.
    ''' </summary>
    Private Sub ChkShipSameBill_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkShipSameBill.CheckStateChanged
        If Me.ChkShipSameBill.CheckState = System.Windows.Forms.CheckState.Checked Then
            If dsSO IsNot Nothing Then
                If (dsSO.Tables.Count > 0) Then
                    If Not dsSO.Tables(0).Rows.Count <= 0 Then
                        dsSO.Tables(0).Rows(0).Item("ShipToAddress") = Me.MemoBilLTo.Text      'set bill and ship same
                        dsSO.Tables(0).Rows(0).Item("IsShipToSameAsBillTo") = True
                    End If
                End If
            End If
        Else
            ' On uncheck the address is blanked only when it still equals the bill-to text, so a
            ' ship-to the user edited afterwards is kept. Example: bill-to "12 Main St" with
            ' ship-to "12 Main St" becomes blank, while ship-to "Warehouse 3" stays.
            If Me.ChkShipSameBill.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                If dsSO IsNot Nothing Then
                    If (dsSO.Tables.Count > 0) Then
                        If Not dsSO.Tables(0).Rows.Count <= 0 Then
                            If dsSO.Tables(0).Columns.Contains("ShipToAddress") Then
                                ' Common.GetString is used to read the cell, so a DBNull ship-to
                                ' can be compared with the memo text.
                                If Common.GetString(dsSO.Tables(0).Rows(0).Item("ShipToAddress")).Equals(Me.MemoBilLTo.Text) Then
                                    dsSO.Tables(0).Rows(0).Item("ShipToAddress") = String.Empty
                                End If
                            End If
                            dsSO.Tables(0).Rows(0).Item("IsShipToSameAsBillTo") = False
                        End If
                    End If
                End If
            End If
        End If
    End Sub

#Region "  GetRevision  "
    ''' <summary>
    ''' The picker starts with RevTxnNo -1 and the typed revision, and GetRevision then works with
    ''' whatever ViewRevision returns.
    ''' </summary>
    Private Sub txtRevision_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtRevision.ButtonClick

        Dim clsCheckRevision As New CheckRevisionInfo
        clsCheckRevision.intCompanyID = GlobalVariable.g_CompanyId
        clsCheckRevision.intRevTxnNo = -1
        clsCheckRevision.strTxnNo = TxnNo
        clsCheckRevision.strRevisionNo = txtRevision.Text.Trim()
        clsCheckRevision.strType = DocType.SalesOrder

        ' GetRevision reads intRevTxnNo and strRevisionNo from the returned object, so the
        ' picker's result decides which revision loads.
        clsCheckRevision = XtraFrmViewRevision.ViewRevision(clsCheckRevision)
        GetRevision(clsCheckRevision)

    End Sub

    ''' <summary>
    ''' Loads a revision only when it differs from the one shown and passes IsValidRevision. The
    ''' order of steps is check, reload the master row, then set enabled controls, so the state
    ''' matches the revision just loaded.
    ''' </summary>
    Protected Sub GetRevision(ByVal _RevisionInfo As CheckRevisionInfo)
        ' Compares trimmed, upper-cased text, so "r1 " and "R1" count as the current revision and
        ' nothing reloads; this also stops the Validated handler from reloading the same revision.
        If _RevisionInfo.strRevisionNo.ToUpper.Trim.Equals(Revision.ToUpper.Trim) Then
            Exit Sub
        End If

        Dim com As New SalesComm(GlobalVariable.g_CompDBsetting)

        ' An invalid revision leaves the form exactly as it was, and no message is shown here.
        If com.IsValidRevision(_RevisionInfo) = False Then           'revision is not avaliable
            _RevisionInfo = Nothing
            com = Nothing
            Exit Sub
        End If


        Dim drSearchRow As DataRow
        ' NewRow only borrows the schema of ds.Tables(0); the row is never added to that table and
        ' serves as search keys for GetTxnMasterRow.
        drSearchRow = ds.Tables(0).NewRow()

        drSearchRow.Item("TxnNo") = TxnNo
        drSearchRow.Item("RevTxnNo") = _RevisionInfo.intRevTxnNo

        ' The False argument is passed through unchanged; the search row is dropped right after
        ' the call.
        GetTxnMasterRow(drSearchRow, False)
        drSearchRow = Nothing

        ' Older revisions get the "HISTORY" state, while the latest keeps the state of the status
        ' now shown in txtStatus.
        If com.IsLatestRevision(_RevisionInfo) = True Then
            EnableControl(Me.txtStatus.Text)
        Else
            EnableControl("HISTORY")
        End If

        ' Setting the ByVal parameter to Nothing clears only this local reference; the caller's
        ' object is untouched.
        _RevisionInfo = Nothing
        com = Nothing

    End Sub
#End Region

#Region "   Confirm   "

    Private Sub cmdConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConfirm.Click
        ConfirmTxn()
    End Sub

    ''' <summary>
    ''' Fills ConvertToInfo (created with the form). The source type is always SO, and
    ''' ToType stays blank until a Convert To item sets it.
    ''' </summary>
    Protected Sub PopulateConvertToInfo()

        ConvertToInfo.StrSONO = Me.txtTxnNo.Text.Trim
        ConvertToInfo.FromTxnNo = Me.txtTxnNo.Text.Trim
        ConvertToInfo.FromRevNo = Me.RevTxnNo
        ConvertToInfo.FromType = "SO"
        ConvertToInfo.ToType = ""


    End Sub

    ''' <summary>
    ''' Does nothing when RevTxnNo is -1, which the code treats as having no valid revision loaded.
    ''' </summary>
    Protected Sub ConfirmTxn()
        If Me.RevTxnNo <> -1 Then       'valid revision number

            ' The open-order check runs before the confirm call, so an order already fully
            ' processed by DO and invoice or credit note is refused without touching the database.
            If Not clsNewSalesOrder.IsSalesOrderStillOpen(GlobalVariable.g_CompDBsetting, Me.RevTxnNo) Then
                XtraMessageBox.Show(LookAndFeel, "Fail to confirm! The Sales Order already fully process by Delivery Order and Credit Note/Invoice", My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If


            Dim ConfirmInfo As New ConfirmInfo
            ConfirmInfo.strTxnNo = TxnNo
            ConfirmInfo.intRevTxnNo = RevTxnNo
            ConfirmInfo.strType = "SaleOrder"

            Dim clsNewSO As New clsNewSalesOrder(GlobalVariable.g_CompDBsetting)

            If clsNewSO.ConfirmTxn(ConfirmInfo) = True Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_COM_CONFIRM_OKAY, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The status text is set first because EnableControl reads it to decide which
                ' controls to enable.
                Me.txtStatus.Text = "CONFRIMED"
                EnableControl(Me.txtStatus.Text)
                UpdateBackTOLHSList()
                clsNewSO = Nothing
                ' ConvertToInfo's source fields are filled after a successful confirm, leaving
                ' ToType blank until a Convert To item is picked.
                PopulateConvertToInfo()
            Else
                XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_COM_CONFIRM_FAILED, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Typing a revision and leaving the box loads it directly, without the picker, using RevTxnNo
    ''' -1; a blank box is ignored.
    ''' </summary>
    Private Sub txtRevision_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRevision.Validated
        If txtRevision.Text.Trim <> String.Empty Then
            Dim clsCheckRevision As New CheckRevisionInfo
            clsCheckRevision.intCompanyID = GlobalVariable.g_CompanyId
            clsCheckRevision.intRevTxnNo = -1
            clsCheckRevision.strTxnNo = TxnNo
            clsCheckRevision.strRevisionNo = txtRevision.Text.Trim()
            clsCheckRevision.strType = DocType.SalesOrder

            GetRevision(clsCheckRevision)
        End If

    End Sub

#End Region

#Region "  Attachment  "
    ''' <summary>
    ''' The dialog gets a copy of the attachment table, so its edits reach the form only through the
    ''' returned table.
    ''' </summary>
    Private Sub HyperLinkEditAttachment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HyperLinkEditAttachment.Click
        Dim clsCheckAttachment As New CheckAttachmentInfo
        clsCheckAttachment.intCompanyID = GlobalVariable.g_CompanyId
        clsCheckAttachment.intRevTxnNo = RevTxnNo
        clsCheckAttachment.strRevisionNo = txtRevision.Text.Trim()
        clsCheckAttachment.strType = "SOAttachment"
        clsCheckAttachment.strTxnNo = TxnNo
        clsCheckAttachment.TxnStatus = txtStatus.Text.Trim
        clsCheckAttachment.dtAttachment = dtAttachment.Copy

        clsCheckAttachment = XtraFrmAddAttachment.AddAttachment(clsCheckAttachment)

        ' A Nothing table from the dialog keeps the existing attachments; otherwise the returned
        ' table replaces them as a copy.
        If Not clsCheckAttachment.dtAttachment Is Nothing Then
            dtAttachment = clsCheckAttachment.dtAttachment.Copy
        End If
        ' The hyperlink is rebuilt from another copy either way, so its text follows dtAttachment
        ' after every dialog.
        GlobalVariable.PopulateAttachmentHyperLink(Me.HyperLinkEditAttachment, dtAttachment.Copy)
    End Sub
#End Region

#Region "   Convert To   "

    ''' <summary>
    ''' A new menu is built on each click, so the privilege checks run against the current user
    ''' every time.
    ''' </summary>
    Private Sub cmdConvertTo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdConvertTo.Click

        CreateContextMenuForConvertToButton(Me.cmdConvertTo)

    End Sub

    ''' <summary>
    ''' Only ToolStripMenuItem senders are handled, and the item's Tag selects the target document.
    ''' A Tag that matches no case still sets ToType and clears AlreadyConvert, but opens nothing.
    ''' </summary>
    Private Sub ToType_Clicked(ByVal sender As Object, ByVal e As EventArgs)
        If TypeOf sender Is ToolStripMenuItem Then

            ' ToType and AlreadyConvert are set before any check, so they keep these values even
            ' when a check below stops the conversion.
            ConvertToInfo.ToType = CType(sender, ToolStripMenuItem).Tag.ToString
            ConvertToInfo.AlreadyConvert = False

            Dim str As String
            Select Case CType(sender, ToolStripMenuItem).Tag.ToString
                Case "SPick"

                    ' The duplicate check needs a transaction number; a blank number skips it and
                    ' goes straight on to the item checks. str is reset first, and its value after
                    ' the call is shown in the warning.
                    If txtTxnNo.Text.Trim <> String.Empty Then
                        ' Check this transaction have been converted before
                        str = String.Empty
                        If SalesComm.IsSalesOrderBeenConvertToBefore(GlobalVariable.g_CompDBsetting, g_CompanyId, txtTxnNo.Text, "Sales Picking", str) Then
                            XtraMessageBox.Show(LookAndFeel, String.Concat("Fail to convert ! Sales Order No. ", txtTxnNo.Text, " already been converted to the Sales Picking Form ! The Transaction No of converted Sales Picking is ", str, " ."), My.Resources.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If

                    End If

                    ' Orders made only of non-inventory items cannot go to picking. Inventory
                    ' orders also need a balance left to convert before the picking tab opens with
                    ' ConvertToInfo.
                    If clsNewSalesOrder.IsSalesOrderPureNonInventoryItems(g_CompDBsetting, RevTxnNo) = False Then
                        If SalesComm.IsNoBalanceToConvert(g_CompDBsetting, Me.txtTxnNo.Text.Trim, g_CompanyId) Then           'cant convert because no balance for convert
                            XtraMessageBox.Show(LookAndFeel, "No Balance To Convert !", My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                        g_DevXtraMain.CallSalesPickingToTabPage(XtraFrmMain.SalesModule.ViewSalesPicking, g_DevXtraMain.CtrlFrmSalesPicking, g_DevXtraMain.TpSalesPicking, ConvertToInfo, "")
                    Else
                        XtraMessageBox.Show(LookAndFeel, "This Sales Order is a Non-Inventory Item Sales Order.You can not convert it to Sales Picking !", My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If


                ' Pack list and shipping each need IsSalesOrderAllowToConvert to pass, and neither
                ' runs the duplicate or non-inventory checks used for picking, DO and invoice.
                Case "PLIST"
                    If clsNewSalesOrder.IsSalesOrderAllowToConvert(g_CompDBsetting, Me.txtTxnNo.Text.Trim(), g_CompanyId) = True Then
                        g_DevXtraMain.CallSalesPackListToTabPage(XtraFrmMain.SalesModule.ViewSalesPackList, g_DevXtraMain.CtrlFrmSalesPackList, g_DevXtraMain.TpSalesPackList, ConvertToInfo)
                    Else
                        XtraMessageBox.Show(LookAndFeel, "This Sales Order is already Invoice by AR !.You can not convert it to Stock Receive !", My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                Case "SHIP"
                    If clsNewSalesOrder.IsSalesOrderAllowToConvert(g_CompDBsetting, Me.txtTxnNo.Text.Trim(), g_CompanyId) Then
                        g_DevXtraMain.CallSalesShippingToTabPage(XtraFrmMain.SalesModule.ViewSalesShipping, g_DevXtraMain.CtrlFrmSalesShipping, g_DevXtraMain.TpSalesShipping, ConvertToInfo)
                    Else
                        XtraMessageBox.Show(LookAndFeel, "This Sales Order is already Invoice by AR !.You can not convert it to Stock Issue !", My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                ' Delivery order first refuses an order already converted to a DO, then splits on
                ' whether the order holds only non-inventory items.
                Case "SDO"
                    If Me.txtTxnNo.Text.Trim <> String.Empty Then

                        str = String.Empty
                        If SalesComm.IsSalesOrderBeenConvertToBefore(GlobalVariable.g_CompDBsetting, g_CompanyId, Me.txtTxnNo.Text, "Sales Delivery Order", str) Then
                            XtraMessageBox.Show(LookAndFeel, String.Concat("Fail to convert ! Sales Order No. ", txtTxnNo.Text, " already been converted to the Sales Delivery Order ! The Transaction No of converted Delivery Order is ", str, " ."), My.Resources.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                    End If

                    If clsNewSalesOrder.IsSalesOrderPureNonInventoryItems(g_CompDBsetting, RevTxnNo) = False Then
                        If clsNewSalesOrder.IsSalesOrderAllowToConvert(g_CompDBsetting, Me.txtTxnNo.Text.Trim(), g_CompanyId) Then
                            ' For inventory orders the checks run in this order: allowed to
                            ' convert, not fully delivered, then picking left over. Only when all
                            ' three pass does the DO tab open.
                            If clsNewSalesPicking.IsSalesOrderFullyDeliver(g_CompDBsetting, g_CompanyId, Me.RevTxnNo.ToString, Nothing) Then
                                'prompt error msg and stop from convert
                                XtraMessageBox.Show(LookAndFeel, "The Sales Order is already fully delivered.", My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            Else

                                ' IsHasRemainingPicking returning False stops the conversion with
                                ' the payment-terms message shown.
                                If clsNewSalesPicking.IsHasRemainingPicking(g_CompDBsetting, g_CompanyId, txtTxnNo.Text, "") = False Then
                                    XtraMessageBox.Show(LookAndFeel, "All Payment Terms must be fully converted Sales Picking !", My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                Else
                                    g_DevXtraMain.CallSalesDeliveryOrderToTabPage(XtraFrmMain.SalesModule.ViewSalesDeliveryOrder, g_DevXtraMain.CtrlFrmSalesDeliveryOrder, g_DevXtraMain.TpSalesDeliveryOrder, ConvertToInfo, "")
                                End If
                            End If
                        Else
                            XtraMessageBox.Show(LookAndFeel, "This Sales Order is already delivery by DO !.You can not convert it to Delivery Order!", My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                    Else            ' convert from an non inventory item sales order

                        ' Non-inventory orders skip the allow-to-convert and picking checks and
                        ' are refused only when already fully delivered.
                        If clsNewSalesPicking.IsNonInventoryItemSalesOrderFullyDeliver(g_CompDBsetting, g_CompanyId, Me.RevTxnNo.ToString) Then
                            'prompt error msg and stop from convert
                            XtraMessageBox.Show(LookAndFeel, "The Sales Order is already fully delivered.", My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        Else
                            g_DevXtraMain.CallSalesDeliveryOrderToTabPage(XtraFrmMain.SalesModule.ViewSalesDeliveryOrder, g_DevXtraMain.CtrlFrmSalesDeliveryOrder, g_DevXtraMain.TpSalesDeliveryOrder, ConvertToInfo, "")
                        End If

                    End If

                ' Sales invoice follows the delivery order path without the picking check: refuse
                ' a prior invoice conversion, then check allow-to-convert and fully invoiced for
                ' inventory orders, or only fully invoiced for non-inventory ones.
                Case "SINV"
                    If Me.txtTxnNo.Text.Trim <> String.Empty Then

                        str = String.Empty
                        If SalesComm.IsSalesOrderBeenConvertToBefore(GlobalVariable.g_CompDBsetting, g_CompanyId, Me.txtTxnNo.Text, "Sales Invoice", str) Then
                            XtraMessageBox.Show(LookAndFeel, String.Concat("Fail to convert ! Sales Order No. ", txtTxnNo.Text, " already been converted to the Sales Invoice ! The Transaction No of converted Sales Invoice is ", str, " ."), My.Resources.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                    End If

                    If clsNewSalesOrder.IsSalesOrderPureNonInventoryItems(g_CompDBsetting, RevTxnNo) = False Then
                        If clsNewSalesOrder.IsSalesOrderAllowToConvert(g_CompDBsetting, Me.txtTxnNo.Text.Trim(), g_CompanyId) Then
                            If clsNewSalesPicking.IsSalesOrderFullyInvoice(g_CompDBsetting, g_CompanyId, Me.RevTxnNo.ToString, Nothing) Then
                                'prompt error msg and stop from convert
                                XtraMessageBox.Show(LookAndFeel, "The Sales Order is already fully invoiced.", My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            Else
                                g_DevXtraMain.CallSalesInvoiceToTabPage(XtraFrmMain.SalesModule.ViewSalesInvoice, g_DevXtraMain.CtrlFrmSalesInvoice, g_DevXtraMain.TpSalesInvoice, ConvertToInfo, "")
                            End If
                        Else
                            XtraMessageBox.Show(LookAndFeel, "This Sales Order is already convert by SInv !.You can not convert it to Sales Invoice!", My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                    Else            ' convert from an non inventory item sales 

                        ' The non-inventory path uses a separate fully-invoiced check that takes
                        ' the revision number and no fourth argument.
                        If clsNewSalesPicking.IsNonInventoryItemSalesOrderFullyInvoice(g_CompDBsetting, g_CompanyId, Me.RevTxnNo.ToString) Then
                            'prompt error msg and stop from convert
                            XtraMessageBox.Show(LookAndFeel, "The Sales Order is already fully invoiced.", My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        Else
                            g_DevXtraMain.CallSalesInvoiceToTabPage(XtraFrmMain.SalesModule.ViewSalesInvoice, g_DevXtraMain.CtrlFrmSalesInvoice, g_DevXtraMain.TpSalesInvoice, ConvertToInfo, "")
                        End If

                    End If
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Builds three menu items, each wired to ToType_Clicked and disabled when the user lacks the
    ''' privilege code checked for it, then pops the menu up above the button.
    ''' </summary>
    Protected Sub CreateContextMenuForConvertToButton(ByRef Button As DevExpress.XtraEditors.SimpleButton)
        ' Any older-style ContextMenu on the button is removed, so only the ContextMenuStrip built
        ' here shows.
        Button.ContextMenu = Nothing
        Dim cmsConvertTo As New ContextMenuStrip
        cmsConvertTo.ShowImageMargin = False
        ' Disposal is deferred with BeginInvoke until the Closed event has finished, so the strip
        ' made on each click does not build up; the item click has already been raised by then.
        AddHandler cmsConvertTo.Closed, Sub(s As Object, ev As ToolStripDropDownClosedEventArgs) Me.BeginInvoke(New MethodInvoker(Sub() CType(s, ContextMenuStrip).Dispose()))
        Dim mnuItem As ToolStripMenuItem = Nothing

        ' The menu item's Tag is what ToType_Clicked reads to choose the target.
        mnuItem = New ToolStripMenuItem("", Nothing, AddressOf ToType_Clicked)
        mnuItem.Tag = ""
        If Not GlobalVariable.g_UserPrivileges.IsPrivilegesCodeAllowed("") Then
            mnuItem.Enabled = False
        End If
        cmsConvertTo.Items.Add(mnuItem)

        mnuItem = New ToolStripMenuItem("", Nothing, AddressOf ToType_Clicked)
        mnuItem.Tag = ""
        If Not GlobalVariable.g_UserPrivileges.IsPrivilegesCodeAllowed("") Then
            mnuItem.Enabled = False
        End If
        cmsConvertTo.Items.Add(mnuItem)

        mnuItem = New ToolStripMenuItem("", Nothing, AddressOf ToType_Clicked)
        mnuItem.Tag = ""
        If Not GlobalVariable.g_UserPrivileges.IsPrivilegesCodeAllowed("") Then
            mnuItem.Enabled = False
        End If
        cmsConvertTo.Items.Add(mnuItem)

        ' The button's Location is converted to screen coordinates through lycMain, so the menu
        ' opens at the button only while lycMain is its container.
        cmsConvertTo.Show(Me.lycMain.PointToScreen(Button.Location), ToolStripDropDownDirection.AboveRight)
    End Sub


#End Region



#Region "   Net Amount   "

    ''' <summary>
    ''' Both charge fields recompute the net amount on every text change, so each keystroke updates
    ''' the total.
    ''' </summary>
    Private Sub txtDeliveryCharges_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDeliveryCharges.TextChanged
        CalculateNetAmount()
    End Sub

    Private Sub txtLessDeposit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLessDeposit.TextChanged
        CalculateNetAmount()
    End Sub
#End Region

#Region "   Search By   "
    ''' <summary>
    ''' A Nothing or blank choice is ignored; otherwise the status list is refilled for the chosen
    ''' search type.
    ''' </summary>
    Private Sub cmbSearchBy_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSearchBy.EditValueChanged
        If Me.cmbSearchBy.EditValue Is Nothing Then Return
        If Me.cmbSearchBy.EditValue.ToString.Trim = String.Empty Then Return
        FillStatusAccordingToSearch(Me.cmbSearchBy.EditValue.ToString)
    End Sub
#End Region

End Class

' Confirms a picking list and starts its conversion into later sales documents. ConfirmTxn runs
' VerifyRetrieveQty, a detail check and a server check that the picking is still open, then sends
' a ConfirmInfo to clsNewSalesPicking. On success it accepts the dataset changes, re-enables
' controls for the confirmed status, refreshes the list and fills the convert-to info. The Convert
' To button builds a menu of three privilege-gated items. Each item's Tag sends
' mnuPickingConvertTo_Click to the packing, delivery or invoice tab, with server-side guards
' before each. Everything keys off m_intRevTxnNo, m_strTxnNo and the first table of
' m_dsSalesPickingDetail.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraBars
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraGrid.Views.Grid
Imports Chronos.Utility
Imports DevExpress.XtraGrid.Columns

Partial Public Class XtraFrmNewPickingList
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Global Variable"
    ''' <summary>The picking list's attachments as the save keeps them (mdtAttachment), under the name the link reads.</summary>
    Private Property m_tmpAttachment As DataTable
        Get
            Return mdtAttachment
        End Get
        Set(ByVal value As DataTable)
            mdtAttachment = value
        End Set
    End Property
    ''' <summary>The conversion PopulateConvertToInfo fills (mConvertToInfo), as the Convert To menu hands it on.</summary>
    Private ReadOnly Property m_tmpConvertToInfo As SalesModuleConvertToInfo
        Get
            Return mConvertToInfo
        End Get
    End Property
#End Region

#Region "Protected Function"

    ''' <summary>
    ''' Returns 0 when the picking may be confirmed and -1 otherwise. An empty transaction number or
    ''' an empty grid fails silently; every other failure shows a message first. The flag
    ''' CONS_RETRIEVE_QTY_CAN_OVER_SO_QTY picks one of two mutually exclusive checks. When true,
    ''' going over the sales order quantity only needs a Yes from the user. When false, each detail
    ''' row's picked total must equal its picking total.
    ''' </summary>
    Protected Function VerifyRetrieveQty() As Integer
        If txtTxnNo.Text.Trim = String.Empty Or gv.RowCount = 0 Then
            Return -1
        End If
        ' If the UDT_PICK_HAS_TXN_COMPLETE_RETRIEVE_DATA filter matches no detail rows, the local
        ' data is treated as out of step with the database, so nothing further is checked.
        Dim rowPickingDetail() As DataRow = m_dsSalesPickingDetail.Tables(0).Select(UDT_PICK_HAS_TXN_COMPLETE_RETRIEVE_DATA)
        If rowPickingDetail.Length = 0 Then
            XtraMessageBox.Show(LookAndFeel, UDT_RECORD_NOT_FOUND_IN_DB_CHK_INTERNET_CONNECTION_OR_SERVER_STATUS, Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return -1
        End If

        Try
            ' UpdateQtyStatus runs before the quantity comparisons below. A negative result or an
            ' exception stops confirmation; the exception case gets its own message.
            If UpdateQtyStatus() < 0 Then
                Return -1
            End If
        Catch ex As Exception
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_PICK_UPDATE_QTY_STATUS_FAIL, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1
        End Try


        If CONS_RETRIEVE_QTY_CAN_OVER_SO_QTY = True Then
            Dim rowNewPickingItem() As DataRow = m_dsSalesPickingDetail.Tables(0).Select(UDT_QTY_OVER_SO_ORDER_QTY)
            If rowNewPickingItem.Length > 0 Then
                ' The default button is No, so pressing Enter cancels confirmation when any row
                ' matches the over-order filter.
                If XtraMessageBox.Show(LookAndFeel, UDT_CONFIRM_QTY_OVER_RETRIEVE_WITH_SO, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Return -1
                End If
            End If
        End If

        If Not CONS_RETRIEVE_QTY_CAN_OVER_SO_QTY Then

            Dim dtCurrentOperationTaskDetail As DataRow
            Dim decTotalPickedQty As Double = 0
            Dim decTotalOrderedQty As Double = 0

            Dim intOperationTaskID As Integer = 0

            For Each dtCurrentOperationTaskDetail In m_dsSalesPickingDetail.Tables(0).Rows
                Dim rowNewPickingItem() As DataRow
                ' Each row must find at least two rows when the join filter is combined with its
                ' group code. Fewer than two means the grouping is broken, and the whole check
                ' fails on the first such row.
                rowNewPickingItem = m_dsSalesPickingDetail.Tables(0).Select(UDT_JOIN_GROUPCODE_GROUPCODEREF & dtCurrentOperationTaskDetail(UDT_GROUP_CODE).ToString)
                If rowNewPickingItem.Length < 2 Then
                    XtraMessageBox.Show(LookAndFeel, Msg_INVALID_RECORD, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return -1
                End If

                If intOperationTaskID <> CInt(dtCurrentOperationTaskDetail(UDT_PKD_ID).ToString) Then
                    intOperationTaskID = CInt(dtCurrentOperationTaskDetail(UDT_PKD_ID).ToString)
                End If

                ' A blank total becomes -1, which skips the equality test for that row. For
                ' example, picked 5 against a total of 6 fails; picked blank against 6 passes.
                If dtCurrentOperationTaskDetail(UDT_PICK_TOTAL_PICKED_QTY).ToString.Trim <> String.Empty Then
                    decTotalPickedQty = CDbl(dtCurrentOperationTaskDetail(UDT_PICK_TOTAL_PICKED_QTY).ToString)
                Else : decTotalPickedQty = -1
                End If

                If dtCurrentOperationTaskDetail(UDT_TOTAL_PICKING_QTY).ToString.Trim <> String.Empty Then
                    decTotalOrderedQty = CDbl(dtCurrentOperationTaskDetail(UDT_TOTAL_PICKING_QTY).ToString)
                Else : decTotalOrderedQty = -1
                End If

                If decTotalPickedQty <> -1 And decTotalOrderedQty <> -1 Then
                    If decTotalOrderedQty <> decTotalPickedQty Then
                        XtraMessageBox.Show(LookAndFeel, UDT_RETRIEVEQTY_MUST_EQUAL_TO_OPERATION_TASK_TOTAL_PICKED_QTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return -1
                    End If
                End If

            Next
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Returns True when retrieved quantities are acceptable. If any row has an entered retrieve
    ''' quantity, each such row is checked against the server for exceeding its sales order. The
    ''' first offending row shows a warning and stops the check. If no row has one, the grid is
    ''' scanned instead for rows still waiting on confirmation.
    ''' </summary>
    Protected Function RetrievedQtyMatch() As Boolean
        Dim decRetrievedQty() As DataRow = m_dsSalesPickingDetail.Tables(0).Select(UDT_PICK_RETRIEVE_QTY_IS_ENTER)
        Dim decSalesOrderQty As Double
        Dim dr As DataRow

        If decRetrievedQty.Length > 0 Then
            For Each dr In decRetrievedQty
                Dim SearchExpr As String
                ' The item code goes through ReplaceQuote so an apostrophe in it does not break
                ' the DataTable filter expression.
                SearchExpr = "SOP_SALES_ORDER_NO='" & dr("SOP_SALES_ORDER_NO").ToString & "' " & _
                         " And SOP_ITEM_CODE='" & ReplaceQuote(dr("SOP_ITEM_CODE").ToString) & "' "

                ' Aggregates over every detail row with the same sales order and item, not just
                ' this row. No matching rows gives DBNull, which leaves the quantity at 0.
                Dim QtyRes As Object = m_dsSalesPickingDetail.Tables(0).Compute(UDT_COMPUTE_SUM_TOTAL_PICKING_QTY, SearchExpr)
                decSalesOrderQty = 0
                If QtyRes IsNot Nothing AndAlso Not Convert.IsDBNull(QtyRes) Then
                    decSalesOrderQty = CDbl(QtyRes)
                End If
                ' The aggregate is passed with the sales order number and product code. The server
                ' decides whether this picking would take the order over its quantity.
                If clsNewSalesPicking.IsSalesOrderOverRetrieve(ConnDB, COMPANY_ID, dr("SOP_SALES_ORDER_NO").ToString, decSalesOrderQty, dr("SOP_PROD_CODE").ToString) Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_PICK_SO_QTY_OVER_P1 & dr("SOP_SALES_ORDER_NO").ToString & My.Resources.Msg_PICK_SO_QTY_OVER_P2 & dr("SOP_PROD_CODE").ToString, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            Next
        Else
            For intLoopx As Integer = 0 To gv.RowCount - 1
                ' A row counts as unconfirmed when its goods number is blank and its ad hoc column
                ' is not ITEM_NOT_FOUND. That row is focused and selected so the user lands on it.
                If gv.GetRowCellValue(intLoopx, COL_PICK_GDS_NO).ToString.Trim = String.Empty And Not gv.GetRowCellValue(intLoopx, COL_PICM_ADHOC_ITEM).ToString.Trim = ITEM_NOT_FOUND Then
                    'retrieve qty not yet confirm
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_PICK_QTY_NOT_MATCH, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    gv.FocusedRowHandle = intLoopx
                    gv.SelectRow(intLoopx)
                    gv.Focus()
                    Return False
                End If
            Next
        End If

        Return True
    End Function

    ''' <summary>
    ''' Nothing happens for an unsaved picking (revision -1). The checks run cheapest-first: local
    ''' quantities, then detail validity, then the server status. If the details are invalid, the
    ''' form reloads instead of confirming.
    ''' </summary>
    Protected Sub ConfirmTxn()
        If m_intRevTxnNo = -1 Then Exit Sub
        If VerifyRetrieveQty() < 0 Then
            Exit Sub
        End If
        If IsPickingDetailValid() = False Then
            ReloadTxn(Me, Nothing)
            Exit Sub
        End If
        ' Another user may have deleted the picking since it was loaded. The form is then locked
        ' as void rather than sending a confirm for a missing record.
        If Not Chronos.EStockCard.clsNewSalesPicking.IsPickingStillOpen(ConnDB, m_intRevTxnNo) Then
            XtraMessageBox.Show(LookAndFeel, UDT_PICK_TXN_IS_DELETED_BY_OTHER_USER, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            EnableControl(TXN_STATUS_VOID)
            Exit Sub
        End If
        Dim ConfirmInfo As ConfirmInfo
        Dim Picking As clsNewSalesPicking

        Dim strOperationTask As String = String.Empty
        ' The operation task is optional; an empty lookup sends an empty string.
        If Not (glkOperationTask.EditValue Is Nothing) Then
            strOperationTask = glkOperationTask.EditValue.ToString
        End If

        ConfirmInfo = New ConfirmInfo
        ConfirmInfo.strTxnNo = m_strTxnNo
        ConfirmInfo.intRevTxnNo = m_intRevTxnNo
        ConfirmInfo.strType = UDT_PICK_TXN_TYPE
        ConfirmInfo.strOperationTask = strOperationTask
        ConfirmInfo.UserID = USER_PRIVILEGES.UserID
        ConfirmInfo.intCompanyID = COMPANY_ID

        Picking = New clsNewSalesPicking(ConnDB)
        If Picking.ConfirmTxn(ConfirmInfo) Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_CONFIRM_OKAY, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The status text is set before EnableControl because EnableControl takes that text to
            ' decide which controls stay editable.
            txtStatus.Text = TXN_STATUS_CONFIRM
            ' Accepting changes only after the server confirms keeps the local edits pending if
            ' confirmation fails.
            m_dsSalesPickingDetail.AcceptChanges()
            EnableControl(txtStatus.Text)

            UpdateBackTOLHSList()
            Picking = Nothing
            ' Refreshes mConvertToInfo so the Convert To menu carries the newly confirmed picking.
            PopulateConvertToInfo()

        Else
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_CONFIRM_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Only a non-blank revision is looked up. It is found by transaction number and revision text,
    ''' with revision number -1 marking that no specific revision record is known yet.
    ''' </summary>
    Private Sub txtRevision_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRevision.Validated
        If txtRevision.Text.Trim = String.Empty Then Exit Sub
        Dim CheckRevisionInfo As New CheckRevisionInfo
        CheckRevisionInfo.intCompanyID = COMPANY_ID
        CheckRevisionInfo.intRevTxnNo = -1
        CheckRevisionInfo.strTxnNo = m_strTxnNo
        CheckRevisionInfo.strRevisionNo = txtRevision.Text.Trim
        CheckRevisionInfo.strType = UDT_PICK_TXN_TYPE
        GetRevision(CheckRevisionInfo)
    End Sub

    ''' <summary>
    ''' The attachment dialog gets a copy of the table. Edits only reach mdtAttachment when it
    ''' returns a non-Nothing table, so a cancelled dialog keeps the old attachments. The link is
    ''' rebuilt either way.
    ''' </summary>
    Private Sub HyperLinkEditAttachment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HyperLinkEditAttachment.Click
        Dim CheckAttachmentInfo As New CheckAttachmentInfo
        CheckAttachmentInfo.intCompanyID = COMPANY_ID
        CheckAttachmentInfo.intRevTxnNo = m_intRevTxnNo
        CheckAttachmentInfo.strRevisionNo = txtRevision.Text.Trim
        CheckAttachmentInfo.strType = UDT_PICK_TXN_TYPE
        CheckAttachmentInfo.strTxnNo = m_strTxnNo
        CheckAttachmentInfo.TxnStatus = txtStatus.Text.Trim
        CheckAttachmentInfo.dtAttachment = m_tmpAttachment.Copy
        CheckAttachmentInfo = XtraFrmAddAttachment.AddAttachment(CheckAttachmentInfo)
        If Not CheckAttachmentInfo.dtAttachment Is Nothing Then
            m_tmpAttachment = CheckAttachmentInfo.dtAttachment.Copy
        End If
        PopulateAttachment(HyperLinkEditAttachment, m_tmpAttachment.Copy)
    End Sub

#End Region

#Region "Drop Down Control"
    Private Sub cmdConvertTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConvertTo.Click
        CreateContextMenuForConvertToButton(cmdConvertTo)
    End Sub

    ''' <summary>
    ''' The clicked item's Tag holds the target transaction type. It is written into the shared
    ''' convert info before the unsaved-picking check, and then picks the branch. Each branch exits
    ''' with a message on the first failed guard before opening the target tab.
    ''' </summary>
    Private Sub mnuPickingConvertTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If TypeOf (sender) Is ToolStripMenuItem Then
            m_tmpConvertToInfo.ToType = CType(sender, ToolStripMenuItem).Tag.ToString
            m_tmpConvertToInfo.AlreadyConvert = False

            Dim strOpenDocNo As String
            Dim strExistingDoc As String
            If m_intRevTxnNo = -1 Then Exit Sub
            Dim strSelectItemTag As String = CType(sender, ToolStripMenuItem).Tag.ToString

            If strSelectItemTag = UDT_SALES_TXN_TYPE_NEW_PACKING Then
                ' A fully packed picking has nothing left to pack, so packing is refused.
                If clsNewSalesPicking.IsPickingFullyPack(ConnDB, COMPANY_ID, m_intRevTxnNo.ToString) Then
                    XtraMessageBox.Show(LookAndFeel, UDT_PICK_IS_FULLY_PACK_CANT_CONVERT_TO_PACKING, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                ucSalesMenu1.CallSalesPackListToTabPage(XtraFrmMain.SalesModule.ViewSalesPackList, ucSalesMenu1.CtrlFrmSalesPackList, ucSalesMenu1.TpSalesPackList, m_tmpConvertToInfo)

            ElseIf strSelectItemTag = UDT_SALES_TXN_TYPE_SHIPPING Then
                ucSalesMenu1.CallSalesShippingToTabPage(XtraFrmMain.SalesModule.ViewSalesShipping, ucSalesMenu1.CtrlFrmSalesShipping, ucSalesMenu1.TpSalesShipping, m_tmpConvertToInfo)

            ElseIf strSelectItemTag = UDT_SALES_TXN_TYPE_NEW_DELIVERY Then
                If txtSoNo.Text.Trim = String.Empty Then
                    XtraMessageBox.Show(LookAndFeel, UDT_NO_REFERENCE_SALES_ORDER, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                ' Delivery needs a reference sales order. Neither the picking nor the order's
                ' latest revision may be fully delivered.
                If clsNewSalesPicking.IsPickingHasFullyDelivered(ConnDB, COMPANY_ID, m_intRevTxnNo.ToString) Then
                    XtraMessageBox.Show(LookAndFeel, UDT_PICK_HAS_FULLY_DELIVERED_CANT_CONVERT_TO_DO, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                Dim intRevTxnNo As Integer
                ' The order's full-delivery status is checked on its latest revision, looked up
                ' from the order number. The picking's revision is not used here.
                intRevTxnNo = clsNewSalesOrder.GetLatestRevisioNo(ConnDB, txtSoNo.Text, COMPANY_ID)
                If clsNewSalesPicking.IsSalesOrderFullyDeliver(ConnDB, COMPANY_ID, intRevTxnNo.ToString, Nothing) Then
                    XtraMessageBox.Show(LookAndFeel, UDT_SO_IS_FULLY_DELIVER_CANT_CONVERT_TO_DO, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If


                If txtSoNo.Text.Trim <> String.Empty Then
                    strOpenDocNo = String.Empty
                    ' Blocks conversion when the sales order already has a conversion in
                    ' TXN_STATUS_OPEN status. strOpenDocNo receives the existing document number
                    ' for the message.
                    If SalesComm.IsSalesOrderBeenConvertToBefore(ConnDB, COMPANY_ID, txtSoNo.Text, TXN_STATUS_OPEN, strOpenDocNo) Then
                        XtraMessageBox.Show(LookAndFeel, Msg_SO_BEEN_CONVERT_TO_BEFORE_P1 & txtSoNo.Text & _
                                            Msg_SO_BEEN_CONVERT_TO_BEFORE_P2 & strOpenDocNo & _
                                            Msg_SO_BEEN_CONVERT_TO_BEFORE_P3, _
                                            My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                End If

                ucSalesMenu1.CallSalesDeliveryOrderToTabPage(XtraFrmMain.SalesModule.ViewSalesDeliveryOrder, ucSalesMenu1.CtrlFrmSalesDeliveryOrder, ucSalesMenu1.TpSalesDeliveryOrder, m_tmpConvertToInfo, String.Empty)

            ElseIf strSelectItemTag = UDT_SALES_TXN_TYPE_NEW_INVOICE Then
                If txtSoNo.Text.Trim = String.Empty Then
                    XtraMessageBox.Show(LookAndFeel, UDT_NO_REFERENCE_SALES_ORDER, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                ' Invoicing checks full invoicing by the picking's revision number and passes
                ' Nothing for the other argument. An existing conversion in TXN_STATUS_INVOICE
                ' status blocks it, the same way as for delivery.
                If clsNewSalesPicking.IsSalesOrderFullyInvoice(ConnDB, COMPANY_ID, Nothing, m_intRevTxnNo.ToString) Then
                    XtraMessageBox.Show(LookAndFeel, UDT_PICK_HAS_FULLY_INVOICED_CANT_CONVERT_TO_DO, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                If txtSoNo.Text.Trim <> String.Empty Then
                    strExistingDoc = String.Empty
                    If SalesComm.IsSalesOrderBeenConvertToBefore(ConnDB, COMPANY_ID, txtSoNo.Text, TXN_STATUS_INVOICE, strExistingDoc) Then
                        XtraMessageBox.Show(LookAndFeel, Msg_SO_BEEN_CONVERT_TO_BEFORE_P1 & txtSoNo.Text & _
                                           Msg_SO_BEEN_CONVERT_TO_BEFORE_P2 & strExistingDoc & _
                                           Msg_SO_BEEN_CONVERT_TO_BEFORE_P3, _
                                           My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                End If
                ucSalesMenu1.CallSalesInvoiceToTabPage(XtraFrmMain.SalesModule.ViewSalesInvoice, ucSalesMenu1.CtrlFrmSalesInvoice, ucSalesMenu1.TpSalesInvoice, m_tmpConvertToInfo, String.Empty)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A fresh menu is built on every click, so privilege changes show up immediately. Items the
    ''' user lacks the add privilege for stay visible but disabled. Each item's Tag must match a
    ''' constant tested in mnuPickingConvertTo_Click.
    ''' </summary>
    Protected Sub CreateContextMenuForConvertToButton(ByRef Button As SimpleButton)

        'Create a ContextMenuStrip to be attached with a button
        Dim SaveRevMenuStrip As ContextMenuStrip
        Dim cmbMenuItem As ToolStripMenuItem

        Button.ContextMenuStrip = Nothing
        SaveRevMenuStrip = New System.Windows.Forms.ContextMenuStrip
        SaveRevMenuStrip.ShowImageMargin = False
        ' Disposal is posted with BeginInvoke so the strip is not disposed while its own Closed
        ' event is still running. Each click creates a new strip, so this keeps them from piling
        ' up.
        AddHandler SaveRevMenuStrip.Closed, Sub(s As Object, ev As ToolStripDropDownClosedEventArgs) Me.BeginInvoke(New MethodInvoker(Sub() CType(s, ContextMenuStrip).Dispose()))

        cmbMenuItem = Nothing
        cmbMenuItem = New ToolStripMenuItem(UCase(GetCaptionFromDataTable(TXN_NewPacking)), Nothing, AddressOf mnuPickingConvertTo_Click)
        cmbMenuItem.Tag = UDT_SALES_TXN_TYPE_NEW_PACKING
        If USER_PRIVILEGES.IsPrivilegesCodeAllowed(CODE_FOR_NEW_PACKING_ADD) = False Then
            cmbMenuItem.Enabled = False
        End If
        SaveRevMenuStrip.Items.Add(cmbMenuItem)
        cmbMenuItem = New ToolStripMenuItem(UCase(GetCaptionFromDataTable(TXN_NewDelivery)), Nothing, AddressOf mnuPickingConvertTo_Click)
        cmbMenuItem.Tag = UDT_SALES_TXN_TYPE_NEW_DELIVERY
        If USER_PRIVILEGES.IsPrivilegesCodeAllowed(CODE_FOR_NEW_DELIVERY_ADD) = False Then
            cmbMenuItem.Enabled = False
        End If
        SaveRevMenuStrip.Items.Add(cmbMenuItem)

        cmbMenuItem = New ToolStripMenuItem(UCase(GetCaptionFromDataTable(TXN_NewInvoice)), Nothing, AddressOf mnuPickingConvertTo_Click)
        cmbMenuItem.Tag = UDT_SALES_TXN_TYPE_NEW_INVOICE
        If USER_PRIVILEGES.IsPrivilegesCodeAllowed(CODE_FOR_NEW_INVOICE_ADD) = False Then
            cmbMenuItem.Enabled = False
        End If
        SaveRevMenuStrip.Items.Add(cmbMenuItem)

        ' The button's location is converted through lycMain to screen coordinates, and the menu
        ' opens upward from the button.
        SaveRevMenuStrip.Show(lycMain.PointToScreen(Button.Location), ToolStripDropDownDirection.AboveRight)

    End Sub


#End Region

    ''' <summary>
    ''' A cleared or blank search selection leaves the status list unchanged.
    ''' </summary>
    Private Sub cmbSearchBy_EditValueChanged(sender As Object, e As EventArgs) Handles cmbSearchBy.EditValueChanged
        If cmbSearchBy.EditValue Is Nothing Then Exit Sub
        If cmbSearchBy.EditValue.ToString.Trim = String.Empty Then Exit Sub
        FillStatusAccordingToSearch(cmbSearchBy.EditValue.ToString)
    End Sub
End Class

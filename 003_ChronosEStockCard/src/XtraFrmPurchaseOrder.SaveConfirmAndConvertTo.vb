' Drives the purchase order form's duplicate, save, validation, list-selection, ship-to, revision,
' confirm, attachment and convert-to actions, most of them keyed on the loaded PO number m_strPoNo
' and revision m_intRevisionNo. Duplicating, picking a row in the list and choosing a revision
' each build a key row from the m_dsSupplierList template and hand it to GetTxnMasterRow. Revision
' lookups and confirmation then call EnableControl with a status. A successful confirm fills
' m_infoConvertTo, which the convert-to menu completes with a target type and passes to the goods
' receiving tab.
Imports Chronos.EStockCard.Common
Imports Chronos.EStockCard.Globals.GlobalFunctions
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Partial Public Class XtraFrmPurchaseOrder
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' The ship-to checkbox reads and writes the first row of this set's first table, using its
    ''' one-line address column and its bool_SameBillAddress flag.
    ''' </summary>
    Private m_dsShippingAddress As DataSet
    ''' <summary>
    ''' Only used here as a schema for NewRow, so the TxnNo and RevisionNo keys can be passed to
    ''' GetTxnMasterRow as a DataRow.
    ''' </summary>
    Private m_dsSupplierList As DataSet = NewTxnKeyList()
    ''' <summary>
    ''' PopulateConvertToInfo fills the source fields after a confirm, and
    ''' ToolStripMenuItemConvertTo_Click sets ToType before the object is passed to the goods
    ''' receiving tab.
    ''' </summary>
    Private m_infoConvertTo As New PurchaseModuleConvertToInfo
    ''' <summary>
    '''  ShipToAddress as one line string, for displaying on UI
    ''' </summary>
    Private m_strShipToAddressString As String
    ''' <summary>
    ''' Passed with the detail dataset when the rows are numbered after a duplicate.
    ''' </summary>
    Private m_intNumber As Integer

    ''' <summary>
    ''' Runs only when a PO number other than the blank-value string is loaded and the revision is
    ''' not -1.
    ''' </summary>
    Private Sub GetTxnInfoFromLastHighlightedRowInLHS(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDup.Click
        If m_strPoNo.Trim <> MsgReader.GetString("String_BlankValue") AndAlso m_intRevisionNo <> -1 Then

            ' Add  both the Txn No and the Revision No to the Row
            Dim r As DataRow = m_dsSupplierList.Tables(0).NewRow
            r(Comm.DBCol_Common_TxnNo) = m_strPoNo
            r(Comm.DBCol_Common_RevisionNo) = m_intRevisionNo
            ' True is passed here, where the list click and the revision lookup pass False.
            GetTxnMasterRow(r, True)

            ' Number each row
            GiveNumberToEachMasterRow(m_dsPurchaseOrderDetail, m_intNumber)

            r = Nothing

            ' Refresh data
            InitDefaultValue()

            ' An empty status is passed here, where the revision and confirm paths pass the
            ' current status or Sts_Void.
            EnableControl(String.Empty)
        End If
    End Sub
    ''' <summary>
    ''' The wait cursor stays up while IsSavedPurchaseOrderOK runs, and the cursor returns to
    ''' default whatever that returns; any message comes from that function.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Me.Cursor = Cursors.WaitCursor
        If IsSavedPurchaseOrderOK() Then
            Me.Cursor = Cursors.Default
        Else

            Me.Cursor = Cursors.Default
        End If

    End Sub
    ''' <summary>
    ''' Returns 0 when everything passes and -1 at the first failure, after showing the matching
    ''' message and focusing the offending control. Checks run in this order: supplier, currency,
    ''' payment term, at least one grid row, then per row item code, quantity, UOM, unit price and
    ''' line total, then net amount, then Summarize. For example, if row 2 has no UOM, row 2 is
    ''' focused, the UOM cell is marked and rows after it are not checked.
    ''' </summary>
    Protected Function VerifyInput() As Integer
        Dim intSucceed As Integer = 0
        ' Check Supplier
        If glkSupplier.Text.Trim = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, MsgReader.GetString("E10000036"), My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkSupplier.Focus()
            Return -1
        End If

       
        ' Check currency
        If glkCurrency.Text.Trim = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_ENTER_CURRENCY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkCurrency.Focus()
            Return -1
        End If

        'Check payment term
        If glkPaymentTerm.EditValue Is Nothing OrElse _
            glkPaymentTerm.EditValue.ToString.Trim = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SO_ENTER_PAYMENT_TERM, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkPaymentTerm.Focus()
            Return -1
        End If

        'Check item code
        If gv.RowCount = 0 Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.msg_ENTER_ITEM_CODE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkItem.Focus()
            Return -1
        End If

        ' Each check clears its column error when the value passes, so a cell fixed since the last
        ' attempt loses its mark on the next run.
        For index As Integer = 0 To gv.RowCount - 1
            ' Check ITEM CODE
            If gv.GetRowCellValue(index, Comm.DBCol_Inventory_ItemCode).ToString = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.msg_ENTER_ITEM_CODE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' The row is focused before SetColumnError because that DevExpress call marks the
                ' cell in the focused row.
                gv.FocusedRowHandle = index  ' Focus on the row
                gv.SelectRow(index)            ' Select the row
                gv.SetColumnError(gv.Columns.Item(m_enumGrid.ItemCode), My.Resources.msg_ENTER_ITEM_CODE, ErrorType.Critical)
                gv.Focus()
                Return -1
            Else
                gv.SetColumnError(gv.Columns.Item(m_enumGrid.ItemCode), Nothing)
            End If

            ' Check QTY
            If gv.GetRowCellValue(index, Comm.DBCol_POD_Quantity).ToString = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_ENTER_REQUIRED_QTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = index  ' Focus on the row
                gv.SelectRow(index)            ' Select the row
                gv.SetColumnError(gv.Columns.Item(m_enumGrid.Qty), My.Resources.Msg_ENTER_REQUIRED_QTY, ErrorType.Critical)
                gv.Focus()
                Return -1
            Else
                gv.SetColumnError(gv.Columns.Item(m_enumGrid.Qty), Nothing)
            End If

            ' Check UOM
            If gv.GetRowCellValue(index, Comm.DBCol_Common_UOM).ToString = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_UOM_NOT_FOUND, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = index  ' Focus on the row
                gv.SelectRow(index)            ' Select the row
                gv.SetColumnError(gv.Columns.Item(m_enumGrid.Uom), My.Resources.Msg_UOM_NOT_FOUND, ErrorType.Critical)
                gv.Focus()
                Return -1
            Else
                gv.SetColumnError(gv.Columns.Item(m_enumGrid.Uom), Nothing)
            End If

            ' Check unit price
            If gv.GetRowCellValue(index, Comm.DBCol_Common_UnitPrice).ToString = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_ENTER_UNIT_PRICE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = index  ' Focus on the row
                gv.SelectRow(index)            ' Select the row
                gv.SetColumnError(gv.Columns.Item(m_enumGrid.UnitPrice), My.Resources.Msg_ENTER_UNIT_PRICE, ErrorType.Critical)
                gv.Focus()
                Return -1
            ElseIf GetDouble(gv.GetRowCellValue(index, Comm.DBCol_Common_UnitPrice)) < 0 Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = index  ' Focus on the row
                gv.SelectRow(index)            ' Select the row
                gv.SetColumnError(gv.Columns.Item(m_enumGrid.UnitPrice), My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, ErrorType.Critical)
                gv.Focus()
                Return -1
            Else
                gv.SetColumnError(gv.Columns.Item(m_enumGrid.UnitPrice), Nothing)
            End If

            ' Check line total
            If gv.GetRowCellValue(index, Comm.DBCol_Common_LineTotal).ToString = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SO_CAL_LINE_TOTAL_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = index  ' Focus on the row
                gv.SelectRow(index)            ' Select the row
                gv.SetColumnError(gv.Columns.Item(m_enumGrid.Total), My.Resources.Msg_SO_CAL_LINE_TOTAL_FAILED, ErrorType.Critical)
                gv.Focus()
                Return -1
            Else
                gv.SetColumnError(gv.Columns.Item(m_enumGrid.Total), Nothing)
            End If
        Next

        'Check net amount
        If gv.RowCount > 0 AndAlso txtNetAmount.Text.Trim = String.Empty Then
            ' A blank net amount is taken as a failed total calculation, not as missing user
            ' input.
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SO_CAL_NET_AMOUNT_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNetAmount.Focus()
            Return -1  ' Failure
        End If

        'Summarize line item
        If Summarize(m_dsPurchaseOrderDetail.Tables(0), _
                     New String() {Comm.DBCol_POD_ItemPOLineNo, Comm.DBCol_Common_ItemCode, Comm.DBCol_Common_UOM, Comm.DBCol_Common_UnitPrice}, _
                     New String() {Comm.DBCol_POD_Quantity, Comm.DBCol_Common_LocalAmount}, Nothing) <> Summarize_Status.Summarize_Ok Then
            ' Summarize is given the detail table, key columns (PO line no, item code, UOM, unit
            ' price) and columns to add up (quantity, local amount). Any status other than
            ' Summarize_Ok ends validation with -1.
            XtraMessageBox.Show(My.Resources.Msg_SO_SUMMARIZE_LINE_ITEMS)
            Return -1  ' Failure
        End If
        ' Redraws the grid so that any table changes made by Summarize are shown.
        gv.RefreshData()

        Return intSucceed
    End Function

    ''' <summary>
    ''' The hit test turns the mouse position into a row handle. Negative handles, such as headers
    ''' or empty space, are ignored. A record is loaded only when the search option equals the
    ''' "String_All_Pur_Ord" text; other options do nothing.
    ''' </summary>
    Private Sub GridViewTxnList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gcTxnList.MouseDown
        Dim hInfo As GridHitInfo = GridViewTxnList.CalcHitInfo(e.X, e.Y)
        If hInfo.RowHandle >= 0 Then
            Dim r As DataRow = Nothing
            r = GridViewTxnList.GetDataRow(hInfo.RowHandle)
            If Not r Is Nothing Then
                Me.Cursor = Cursors.WaitCursor
                Dim strOption As String = cmbSearchBy.EditValue.ToString()
                Select Case strOption

                    Case MsgReader.GetString("String_All_Pur_Ord")
                        GetTxnMasterRow(r, False)
                End Select
                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub
    ''' <summary>
    ''' Nothing changes when the shipping dataset has no table or no row, or when the box is in the
    ''' indeterminate state.
    ''' </summary>
    Private Sub ChkShipSameBill_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkShipSameBill.CheckStateChanged
        If ChkShipSameBill.CheckState = CheckState.Checked Then
            If Not m_dsShippingAddress Is Nothing AndAlso m_dsShippingAddress.Tables.Count > 0 AndAlso m_dsShippingAddress.Tables(0).Rows.Count > 0 Then
                ' Checking copies the one-line ship-to string into the address column and sets the
                ' flag.
                m_dsShippingAddress.Tables(0).Rows(0)(Comm.DBCol_Addr_AddressString_0) = m_strShipToAddressString
                m_dsShippingAddress.Tables(0).Rows(0)("bool_SameBillAddress") = True
            End If
        ElseIf ChkShipSameBill.CheckState = CheckState.Unchecked Then
            If Not m_dsShippingAddress Is Nothing AndAlso m_dsShippingAddress.Tables.Count > 0 AndAlso m_dsShippingAddress.Tables(0).Rows.Count > 0 Then
                If m_dsShippingAddress.Tables(0).Columns.Contains(Comm.DBCol_Addr_AddressString_0) Then
                    ' On uncheck, the address is blanked only if it still equals the copied
                    ' string, so an address the user has since edited is kept; the flag is cleared
                    ' either way.
                    If GetString(m_dsShippingAddress.Tables(0).Rows(0)(Comm.DBCol_Addr_AddressString_0)).Equals(m_strShipToAddressString) Then
                        m_dsShippingAddress.Tables(0).Rows(0)(Comm.DBCol_Addr_AddressString_0) = String.Empty
                    End If
                End If
                m_dsShippingAddress.Tables(0).Rows(0)("bool_SameBillAddress") = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' -1 is sent as the revision transaction number together with the typed revision text.
    ''' XtraFrmViewRevision.ViewRevision returns the revision to load, and GetRevision loads it.
    ''' </summary>
    Private Sub txtRevision_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtRevision.ButtonClick
        Dim r As New CheckRevisionInfo
        r.intCompanyID = IntCmpID
        r.intRevTxnNo = -1
        r.strTxnNo = m_strPoNo
        r.strRevisionNo = txtRevision.Text.Trim
        r.strType = Comm.Type_PurchaseOrder

        Dim rTemp As CheckRevisionInfo = Nothing

        ' Check and return the latest revision of current TxnNo 
        rTemp = XtraFrmViewRevision.ViewRevision(r)
        GetRevision(rTemp)
    End Sub
    ''' <summary>
    ''' Returns early when the requested revision number matches the loaded one after trimming and
    ''' upper-casing, so "a " and "A" count as equal. Also returns without loading anything when
    ''' SalesComm.IsValidRevision rejects the info.
    ''' </summary>
    Protected Sub GetRevision(ByVal _RevisionInfo As CheckRevisionInfo)
        If _RevisionInfo.strRevisionNo.ToUpper.Trim.Equals(m_strRevisionNo.ToUpper.Trim) Then
            Exit Sub
        End If

        Dim objComm As New SalesComm(myDBSetting)
        If objComm.IsValidRevision(_RevisionInfo) = False Then
            _RevisionInfo = Nothing
            objComm = Nothing
            Exit Sub
        End If

        Dim r As DataRow = m_dsSupplierList.Tables(0).NewRow
        r(Comm.DBCol_Common_TxnNo) = m_strPoNo
        r(Comm.DBCol_Common_RevisionNo) = _RevisionInfo.intRevTxnNo
        ' The master row is fetched by PO number and the revision transaction number held in the
        ' info.
        GetTxnMasterRow(r, False)

        r = Nothing

        ' Only the latest revision gets controls set from its own status; an older revision is
        ' given Sts_Void.
        If objComm.IsLatestRevision(_RevisionInfo) Then
            EnableControl(txtStatus.Text)
        Else
            EnableControl(Comm.Sts_Void)
        End If

        _RevisionInfo = Nothing
        objComm = Nothing
    End Sub

    Private Sub cmdConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConfirm.Click
        ConfirmTxn()
    End Sub
    ''' <summary>
    ''' StrPONO and FromTxnNo both take the trimmed PO number. ToType stays blank until a convert-to
    ''' menu item sets it.
    ''' </summary>
    Protected Sub PopulateConvertToInfo()
        m_infoConvertTo.StrPONO = txtPoNo.Text.Trim
        m_infoConvertTo.FromTxnNo = txtPoNo.Text.Trim
        m_infoConvertTo.FromRevNo = m_intRevisionNo
        m_infoConvertTo.FromType = "PO"
        m_infoConvertTo.ToType = ""
    End Sub
    ''' <summary>
    ''' Nothing happens unless a revision is loaded. The PO must still be open per
    ''' clsNewPurchaseOrder.IsPurchaseOrderStillOpen, or an info message is shown and confirmation
    ''' stops.
    ''' </summary>
    Protected Sub ConfirmTxn()
        If m_intRevisionNo <> -1 Then
            If Not clsNewPurchaseOrder.IsPurchaseOrderStillOpen(myDBSetting, m_intRevisionNo) Then
                XtraMessageBox.Show(LookAndFeel, MsgReader.GetString("I10000208"), My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim myConfirmInfo As New ConfirmInfo
            myConfirmInfo.strTxnNo = m_strPoNo
            myConfirmInfo.intRevTxnNo = m_intRevisionNo
            myConfirmInfo.strType = Comm.Type_PurchaseOrder

            ' True if confirm the txn successfully else False
            Dim objSOComm As New clsNewPurchaseOrder(myDBSetting)
            If objSOComm.ConfirmTxn(myConfirmInfo) Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_CONFIRM_OKAY, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' After a successful confirm, the status box, control states and list are
                ' refreshed first, and only then is the convert-to info filled. A failed confirm
                ' shows a message and leaves all of these unchanged.
                txtStatus.Text = Comm.Sts_Confirm
                EnableControl(txtStatus.Text)
                UpdateBackTOLHSList()
                objSOComm = Nothing ' Release
                PopulateConvertToInfo()
            Else
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_CONFIRM_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        End If
    End Sub

    ''' <summary>
    ''' A blank revision box is ignored. Otherwise the typed revision goes straight to GetRevision,
    ''' without the dialog used by the button.
    ''' </summary>
    Private Sub txtRevision_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRevision.Validated
        If txtRevision.Text.Trim <> String.Empty Then
            Dim r As New CheckRevisionInfo
            r.intCompanyID = IntCmpID
            r.intRevTxnNo = -1
            r.strTxnNo = m_strPoNo
            r.strRevisionNo = txtRevision.Text.Trim
            r.strType = Comm.Type_PurchaseOrder
            GetRevision(r)
        End If
    End Sub

    ''' <summary>
    ''' The dialog receives a copy of the attachment table, and its result replaces the form's table
    ''' only when it is not Nothing; otherwise the earlier table is kept.
    ''' </summary>
    Private Sub HyperLinkEditAttachment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HyperLinkEditAttachment.Click
        Dim info As New CheckAttachmentInfo
        info.intCompanyID = IntCmpID
        info.intRevTxnNo = m_intRevisionNo
        info.strRevisionNo = txtRevision.Text.Trim  'Just for Display
        info.strType = Comm.Type_PurchaseOrder
        info.strTxnNo = m_strPoNo
        info.TxnStatus = txtStatus.Text.Trim
        info.dtAttachment = m_dtPOAttachment.Copy
        info = XtraFrmAddAttachment.AddAttachment(info)
        If Not info.dtAttachment Is Nothing Then
            m_dtPOAttachment = info.dtAttachment.Copy
        End If
        DisplayAttachmentName(Me.HyperLinkEditAttachment, m_dtPOAttachment.Copy)
    End Sub

    ''' <summary>
    ''' The button hands itself to CreateContextMenuForConvertToButton.
    ''' </summary>
    Private Sub cmdConvertTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConvertTo.Click
        CreateContextMenuForConvertToButton(cmdConvertTo)
    End Sub

    ''' <summary>
    ''' The menu item's Tag names the target type. ToType and AlreadyConvert are set before any
    ''' check, so they are updated even when the conversion stops. Only Type_GoodsReceiving is
    ''' handled; other tags end with no action.
    ''' </summary>
    Private Sub ToolStripMenuItemConvertTo_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is ToolStripMenuItem Then
            ' TryCast cannot give Nothing here because the TypeOf test above has passed.
            m_infoConvertTo.ToType = TryCast(sender, ToolStripMenuItem).Tag.ToString
            m_infoConvertTo.AlreadyConvert = False
            Select Case TryCast(sender, ToolStripMenuItem).Tag.ToString
                Case Comm.Type_GoodsReceiving
                    If txtPoNo.Text.Trim <> String.Empty Then
                        Dim strResult As String = String.Empty
                        ' When the PO was converted to goods receiving before, strResult is built
                        ' into a warning and the conversion stops. This check is skipped if the PO
                        ' number box is blank.
                        If PurchaseComm.IsPurchaseOrderBeenConvertToBefore(myDBSetting, IntCmpID, Me.txtPoNo.Text, Comm.Type_GoodsReceiving, strResult) Then
                            XtraMessageBox.Show(LookAndFeel, String.Concat(MsgReader.GetString("S10000209"), txtPoNo.Text, MsgReader.GetString("S10000210"), strResult, MsgReader.GetString("S10000211")), My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                    End If
                    ' A PO with no remaining balance is refused. Otherwise the goods receiving tab
                    ' opens with m_infoConvertTo as filled by the last confirm and this menu
                    ' choice.
                    If PurchaseComm.IsNoBalanceToConvert(myDBSetting, txtPoNo.Text.Trim, IntCmpID) Then
                        XtraMessageBox.Show(LookAndFeel, MsgReader.GetString("Msg_NO_BALANCE_TO_CONVERT"), My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    Else
                        MtdPurchaseModulePanel.CallGoodsReceivingToTabPage(XtraFrmMain.PurchaseModule.ViewGoodsReceiving, MtdPurchaseModulePanel.CtrlFrmGoodsReceiving, MtdPurchaseModulePanel.TpGoodsReceiving, m_infoConvertTo, "")
                    End If
            End Select
        End If
    End Sub

End Class

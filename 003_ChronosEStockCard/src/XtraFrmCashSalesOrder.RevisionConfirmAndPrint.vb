' Checks stock, loads revisions, confirms and prints a cash sales order on this form, and keeps
' the bill-to/ship-to fields and prices in step with user edits. Both confirm buttons end in
' ConfirmTxn, which checks on-hand quantities, confirms the order in the database, adds customer
' statement entries, sets the status to confirmed and refreshes the controls and the list. A
' revision picked in the dialog or typed into the box goes through GetRevision, which reloads the
' master row for that revision and enables controls by whether it is the latest. NewTxnNo of -1
' marks an unsaved order, for which confirm and print do nothing. Changing the currency converts
' the price of every grid row.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraPrinting


Partial Public Class XtraFrmCashSalesOrder
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Function/Sub"
    ''' <summary>
    ''' Check is there enough stock to retrieve stock.
    ''' </summary>
    ''' <returns>Boolean</returns>
    ''' <remarks>This function checks every on-hand row for enough quantity to confirm</remarks>
    Protected Function CheckIsEnoughStockToRetrieve() As Boolean
        ' The result defaults to True, so an empty grid, or one with no on-hand rows, passes. Only
        ' rows whose Status equals KEY_ON_HAND are checked.
        CheckIsEnoughStockToRetrieve = True
        Dim objClsCashSalesOrder As New clsNewCashSalesOrder

        ' Rows are visited by handle from 0 to RowCount - 1. The loop stops at the first
        ' shortfall, so only one row is ever flagged per check.
        For lnCurrentRow As Integer = 0 To gv.RowCount - 1
            If Common.GetString(gv.GetRowCellValue(lnCurrentRow, _
                ColName.Status)) <> KEY_ON_HAND Then Continue For

            ' Each on-hand row sends its item code, business location, the HQ business unit and
            ' its quantity (read through Common.GetDouble) to IsQtyEnoughToConfirm.
            If Not objClsCashSalesOrder.IsQtyEnoughToConfirm(DBSetting, _
               Common.GetString(gv.GetRowCellValue(lnCurrentRow, _
               ColName.ItemCode)), _
               Common.GetString(gv.GetRowCellValue(lnCurrentRow, _
               ColName.BizLoc)), _
               HQBizUnitID, Common.GetDouble(gv.GetRowCellValue(lnCurrentRow, _
               ColName.Qty))) Then

                ' Focuses and selects the failing row and puts a critical error on the Qty column
                ' so the user lands on it. Returning False makes ConfirmTxn stop before any
                ' database work.
                gv.FocusedRowHandle = lnCurrentRow
                gv.SelectRow(lnCurrentRow)
                gv.SetColumnError(gv.Columns(ColName.Qty), "Qty is not enough to confirm", _
                                  DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                gv.Focus()
                objClsCashSalesOrder = Nothing
                Return False

            End If

        Next
        objClsCashSalesOrder = Nothing
    End Function
    Private Sub GridControlTxnList_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gcTxnList.MouseDown
        ' Hit info finds the row under the cursor. Negative handles, such as group rows or clicks
        ' outside data rows, are ignored.
        Dim hi As GridHitInfo = GridViewTxnList.CalcHitInfo(e.X, e.Y)
        If hi.RowHandle >= 0 Then
            Dim drv As DataRow = Nothing
            drv = GridViewTxnList.GetDataRow(hi.RowHandle)
            If drv IsNot Nothing Then
                Dim searchBy As String = cmbSearchBy.EditValue.ToString
                ' Only the transaction-number search mode loads the clicked row into the form.
                ' Other search modes do nothing on click.
                Select Case searchBy
                    Case KEY_TXN_NO
                        Call GetTxnMasterRow(drv, False)
                End Select
            End If
        End If
    End Sub
    ''' <summary>
    ''' Keeps ShipTo and IsShipSameBill in the first row of m_ds in step with the checkbox, and only
    ''' when that row exists. Checking it copies the bill-to memo text into ShipTo. The
    ''' indeterminate state changes nothing.
    ''' </summary>
    Private Sub ShipSameBill_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkShipSameBill.CheckStateChanged
        If ChkShipSameBill.CheckState = CheckState.Checked Then
            If m_ds IsNot Nothing AndAlso m_ds.Tables.Count > 0 AndAlso m_ds.Tables(0).Rows.Count > 0 Then
                m_ds.Tables(0).Rows(0)(ColName.ShipTo) = MemoBilLTo.Text
                m_ds.Tables(0).Rows(0)(ColName.IsShipSameBill) = True
            End If
        ElseIf ChkShipSameBill.CheckState = CheckState.Unchecked Then
            If m_ds IsNot Nothing AndAlso m_ds.Tables.Count > 0 AndAlso m_ds.Tables(0).Rows.Count > 0 Then
                ' Unchecking clears ShipTo only when the stored BillToString matches the memo
                ' text. For example, with BillToString "A" and memo "A", ShipTo becomes empty;
                ' with BillToString "B", ShipTo keeps its value. The flag becomes False in both
                ' cases.
                If m_ds.Tables(0).Columns.Contains(ColName.BillToString) _
                AndAlso Common.GetString(m_ds.Tables(0).Rows(0)(ColName.BillToString)).Equals(MemoBilLTo.Text) Then
                    m_ds.Tables(0).Rows(0)(ColName.ShipTo) = String.Empty
                End If
                m_ds.Tables(0).Rows(0)(ColName.IsShipSameBill) = False
            End If
        End If
    End Sub
    Private Sub txtRevision_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtRevision.ButtonClick
        ' The request carries RevTxnNo -1 and the typed revision. The dialog returns a revision
        ' info object, which is passed straight on to GetRevision.
        Dim objRevisionInfo As New CheckRevisionInfo

        objRevisionInfo.intCompanyID = HQBizUnitID
        objRevisionInfo.intRevTxnNo = -1
        objRevisionInfo.strTxnNo = strTxnNo
        objRevisionInfo.strRevisionNo = txtRevision.Text.Trim
        objRevisionInfo.strType = KEY_SO
        objRevisionInfo = XtraFrmViewRevision.ViewRevision(objRevisionInfo)

        Call GetRevision(objRevisionInfo)
    End Sub
    ''' <summary>
    ''' Gets the specified revision.
    ''' </summary>
    ''' <param name="_RevisionInfo">The revision info.</param>
    Protected Sub GetRevision(ByVal _RevisionInfo As CheckRevisionInfo)

        ' If the requested revision matches the one already loaded (compared trimmed and
        ' case-insensitively), the form is left untouched and nothing is reloaded.
        If _RevisionInfo.strRevisionNo.ToUpper.Trim.Equals(m_strRevisionNo.ToUpper.Trim) Then
            Return
        End If

        Dim SalesComm As New SalesComm(DBSetting) : Dim dr As DataRow
        ' An invalid revision leaves the form showing what it had.
        If Not SalesComm.IsValidRevision(_RevisionInfo) Then
            _RevisionInfo = Nothing
            SalesComm = Nothing
            Return
        End If

        ' The new row only borrows the schema of the dtSource table and is never added to it. It
        ' carries the TxnNo and RevTxnNo that GetTxnMasterRow uses to load that revision.
        dr = dtSource.Tables(0).NewRow
        dr(ColName.TxnNo) = strTxnNo
        dr(ColName.RevTxnNo) = _RevisionInfo.intRevTxnNo
        Call GetTxnMasterRow(dr, False)
        dr = Nothing

        ' The latest revision gets controls for the current status. Any older revision is shown
        ' with the hold-status control set.
        If SalesComm.IsLatestRevision(_RevisionInfo) Then
            Call EnableControl(txtStatus.Text)
        Else
            Call EnableControl(TXN_STS_HOLD)
        End If

        _RevisionInfo = Nothing
        SalesComm = Nothing

    End Sub
    Private Sub cmdConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConfirm.Click
        Call Me.ConfirmTxn()
    End Sub
    ''' <summary>
    ''' Populate the convert to info.
    ''' </summary>
    Protected Sub PopulateConvertToInfo()
        ' Fills objRPTConvertTo from the saved order: the text box number goes into both SONO and
        ' FromTxnNo, the revision key into FromRevNo, with type KEY_CA_SO and an empty ToType. It
        ' runs only after a successful confirm.
        objRPTConvertTo.StrSONO = txtTxnNo.Text.Trim
        objRPTConvertTo.FromTxnNo = txtTxnNo.Text.Trim
        objRPTConvertTo.FromRevNo = NewTxnNo
        objRPTConvertTo.FromType = KEY_CA_SO
        objRPTConvertTo.ToType = ""
    End Sub
    ''' <summary>
    ''' Run the txn process in confirm stage.
    ''' </summary>
    Protected Sub ConfirmTxn()
        ' The stock check runs first, even for an unsaved order. With NewTxnNo at -1 the method
        ' then ends without any message.
        If Not CheckIsEnoughStockToRetrieve() Then Exit Sub
        If NewTxnNo = -1 Then
            'Not SAVED YET
        Else
            ' Re-reads the order's open state from the database, so an order changed elsewhere
            ' since loading is not confirmed.
            If Not clsNewCashSalesOrder.IsCashSalesStillOpen(DBSetting, NewTxnNo) Then
                XtraMessageBox.Show(LookAndFeel, "Transaction has been changed by another user. Please double check.", _
                                     My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim objConfirmInfo As New ConfirmInfo
            objConfirmInfo.strTxnNo = strTxnNo
            objConfirmInfo.intCompanyID = HQBizUnitID
            objConfirmInfo.intRevTxnNo = NewTxnNo
            objConfirmInfo.strType = KEY_CA_SO
            objConfirmInfo.strOperationTask = TASK_CONFIRM

            ' The ConfirmInfo above names the transaction, company, revision key, KEY_CA_SO type
            ' and TASK_CONFIRM operation.
            Dim clsSO As New clsNewCashSalesOrder(DBSetting)


            If clsSO.ConfirmTxn(objConfirmInfo) Then
                ' On success, two statement entries are written for the net amount. KEY_CA_SO gets
                ' it as the first amount and KEY_CA_SALES as the second. For example, a net amount
                ' of 100 gives (100, 0, 0) and then (0, 100, 0).
                SalesComm.AddCustomerStatement(DBSetting.DBConnection, Common.GetString(glkCustomer.EditValue), Common.GetDouble(txtNetAmount.EditValue), 0, 0, txtTxnNo.Text, KEY_CA_SO, True, False)
                SalesComm.AddCustomerStatement(DBSetting.DBConnection, Common.GetString(glkCustomer.EditValue), 0, Common.GetDouble(txtNetAmount.EditValue), 0, txtTxnNo.Text, KEY_CA_SALES, True, False)
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_CONFIRM_OKAY, _
                                    My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The status is set before EnableControl so the controls reflect the confirmed
                ' state. The list on the left and the convert-to info are then refreshed.
                txtStatus.Text = TXN_STS_CONFIRMED

                Call EnableControl(txtStatus.Text)
                UpdateBackTOLHSList()
                clsSO = Nothing
                PopulateConvertToInfo()
            Else
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_CONFIRM_FAILED, _
                                    My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub
    Private Sub txtRevision_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRevision.Validated
        ' A blank revision is ignored. No dialog is shown here, and GetRevision returns early if
        ' the typed revision is the one already loaded.
        If txtRevision.Text.Trim <> String.Empty Then
            Dim objRevisionInfo As New CheckRevisionInfo
            objRevisionInfo.intCompanyID = HQBizUnitID
            objRevisionInfo.intRevTxnNo = -1
            objRevisionInfo.strTxnNo = strTxnNo
            objRevisionInfo.strRevisionNo = txtRevision.Text.Trim
            objRevisionInfo.strType = KEY_SO
            Call Me.GetRevision(objRevisionInfo)
        End If
    End Sub
    Private Sub cmdViewAttachment_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HyperLinkEditAttachment.Click
        Dim objCheckAttachmentInfo As New CheckAttachmentInfo

        objCheckAttachmentInfo.intCompanyID = HQBizUnitID
        objCheckAttachmentInfo.intRevTxnNo = NewTxnNo
        objCheckAttachmentInfo.strRevisionNo = txtRevision.Text.Trim
        objCheckAttachmentInfo.strType = KEY_CA_SO
        objCheckAttachmentInfo.strTxnNo = strTxnNo
        objCheckAttachmentInfo.TxnStatus = txtStatus.Text.Trim
        ' The dialog gets a copy, so the form's table changes only when the dialog returns a
        ' non-Nothing table. The link is refreshed in either case.
        objCheckAttachmentInfo.dtAttachment = dtAttachment.Copy

        objCheckAttachmentInfo = XtraFrmAddAttachment.AddAttachment(objCheckAttachmentInfo)

        If objCheckAttachmentInfo.dtAttachment IsNot Nothing Then
            dtAttachment = objCheckAttachmentInfo.dtAttachment.Copy
        End If
        ShowLink(HyperLinkEditAttachment, dtAttachment.Copy)
    End Sub
    Private Sub txtDeliveryCharges_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeliveryCharges.TextChanged
        ' Every keystroke in delivery charges or deposit recalculates the net amount.
        Call CalculateNetAmount()
    End Sub
    Private Sub txtLessDeposit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLessDeposit.TextChanged

        Call CalculateNetAmount()
    End Sub
    Private Sub cmbSearchBy_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSearchBy.EditValueChanged
        ' Null or blank search modes are skipped, so the status list is filled only for a real
        ' choice.
        If cmbSearchBy.EditValue Is Nothing Then Exit Sub
        If cmbSearchBy.EditValue.ToString.Trim = String.Empty Then Exit Sub
        Call Me.FillStatusAccordingToSearch(cmbSearchBy.EditValue.ToString)
    End Sub
    Private Sub cmdASearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdASearch.Click
        Call ShowAdvancedSearch(sender)
    End Sub
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' Printing needs a saved order. The report is keyed by NewTxnNo as text, and a False
        ' result means no print setting exists for cash sales.
        If NewTxnNo = -1 Then
            Exit Sub
        End If
        Dim clsPreviewSetting As New clsPreviewSetting
        If Not clsPreviewSetting.PrintPrevieweStockCardReport(clsPreviewSetting.ReportTypeEnum.CashSales, NewTxnNo.ToString, LookAndFeel) Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_NO_PRINT_SETTING, _
                                My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
    Private Function CreateDataSetInfo() As DataSet
        ' Builds a single table named ColName.CUSTOMER_DEFINED. Columns added by name default to
        ' String, so every value is stored as text.
        Dim ds As New DataSet
        ds.Tables.Add(ColName.CUSTOMER_DEFINED)
        ds.Tables(0).Columns.Add(ColName.SalesPerson)
        ds.Tables(0).Columns.Add(ColName.PayTerm)
        ds.Tables(0).Columns.Add(ColName.Currency)
        ds.Tables(0).Columns.Add(ColName.DeliveryDate)
        ds.Tables(0).Columns.Add(ColName.TxnNo)
        ds.Tables(0).Columns.Add(ColName.CustCode)
        ds.Tables(0).Columns.Add(ColName.AddrTo)
        ds.Tables(0).Columns.Add(ColName.Phone)
        ds.Tables(0).Columns.Add(ColName.Fax)
        ds.Tables(0).Columns.Add(ColName.AttentionTo)
        ds.Tables(0).Columns.Add(ColName.Remark)
        ds.Tables(0).Columns.Add(ColName.NetAmount)
        ds.Tables(0).Columns.Add(ColName.CustPO)
        ds.Tables(0).Columns.Add(ColName.TxnTaxAmount)
        ds.Tables(0).Columns.Add(ColName.ShipCustCode)
        ds.Tables(0).Columns.Add(ColName.ShipAddrTo)
        ds.Tables(0).Columns.Add(ColName.ShipPhone)
        ds.Tables(0).Columns.Add(ColName.ShipFax)
        Return ds
    End Function
    Private Function SetDataSetInfo(ByRef ds As DataSet) As DataSet
        ' Clears the table and adds exactly one row from the current controls. EditValue values
        ' are stored through ToString, so the delivery date is kept as text. The same DataSet
        ' passed in is returned.
        ds.Tables(0).Rows.Clear()
        Dim dr As DataRow
        With ds.Tables(0)
            dr = .NewRow
            dr(ColName.SalesPerson) = glkSalesInCharge.EditValue.ToString
            dr(ColName.PayTerm) = glkPaymentTerm.EditValue.ToString
            dr(ColName.Currency) = glkCurrency.EditValue.ToString
            dr(ColName.DeliveryDate) = dtpReqDelivery.EditValue.ToString
            dr(ColName.TxnNo) = txtTxnNo.Text.Trim
            dr(ColName.CustCode) = glkCustomer.EditValue.ToString
            dr(ColName.AddrTo) = MemoBilLTo.Text.Trim
            dr(ColName.Phone) = txtCustTelNo.Text.Trim
            dr(ColName.Fax) = txtFaxNo.Text.Trim
            dr(ColName.AttentionTo) = cboAttentionTo.Text.Trim
            dr(ColName.Remark) = MemoRemark.Text.Trim
            dr(ColName.NetAmount) = txtNetAmount.Text.Trim
            dr(ColName.CustPO) = txtCustPo.Text.Trim
            dr(ColName.TxnTaxAmount) = txtTxnTaxAmount.Text.Trim
            ' The four ship columns are filled from the bill-to customer, address, phone and fax
            ' only when ship-same-bill is checked. Otherwise they stay DBNull.
            If ChkShipSameBill.Checked Then
                dr(ColName.ShipCustCode) = glkCustomer.EditValue.ToString
                dr(ColName.ShipAddrTo) = MemoBilLTo.Text.Trim
                dr(ColName.ShipPhone) = txtCustTelNo.Text.Trim
                dr(ColName.ShipFax) = txtFaxNo.Text.Trim
            End If
            .Rows.Add(dr)
        End With
        Return ds
    End Function
    Private Sub cmdShowCustForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowCustForm.Click
        lycMain.ShowCustomizationForm()
    End Sub
    Private Sub cmdSaveConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveConfirm.Click
        ' A failed save stops the whole save-and-confirm sequence.
        If Not IsSavedCashSalesOrder(True) Then Exit Sub
        If txtStatus.Text = TXN_STS_OPEN Then
            ' Runs only while the status is open, after a successful save and before the confirm below.
            SalesComm.AddCustomerStatement(DBSetting.DBConnection, Common.GetString(glkCustomer.EditValue), Common.GetDouble(txtNetAmount.EditValue), 0, 0, txtTxnNo.Text, KEY_CA_SO, True, False)
            SalesComm.AddCustomerStatement(DBSetting.DBConnection, Common.GetString(glkCustomer.EditValue), 0, Common.GetDouble(txtNetAmount.EditValue), 0, txtTxnNo.Text, KEY_CA_SALES, True, False)
        End If
        Call ConfirmTxn()
    End Sub

    Private Sub RefocusCustomer(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Focus passes through the price scheme editor and back, so the customer editor leaves and
        ' re-enters focus.
        glkPriceScheme.Focus()
        glkCustomer.Focus()
    End Sub

    Private Sub glkCurrency_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles glkCurrency.EditValueChanged

        'Validate whether the currency has been defined, then convert the prices.
        If glkCurrency.EditValue Is Nothing Then Exit Sub

        ' An empty currency or the home currency skips the rate check. Any other currency needs an
        ' exchange rate to the home currency, defined for the HQ unit on today's date. Without
        ' one, a warning appears and no prices are converted.
        If Common.GetString(glkCurrency.EditValue).Trim <> String.Empty _
        AndAlso Not Common.GetString(glkCurrency.EditValue).Trim.Equals(HomeCurrency) Then
            'Check currency is setup the ExchangeRate table
            Dim objClsCurrency As New clsCurrency(DBSetting)
            If Not objClsCurrency.IsCurrencyDefined(glkCurrency.EditValue.ToString, HomeCurrency, HQBizUnitID, Today, Today) Then
                XtraMessageBox.Show(LookAndFeel, String.Concat("This segregated Biz Unit is ", Common.GetString(glkCurrency.EditValue), _
                                                             " based. Please define the rate you are selling at in ExchangeRate form. Unable to change Currency to ", HomeCurrency, "."), _
                                    My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        ' Every grid row is converted in turn by its handle, using the currency now selected.
        For lnRow As Integer = 0 To gv.RowCount - 1

            ConvertPrice(lnRow)

        Next
    End Sub
    Private Sub ConvertPrice(ByVal lnRow As Integer)
        ' Invalid handles are skipped. The conversion receives the DataRow behind the handle
        ' together with the selected currency, the home currency and the HQ unit.
        If gv.IsValidRowHandle(lnRow) = False Then Return
        SalesComm.ConvertPriceToSellingCurrency(DBSetting, glkCurrency.EditValue.ToString, gv.GetDataRow(lnRow), HomeCurrency, HQBizUnitID)
    End Sub
#End Region

End Class

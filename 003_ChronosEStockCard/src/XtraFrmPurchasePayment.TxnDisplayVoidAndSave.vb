' Loads a stored purchase payment into the form, searches the payment list, and handles the void
' and save buttons. GetTxnMasterRow is the entry point for showing a transaction: it fetches
' master, detail and attachment data through clsNewPurchasePayment and passes each to the matching
' Populate routine, which fills the editors and the detail grid. It also records the payment
' number and revision in form fields, and VoidTxn later reads them to void that same transaction.
' GetPurchasePaymentDetail fills the list grid from the search controls plus any extra criteria in
' m_objCriteria, and FillStatusAccordingToSearch resets the status filter before running that
' search through the combo's handler.
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class XtraFrmPurchasePayment
    Inherits XtraForm

#Region "   Declaration "


#End Region


#Region "   Form Behaviour  "

    ''' <summary>
    ''' Key values come straight from the selected list row, so CInt throws if REVISION_NO holds
    ''' DBNull. The same criteria object is reused for the master, detail and attachment queries, so
    ''' all three read the same payment number, revision and PO number.
    ''' </summary>
    Protected Sub GetTxnMasterRow(ByVal SelectedRow As System.Data.DataRow)
        Dim strTxnNo As String = SelectedRow(TB_PURCHASE_PAYMENT_MASTER.PURCHASE_PAY_NO).ToString
        Dim intRevTxnNo As Integer = CInt(SelectedRow(TB_PURCHASE_PAYMENT_MASTER.REVISION_NO))
        Dim strPONo As String = SelectedRow(TB_PURCHASE_PAYMENT_MASTER.PONO).ToString

        Dim objCriteria As New clsNewPurchasePayment.GetTxnCriteria
        objCriteria.intRevTxnNo = intRevTxnNo
        objCriteria.strPurchasePayNo = strTxnNo
        objCriteria.strPoNo = strPONo
        objCriteria.strType = TxnType.PURCHASE_PAYMENT

        With New clsNewPurchasePayment(oDBEngine)

            Dim dsMaster As DataSet = .GetTransactionMaster(objCriteria)
            ' The payment number and revision fields are set only when a master row is found. If
            ' the lookup comes back empty, VoidTxn still targets the previously loaded
            ' transaction.
            If Not dsMaster Is Nothing AndAlso dsMaster.Tables.Count > 0 AndAlso dsMaster.Tables(0).Rows.Count > 0 Then
                Call PopulateTxnMasterData(dsMaster)
                m_strPurchasePaymentNo = strTxnNo
                m_intPurchasePaymentRevision = intRevTxnNo
                ' Read after PopulateTxnMasterData because that call is what fills txtRevision; if
                ' this line moved earlier, the previous transaction's revision would be kept.
                m_strLastRevision = txtRevision.Text.Trim
            End If

            Dim dsDetail As DataSet = .GetTransactionDetail(objCriteria)
            ' An empty detail result skips PopulateTxnDetailData, so the grid keeps whatever rows
            ' it showed before.
            If Not dsDetail Is Nothing AndAlso dsDetail.Tables.Count > 0 AndAlso dsDetail.Tables(0).Rows.Count > 0 Then
                Call PopulateTxnDetailData(dsDetail)
            End If

            Dim dsAttachment As DataSet = .GetTransactionAttachment(objCriteria)
            If Not dsAttachment Is Nothing AndAlso dsAttachment.Tables.Count > 0 AndAlso dsAttachment.Tables(0).Rows.Count > 0 Then
                ' A copy is stored so later changes to the form's attachment list do not touch the
                ' fetched DataSet. With no attachments, the existing table is cleared rather than
                ' replaced, which keeps its columns.
                m_dsAttachmentList = dsAttachment.Tables(0).Copy
            Else
                m_dsAttachmentList.Rows.Clear()
            End If
            ' A further copy is handed to the display routine, so the link editor never shares
            ' rows with m_dsAttachmentList.
            ShowAttachmentList(HyperLinkEditAttachment, m_dsAttachmentList.Copy)  'Display Attachment List
        End With

    End Sub

    ''' <summary>
    ''' Replaces the form's detail DataSet with a copy of the first returned table, binds the grid
    ''' to a view of it, and then reapplies column formatting and the net total.
    ''' </summary>
    Protected Sub PopulateTxnDetailData(ByVal dsDetail As System.Data.DataSet)

        m_dsPurchasePaymentDetail.Tables.Clear()
        m_dsPurchasePaymentDetail.Tables.Add(dsDetail.Tables(0).Copy)
        m_dsPurchasePaymentDetail.Tables(0).TableName = TB_PURCHASE_PAYMENT_DETAIL.TABLE_NAME
        ' AcceptChanges marks every loaded row as Unchanged, so later change tracking reports only
        ' edits made after loading.
        m_dsPurchasePaymentDetail.AcceptChanges()

        Dim objDVM As DataViewManager = New DataViewManager(m_dsPurchasePaymentDetail)
        Dim dv As DataView = objDVM.CreateDataView(m_dsPurchasePaymentDetail.Tables(VIEW_PURCHASE_PAYMENT_DETAIL))

        ' Clearing the source first makes the grid drop its old binding before the new view is
        ' attached.
        gc.DataSource = Nothing
        gc.DataSource = dv
        ' ForceInitialize builds the grid columns now, so AddFormatToGridColumn has columns to
        ' format and CalculateNetAmount sees the bound rows.
        gc.ForceInitialize()

        Call AddFormatToGridColumn()
        Call CalculateNetAmount()


    End Sub

    ''' <summary>
    ''' Copies the first master table and maps the fields of its first row onto the editors, using
    ''' an empty value when a field is blank. Only PURCHASE_PAY_NO is checked for existence. Every
    ''' other column is read by name, so a result missing one of them makes the DataRow indexer
    ''' throw.
    ''' </summary>
    Protected Sub PopulateTxnMasterData(ByVal dsMaster As System.Data.DataSet)

        Dim drMasterTxn As DataRow

        m_dsMasterSource.Tables.Clear()
        m_dsMasterSource.Tables.Add(dsMaster.Tables(0).Copy)
        If m_dsMasterSource.Tables.Count > 0 AndAlso m_dsMasterSource.Tables(0).Rows.Count > 0 Then
            drMasterTxn = m_dsMasterSource.Tables(0).Rows(0)

            If m_dsMasterSource.Tables(0).Columns.Contains(TB_PURCHASE_PAYMENT_MASTER.PURCHASE_PAY_NO) Then
                If drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.PURCHASE_PAY_NO).ToString <> String.Empty Then
                    txtTxnNo.Text = drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.PURCHASE_PAY_NO).ToString
                Else
                    txtTxnNo.Text = String.Empty
                End If
            End If

            If drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.SUPP_CODE).ToString <> String.Empty Then
                glkSupplier.EditValue = drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.SUPP_CODE).ToString.Trim
            Else
                ' The editor is first cleared to Nothing and then set to an empty string, so it
                ' ends up holding String.Empty.
                glkSupplier.EditValue = Nothing
                glkSupplier.EditValue = String.Empty
            End If

            If drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.SUPP_ATTENTION_TO).ToString.Trim <> String.Empty Then
                cboAttentionTo.EditValue = drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.SUPP_ATTENTION_TO).ToString.Trim
            Else
                cboAttentionTo.EditValue = String.Empty
            End If

            If drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.SUPP_FAX_NO).ToString.Trim <> String.Empty Then
                txtFaxNo.Text = drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.SUPP_FAX_NO).ToString.Trim
            Else
                txtFaxNo.Text = String.Empty
            End If

            If drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.SUPP_TEL_NO).ToString.Trim <> String.Empty Then
                txtSuppTelNo.Text = drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.SUPP_TEL_NO).ToString.Trim
            Else
                txtSuppTelNo.Text = String.Empty
            End If


            If drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.SUPP_ADDRESS).ToString.Trim <> String.Empty Then
                MemoAddress.Text = drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.SUPP_ADDRESS).ToString.Trim
            Else
                MemoAddress.Text = String.Empty
            End If

            If drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.TXN_DATE).ToString.Trim <> String.Empty Then
                ' A date is assigned only when IsDate accepts it. A blank or unparseable value
                ' leaves the editor showing the previous transaction's date instead of clearing
                ' it. Date.Parse uses the current culture.
                If IsDate(drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.TXN_DATE)) = True Then
                    dtTxnDate.EditValue = Date.Parse(drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.TXN_DATE).ToString)
                End If
            End If

            If drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.STATUS).ToString.Trim <> String.Empty Then
                txtStatus.Text = drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.STATUS).ToString.Trim
            Else
                txtStatus.Text = String.Empty
            End If

            ' GetString converts the field, so a DBNull currency yields a string value rather than
            ' an exception.
            glkCurrency.EditValue = GetString(drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.CURRENCY))

            If drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.REVISION_NO).ToString.Trim <> String.Empty Then
                txtRevision.Text = drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.REVISION_NO).ToString.Trim
            Else
                txtRevision.Text = String.Empty
            End If

            If drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.BANK_NAME).ToString.Trim <> String.Empty Then
                glkBankName.EditValue = drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.BANK_NAME).ToString.Trim
            Else
                glkBankName.EditValue = String.Empty
            End If

            If drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.CHEQUE_DD_NO).ToString.Trim <> String.Empty Then
                txtChequeRefNo.Text = drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.CHEQUE_DD_NO).ToString.Trim
            Else
                txtChequeRefNo.Text = String.Empty
            End If

            glkCurrency.EditValue = GetString(drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.CURRENCY))

            If drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.VOUCHER_NO).ToString.Trim <> String.Empty Then
                txtVoucherNo.Text = drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.VOUCHER_NO).ToString.Trim
            Else
                txtVoucherNo.Text = String.Empty
            End If

            If drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.PAYMENT_TYPE).ToString.Trim <> String.Empty Then
                glkPaymentType.EditValue = drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.PAYMENT_TYPE).ToString.Trim
            Else
                glkPaymentType.EditValue = String.Empty
            End If

            ' txtPayAmount receives PREV_PAY_AMOUNT and txtPayAmt receives PAY_AMOUNT.
            ' cmdSave_Click later reads txtPayAmount when it posts the supplier statement.
            txtPayAmount.Text = GetString(drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.PREV_PAY_AMOUNT))
            txtPayAmt.Text = GetString(drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.PAY_AMOUNT))
            txtBalance.Text = GetString(drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.BALANCE))
            txtTotalBillAmount.Text = GetString(drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.TOTAL_BILLAMOUNT))

            ' Reserve columns 1 to 8 are copied as raw strings without trimming, and DBNull
            ' becomes an empty string through ToString.
            txtReserveCol1.Text = drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.RESERVE_COL1).ToString
            txtReserveCol2.Text = drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.RESERVE_COL2).ToString
            txtReserveCol3.Text = drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.RESERVE_COL3).ToString
            txtReserveCol4.Text = drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.RESERVE_COL4).ToString
            txtReserveCol5.Text = drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.RESERVE_COL5).ToString
            txtReserveCol6.Text = drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.RESERVE_COL6).ToString
            txtReserveCol7.Text = drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.RESERVE_COL7).ToString
            txtReserveCol8.Text = drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.RESERVE_COL8).ToString

            If drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.RESERVE_COL9).ToString.Trim <> String.Empty Then
                If IsDate(drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.RESERVE_COL9)) = True Then
                    dtpReserveCol9.EditValue = Date.Parse(drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.RESERVE_COL9).ToString)
                End If
            End If

            If drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.RESERVE_COL10).ToString.Trim <> String.Empty Then
                If IsDate(drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.RESERVE_COL10)) = True Then
                    dtpReserveCol10.EditValue = Date.Parse(drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.RESERVE_COL10).ToString)
                End If
            End If

            ' The value is assigned only when IsNumeric accepts the text; otherwise the spin
            ' editor keeps its current value.
            If drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.RESERVE_COL11).ToString.Trim <> String.Empty Then
                If IsNumeric(drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.RESERVE_COL11).ToString) = True Then
                    spnReserveCol11.EditValue = GetDouble(drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.RESERVE_COL11).ToString)
                End If
            End If

            If drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.RESERVE_COL11).ToString.Trim <> String.Empty Then
                If IsNumeric(drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.RESERVE_COL11).ToString) = True Then
                    spnReserveCol11.EditValue = GetDouble(drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.RESERVE_COL11).ToString)
                End If
            End If

            If drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.RESERVE_COL11).ToString.Trim <> String.Empty Then
                If IsNumeric(drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.RESERVE_COL11).ToString) = True Then
                    spnReserveCol11.EditValue = GetDouble(drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.RESERVE_COL11).ToString)
                End If
            End If

            If drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.RESERVE_COL11).ToString.Trim <> String.Empty Then
                If IsNumeric(drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.RESERVE_COL11).ToString) = True Then
                    spnReserveCol11.EditValue = GetDouble(drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.RESERVE_COL11).ToString)
                End If
            End If

            ' Unlike the date and numeric reserve fields, a blank value here clears the memo.
            If drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.RESERVE_COL15).ToString.Trim <> String.Empty Then
                MemoReserveCol15.EditValue = drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.RESERVE_COL15).ToString.Trim
            Else
                MemoReserveCol15.EditValue = String.Empty
            End If

            If drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.REMARK).ToString.Trim <> String.Empty Then
                MemoRemark.Text = drMasterTxn(TB_PURCHASE_PAYMENT_MASTER.REMARK).ToString.Trim
            Else
                MemoRemark.Text = String.Empty
            End If

            drMasterTxn = Nothing

            ' Runs last, once txtStatus holds the loaded status, so the enabled state of the
            ' controls follows the transaction's status.
            Call EnableControl(txtStatus.Text)

        End If
    End Sub

    ''' <summary>
    ''' Only the payment-list search type rebuilds the status choices: a blank entry, then VOID,
    ''' COMPLETE and PARTIAL, with the blank entry selected. Any other search type leaves the items
    ''' unchanged. In every case the combo's change handler is then called directly, with Nothing as
    ''' its event arguments.
    ''' </summary>
    Protected Sub FillStatusAccordingToSearch(ByVal SearchType As String)
        Select Case SearchType
            Case VIEW_PURCHASE_PAYMENT_LIST
                cboStatus.Properties.Items.Clear()
                cboStatus.Properties.Items.Add(String.Empty)
                cboStatus.Properties.Items.Add(TxnStatus.VOID)
                cboStatus.Properties.Items.Add(TxnStatus.COMPLETE)
                cboStatus.Properties.Items.Add(TxnStatus.PARTIAL)
                cboStatus.SelectedIndex = 0
        End Select

        Call cboStatus_SelectedIndexChanged(Me, Nothing)

    End Sub

    ''' <summary>
    ''' Runs the list search and rebinds the list grid. Sender is used only to decide whether an
    ''' empty result triggers a message.
    ''' </summary>
    Protected Sub GetPurchasePaymentDetail(ByVal Sender As Object)
        Dim objCriteria As clsNewPurchasePayment.SearchPurchasePaymentCriteria = New clsNewPurchasePayment.SearchPurchasePaymentCriteria

        ' A filter control that is Nothing or only whitespace becomes an empty string in the
        ' criteria.
        If Not glkPaymentNo.EditValue Is Nothing AndAlso glkPaymentNo.EditValue.ToString.Trim <> String.Empty Then
            objCriteria.strPurchasePayNo = glkPaymentNo.EditValue.ToString
        Else
            objCriteria.strPurchasePayNo = String.Empty
        End If

        If Not glkSearchSupplier.EditValue Is Nothing AndAlso glkSearchSupplier.EditValue.ToString.Trim <> String.Empty Then
            objCriteria.strSupplier = Me.glkSearchSupplier.EditValue.ToString
        Else
            objCriteria.strSupplier = String.Empty
        End If

        If Not cboStatus.EditValue Is Nothing AndAlso cboStatus.EditValue.ToString.Trim <> String.Empty Then
            objCriteria.strStatus = cboStatus.EditValue.ToString
        Else
            objCriteria.strStatus = String.Empty
        End If

        ' The extra criteria are optional. When m_objCriteria is Nothing, supplier name, users and
        ' the date range are left at the new criteria object's defaults.
        If Not m_objCriteria Is Nothing Then
            objCriteria.SupplierName = GetString(m_objCriteria.SupplierName)
            objCriteria.CreatorUser = GetString(m_objCriteria.CreatorUser)
            objCriteria.ModUser = GetString(m_objCriteria.ModifiedUser)
            objCriteria.TxnDateFrom = m_objCriteria.TxnFromDate
            objCriteria.TxnDateTo = m_objCriteria.TxnToDate
        End If

        With New clsNewPurchasePayment(oDBEngine)
            Dim dsList As DataSet = .GetPurchasePaymentDetail(gsLanguage, objCriteria)
            ' The grid is rebound only when the result contains the list table. Otherwise the
            ' previous list stays on screen and no message is shown.
            If Not dsList Is Nothing AndAlso dsList.Tables.Contains(VIEW_PURCHASE_PAYMENT_LIST) Then
                m_dsPurchasePaymentList.Tables.Clear()
                m_dsPurchasePaymentList.Tables.Add(dsList.Tables(VIEW_PURCHASE_PAYMENT_LIST).Copy)

                Dim objDVM As DataViewManager = New DataViewManager(m_dsPurchasePaymentList)
                Dim dv As DataView = objDVM.CreateDataView(m_dsPurchasePaymentList.Tables(VIEW_PURCHASE_PAYMENT_LIST))

                gcTxnList.DataSource = Nothing
                gcTxnList.DataSource = dv


                GridViewTxnList.Columns(TB_PURCHASE_PAYMENT_MASTER.RECORD_DATE).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending

                ' The revision caption is set after LoadMultiLanguages, so it is applied last.
                LoadMultiLanguages(GridViewTxnList, VIEW_PURCHASE_PAYMENT_LIST, gobjCurrentUser.UserID, gsLanguage)

                GridViewTxnList.Columns(TB_PURCHASE_PAYMENT_MASTER.REVISION_NO).Caption = _
                    XtraFrmViewReport_FIELD_REVNO


                ' Only a button click reports an empty result. Calls made with any other sender,
                ' such as the status combo handler, refresh the list silently.
                If TypeOf Sender Is SimpleButton Then
                    If GridViewTxnList.RowCount = 0 Then
                        XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If

            End If
        End With

        ' These column settings run whether or not the search reloaded the list.
        GridViewTxnList.Columns(TB_PURCHASE_PAYMENT_DETAIL.INTER_REF_NO).Visible = False
        GridViewTxnList.Columns(VIEW_PURCHASE_PAYMENT_LIST).OptionsColumn.ShowInCustomizationForm = False

    End Sub

    'Search supplier base type
    Private Sub cmdSupplierFil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSupplierFil.Click
        ' The supplier is applied only when the search succeeds and exactly one code comes back.
        ' Multiple selections and cancelled searches change nothing.
        Dim objSearchResult As SearchRecordResult
        objSearchResult = XtraFrmCommonSearch.SearchRecordResults(XtraFrmCommonSearch.strSupplierSearchType, VIEW_SUPPLIER_LIST, False)

        If objSearchResult.bStatus = True Then
            If objSearchResult.arrCode.Count = 1 Then
                glkSupplier.EditValue = objSearchResult.arrCode(0).ToString
                Call GetSelectedSuppllierInfo(objSearchResult.arrCode(0).ToString)
            End If
        End If

    End Sub

    Private Sub cmdVoid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVoid.Click
        Call VoidTxn()
    End Sub

    ''' <summary>
    ''' The void runs only when the revision field is not -1; GetTxnMasterRow sets it, together with
    ''' the payment number, when a master record is loaded.
    ''' </summary>
    Protected Sub VoidTxn()

        If m_intPurchasePaymentRevision <> -1 Then
            Dim objVoidInfo As VoidInfo = New VoidInfo

            objVoidInfo.strTxnNo = m_strPurchasePaymentNo
            objVoidInfo.intRevTxnNo = m_intPurchasePaymentRevision
            objVoidInfo.strType = TxnType.PURCHASE_PAYMENT

            With New clsNewPurchasePayment(oDBEngine)

                ' On success, the status is set to VOID locally rather than reloaded.
                ' EnableControl then applies that status to the controls, and UpdateBackTOLHSList
                ' refreshes the list side. On failure the form is left unchanged.
                If .VoidTxn(objVoidInfo) = True Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_VOID_OKAY, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txtStatus.Text = TxnStatus.VOID
                    Call EnableControl(txtStatus.Text)
                    Call UpdateBackTOLHSList()
                Else
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_VOID_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End With
        End If

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        ' For a COMPLETE payment, a supplier statement entry is posted before the save check runs.
        ' It uses the supplier code, the amount in txtPayAmount, the transaction number and the
        ' dcClose type.
        If txtStatus.Text = TxnStatus.COMPLETE Then

            PurchaseComm.AddSupplierStatement(oDBEngine.DBConnection, GetString(glkSupplier.EditValue), 0, GetDouble(txtPayAmount.EditValue), 0, txtTxnNo.Text, TypeSupplierStatement.dcClose, True, True)

        End If

        ' The save itself is carried out by IsSavedPurchasePaymentOK; the handler does nothing
        ' further with the result.
        If IsSavedPurchasePaymentOK() Then
            Exit Sub
        End If

    End Sub

#End Region


End Class

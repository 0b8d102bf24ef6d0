' Runs the delivery order screen's search list, customer and address choices, void, save check,
' confirm, revision switching, attachments and convert-to menu. Filter controls are turned into a
' search criteria object for clsNewSalesDeliveryOrder, the returned table is copied into dsTxnList
' and bound to the list grid, and clicking a list row either loads a delivery order or converts a
' source document, depending on the search-by choice. Void and confirm act only when intRevTxnNo
' is not -1; on success they set txtStatus, call EnableControl and refresh the left-hand list.
' Revisions are checked through SalesComm and reloaded through GetTxnMasterRow, the same loader
' used by list clicks. dsTransaction holds the header data shared by the address dialog and the
' ship-to checkbox.
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class XtraFrmSalesDeliveryOrder
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Header data for the open document; HyperLinkAddMoreInfo_Click replaces its tables with the
    ''' dialog's result, and ChkShipSameBill_CheckStateChanged edits row 0 of its first table.
    ''' </summary>
    Private dsTransaction As New DataSet
    ''' <summary>
    ''' Holds the search result table bound to the list grid; it is not created here, so it must be
    ''' assigned before a search or revision load, which clear it or take its first table's schema.
    ''' </summary>
    Private dsTxnList As DataSet
    ''' <summary>
    ''' Describes the current document as a conversion source; PopulateConvertToInfo refills it
    ''' after a successful confirm.
    ''' </summary>
    Private m_ConvertToMenuInfo As New SalesModuleConvertToInfo
    ''' <summary>
    ''' When this holds non-blank text, every search is forced to confirmed documents only.
    ''' </summary>
    Private FromDetail As String

    '************************** Search Function **************************
    Protected Sub GetSalesDeliveryOrderDetail(ByVal Sender As Object)

        ' Each filter becomes String.Empty when its control is Nothing or blank, so the criteria
        ' object never carries Nothing for these four fields.
        Dim objSearchCriteria As New clsNewSalesDeliveryOrder.SearchSalesDeliveryOrderCriteria
        If Not glkDoNoList.EditValue Is Nothing AndAlso Not glkDoNoList.EditValue.ToString.Trim = String.Empty Then
            objSearchCriteria.strDoNo = glkDoNoList.EditValue.ToString
        Else
            objSearchCriteria.strDoNo = String.Empty
        End If

        If Not txtSearchSONo.Text.Trim = String.Empty Then
            objSearchCriteria.strSoNo = txtSearchSONo.Text.Trim()
        Else
            objSearchCriteria.strSoNo = String.Empty
        End If

        If Not glkSearchCustomer.EditValue Is Nothing AndAlso Not glkSearchCustomer.EditValue.ToString.Trim = String.Empty Then
            objSearchCriteria.strCustomer = glkSearchCustomer.EditValue.ToString
        Else
            objSearchCriteria.strCustomer = String.Empty
        End If

        If Not Me.cboStatus.EditValue Is Nothing AndAlso Not Me.cboStatus.EditValue.ToString.Trim = String.Empty Then
            objSearchCriteria.strStatus = Me.cboStatus.EditValue.ToString
        Else
            objSearchCriteria.strStatus = String.Empty
        End If

        ' Advanced filters are copied only after an advanced search object exists; text values go
        ' through Common.GetString, dates are copied as they are.
        If Not objAdvancedSearch Is Nothing Then
            objSearchCriteria.CustomerName = Common.GetString(objAdvancedSearch.CustomerName)
            objSearchCriteria.CreatorUser = Common.GetString(objAdvancedSearch.CreatorUser)
            objSearchCriteria.ModUser = Common.GetString(objAdvancedSearch.ModifiedUser)
            objSearchCriteria.SalesPerson = Common.GetString(objAdvancedSearch.SalesPerson)
            objSearchCriteria.TxnDateFrom = objAdvancedSearch.TxnFromDate
            objSearchCriteria.TxnDateTo = objAdvancedSearch.TxnToDate
        End If

        Dim objSalesDeliveryOrder As New clsNewSalesDeliveryOrder(gc_BusinessObject)

        ' Applied after the status combo was read, so it overrides whatever status the user
        ' picked.
        If Not FromDetail Is Nothing AndAlso FromDetail.Trim <> String.Empty Then
            objSearchCriteria.strStatus = "confirm"
        End If

        ' If the call returns Nothing or lacks the "SalesDeliveryOrder" table, the grid keeps its
        ' previous rows.
        Dim objDS As DataSet = objSalesDeliveryOrder.GetSalesDeliveryOrderDetail(gc_CompanyID, objSearchCriteria)
        If Not objDS Is Nothing AndAlso objDS.Tables.Contains("SalesDeliveryOrder") = True Then

            ' The table is copied because a DataTable can belong to only one DataSet, and this
            ' gives dsTxnList its own instance.
            dsTxnList.Tables.Clear()
            dsTxnList.Tables.Add(objDS.Tables("SalesDeliveryOrder").Copy())

            Dim DW As New DataViewManager(dsTxnList)
            Dim dv As DataView
            dv = DW.CreateDataView(dsTxnList.Tables("SalesDeliveryOrder"))

            gcTxnList.DataSource = Nothing
            gcTxnList.DataSource = dv

            'Change column name
            GridViewTxnList.Columns("DONo").Caption = "DO No"
            ' The "no records" message appears only when a SimpleButton started the search, so
            ' loads started from other senders stay silent on an empty result.
            If TypeOf (Sender) Is DevExpress.XtraEditors.SimpleButton AndAlso GridViewTxnList.RowCount = 0 Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
        objSalesDeliveryOrder = Nothing

        ' These settings run even when no data came back, so they rely on the grid already having
        ' DocID, DONo and DOBDate columns; the list is sorted newest DOBDate first.
        GridViewTxnList.Columns("DocID").Visible = False

        GridViewTxnList.Columns("DONo").OptionsColumn.ShowInCustomizationForm = False
        GridViewTxnList.Columns("DOBDate").SortIndex = 0
        GridViewTxnList.Columns("DOBDate").SortOrder = DevExpress.Data.ColumnSortOrder.Descending


    End Sub


    ''' <summary>
    ''' The pick is accepted only when the dialog succeeds and exactly one code is returned; zero or
    ''' several codes leave the customer unchanged.
    ''' </summary>
    Private Sub GetSelectedCustomer(ByVal c As Object, ByVal e As System.EventArgs) Handles cmdCustomerFilter.Click
        Dim SearchRecordReturn As SearchRecordResult

        SearchRecordReturn = XtraFrmCommonSearch.SearchRecordResults(XtraFrmCommonSearch.strCustomerSearchType, "Customer Code", False)

        If SearchRecordReturn.bStatus AndAlso SearchRecordReturn.arrCode.Count = 1 Then
            Me.glkCustomer.EditValue = SearchRecordReturn.arrCode(0).ToString
            Me.GetSelectedCustomerInfo(SearchRecordReturn.arrCode(0).ToString)
        End If
    End Sub

    ''' <summary>
    ''' The dialog works on the current dsTransaction and status; only a non-empty first table
    ''' replaces it, and that table is then read as "Master".
    ''' </summary>
    Private Sub HyperLinkAddMoreInfo_Click(ByVal c As Object, ByVal e As System.EventArgs) Handles HyperLinkAddMoreInfo.Click
        Dim objDSAddMoreInfo As DataSet
        objDSAddMoreInfo = XtraFrmCustAddMoreInfo.AddMoreInfo(dsTransaction, Me.txtStatus.Text.Trim)
        If Not objDSAddMoreInfo Is Nothing AndAlso objDSAddMoreInfo.Tables.Count > 0 AndAlso objDSAddMoreInfo.Tables(0).Rows.Count > 0 Then
            dsTransaction.Tables.Clear()
            dsTransaction.Tables.Add(objDSAddMoreInfo.Tables(0).Copy)
            ' Setting CheckState here raises ChkShipSameBill_CheckStateChanged when the state
            ' changes, which writes DBillTo and IsUsedDefaultAddress back into the new table; a
            ' DBNull flag counts as unchecked.
            If Convert.IsDBNull(dsTransaction.Tables("Master").Rows(0)("IsUsedDefaultAddress")) = False Then
                If Convert.ToBoolean(dsTransaction.Tables("Master").Rows(0)("IsUsedDefaultAddress")) = True Then
                    Me.ChkShipSameBill.CheckState = CheckState.Checked
                Else
                    Me.ChkShipSameBill.CheckState = CheckState.Unchecked
                End If
            Else
                Me.ChkShipSameBill.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub

    Private Sub cmdVoid_Click(ByVal c As Object, ByVal e As System.EventArgs) Handles cmdVoid.Click
        VoidTxn()
    End Sub

    ''' <summary>
    ''' The prompt defaults to No. After Yes, nothing happens unless a document revision is loaded
    ''' (intRevTxnNo other than -1).
    ''' </summary>
    Protected Sub VoidTxn()
        If XtraMessageBox.Show(LookAndFeel, "Do you want to void this transaction?", My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        If Me.intRevTxnNo <> -1 Then
            Dim objVoidInfo As New VoidInfo
            objVoidInfo.strTxnNo = Me.strTxnNo
            objVoidInfo.intRevTxnNo = Me.intRevTxnNo
            objVoidInfo.strType = "SalesDeliveryOrder"

            Dim objSalesDeliveryOrder As New clsNewSalesDeliveryOrder(gc_BusinessObject)

            If objSalesDeliveryOrder.VoidTxn(objVoidInfo) = True Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_VOID_OKAY, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The status text drives EnableControl, so the form's controls switch to their
                ' void state right after the backend reports success.
                Me.txtStatus.Text = "void"
                Me.EnableControl(Me.txtStatus.Text)
                UpdateBackTOLHSList()
            Else
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_VOID_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' All save work is left to IsSavedSalesDeliveryOrder; its result only ends this handler.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal c As Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        '3. Do Save/Edit
        If Me.IsSavedSalesDeliveryOrder() = True Then
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Returns 0 when the input passes and -1 at the first failure, after showing a message and
    ''' focusing the control concerned; checks run customer, payment term, at least one grid line,
    ''' then each line in order.
    ''' </summary>
    Protected Function VerifyInput() As Integer
        Dim lint_Status As Integer = 0

        '3. Verify Input
        'Customer Info
        If glkCustomer.Text.Trim = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_ENTER_CUSTOMER, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkSearchCustomer.Focus()
            Return -1
        End If

        If glkPaymentTerm.EditValue Is Nothing OrElse glkPaymentTerm.EditValue.ToString.Trim = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SO_ENTER_PAYMENT_TERM, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkPaymentTerm.Focus()
            Return -1
        End If

        If Me.gv.RowCount = 0 Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.msg_ENTER_ITEM_CODE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkServices.Focus()
            Return -1
        End If
        'check db null
        Dim index As Integer
        ' DBNull cells convert to String.Empty through ToString, so missing values are caught.
        ' Each passing line clears the column error, so a marker from an earlier failed attempt
        ' goes away once the value is filled.
        For index = 0 To gv.RowCount - 1
            If gv.GetRowCellValue(index, "ServiceName").ToString = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, "Empty Charges is not allowed.", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = index
                gv.SelectRow(index)
                gv.SetColumnError(gv.Columns("ServiceName"), "Empty Charges is not allowed", ErrorType.Critical)
                gv.Focus()
                Return -1
            Else
                gv.SetColumnError(gv.Columns("ServiceName"), Nothing)
            End If
            If gv.GetRowCellValue(index, "Quantity").ToString = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, "Empty Qty is not allowed.", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = index
                gv.SelectRow(index)
                gv.SetColumnError(gv.Columns("Quantity"), "Empty Qty is not allowed", ErrorType.Critical)
                gv.Focus()
                Return -1
            Else
                gv.SetColumnError(gv.Columns("Quantity"), Nothing)
            End If
        Next
        Return lint_Status
    End Function

    Private Sub gcTxnList_MouseDown(ByVal c As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gcTxnList.MouseDown
        ' Header, group and empty-area hits give negative row handles, so only real data rows load
        ' anything.
        Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = GridViewTxnList.CalcHitInfo(e.X, e.Y)
        Dim rowHandle As Integer = info.RowHandle
        If rowHandle >= 0 Then
            Dim dr As DataRow = Nothing
            dr = GridViewTxnList.GetDataRow(info.RowHandle)
            If Not dr Is Nothing Then
                ' "Document No" reloads a delivery order itself; every other option converts the
                ' chosen source document into a delivery order. Any other combo text does nothing.
                Select Case Me.cmbSearchBy.EditValue.ToString
                    Case "Document No"
                        Me.GetTxnMasterRow(dr)
                    Case "Ship. Ord. No"
                        Me.GetConvertSalesShippingToDeliveryOrder(dr)
                    Case "Packing No"
                        Me.GetConvertSalesPackingToDeliveryOrder(dr)
                    Case "Picking No"
                        Me.GetConvertSalesPickingToDeliveryOrder(dr)
                    Case "Sales Order No"
                        Me.GetConvertSalesOrderToDeliveryOrder(dr)
                    Case "Sales Invoice No"
                        Me.GetConvertSalesInvoiceToDeliveryOrder(dr)
                End Select
            End If
        End If
    End Sub

    Private Sub ChkShipSameBill_CheckStateChanged(ByVal c As Object, ByVal e As System.EventArgs) Handles ChkShipSameBill.CheckStateChanged
        ' Checked copies the bill-to memo into DBillTo and sets the default-address flag; the
        ' indeterminate state changes nothing.
        If Me.ChkShipSameBill.CheckState = CheckState.Checked Then
            If Not dsTransaction Is Nothing AndAlso dsTransaction.Tables.Count > 0 AndAlso dsTransaction.Tables(0).Rows.Count > 0 Then
                dsTransaction.Tables(0).Rows(0)("DBillTo") = MemoBillto.Text
                dsTransaction.Tables(0).Rows(0)("IsUsedDefaultAddress") = True
            End If
        Else
            If Me.ChkShipSameBill.CheckState = CheckState.Unchecked Then
                If Not dsTransaction Is Nothing AndAlso dsTransaction.Tables.Count > 0 AndAlso dsTransaction.Tables(0).Rows.Count > 0 Then
                    If dsTransaction.Tables(0).Columns.Contains("DBillTo") Then
                        ' DBillTo is blanked only while the header's BillTo still equals the memo
                        ' text; otherwise the delivery address is kept and only the flag turns
                        ' False.
                        If Common.GetString(dsTransaction.Tables(0).Rows(0)("BillTo")).Equals(MemoBillto.Text) = True Then
                            dsTransaction.Tables(0).Rows(0)("DBillTo") = String.Empty
                        End If
                    End If
                    dsTransaction.Tables(0).Rows(0)("IsUsedDefaultAddress") = False
                End If
            End If
        End If
    End Sub

    Private Sub txtRevision_ButtonClick(ByVal c As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtRevision.ButtonClick
        ' intRevTxnNo -1 marks that only the typed revision number is known; the dialog returns
        ' the chosen revision, which GetRevision validates and loads.
        Dim objRevisionInfo As New CheckRevisionInfo
        objRevisionInfo.intCompanyID = gc_CompanyID
        objRevisionInfo.intRevTxnNo = -1
        objRevisionInfo.strTxnNo = strTxnNo
        objRevisionInfo.strRevisionNo = txtRevision.Text.Trim
        objRevisionInfo.strType = "SalesDeliveryOrder"

        Dim objNewRevisionInfo As CheckRevisionInfo

        objNewRevisionInfo = XtraFrmViewRevision.ViewRevision(objRevisionInfo)
        GetRevision(objNewRevisionInfo)
    End Sub

    Protected Sub GetRevision(ByVal _RevisionInfo As CheckRevisionInfo)
        ' Choosing the revision already shown (compared trimmed and upper-cased) reloads nothing.
        If _RevisionInfo.strRevisionNo.ToUpper.Trim.Equals(revisionNo.ToUpper.Trim) = True Then
            Exit Sub
        End If
        Dim objSalesComm As New Chronos.EStockCard.SalesComm(gc_BusinessObject)
        ' An invalid revision leaves the form exactly as it was.
        If objSalesComm.IsValidRevision(_RevisionInfo) = False Then
            _RevisionInfo = Nothing
            objSalesComm = Nothing
            Exit Sub
        End If
        Dim dr As DataRow
        ' A detached row with dsTxnList's schema carries only TxnNo and the chosen RevTxnNo into
        ' GetTxnMasterRow; it is never added to the table.
        dr = dsTxnList.Tables(0).NewRow
        dr("TxnNo") = strTxnNo
        dr("RevTxnNo") = _RevisionInfo.intRevTxnNo
        GetTxnMasterRow(dr)
        dr = Nothing

        ' Only the latest revision gets controls for its real status; older revisions are shown in
        ' the "Revised" state.
        If objSalesComm.IsLatestRevision(_RevisionInfo) = True Then
            EnableControl(Me.txtStatus.Text)
        Else
            EnableControl("Revised")
        End If
        _RevisionInfo = Nothing
        objSalesComm = Nothing
    End Sub

    Private Sub cmdConfirm_Click(ByVal c As Object, ByVal e As System.EventArgs) Handles cmdConfirm.Click
        ConfirmTxn()
    End Sub

    ''' <summary>
    ''' Records the current document as the source for a later conversion; ToType is left blank and
    ''' AlreadyConvert reset to False.
    ''' </summary>
    Protected Sub PopulateConvertToInfo()
        m_ConvertToMenuInfo.AlreadyConvert = False
        m_ConvertToMenuInfo.StrSONO = txtSoNo.Text.Trim
        m_ConvertToMenuInfo.FromTxnNo = txtTxnNo.Text.Trim
        m_ConvertToMenuInfo.FromRevNo = intRevTxnNo
        m_ConvertToMenuInfo.FromType = "SalesDeliveryOrder"
        m_ConvertToMenuInfo.ToType = ""

    End Sub

    Protected Sub ConfirmTxn()
        ' Nothing happens without a loaded revision. A document that is no longer open is reported
        ' as already confirmed and not sent again.
        If Me.intRevTxnNo <> -1 Then
            If clsNewSalesDeliveryOrder.IsSalesDeliveryStillOpen(gc_BusinessObject, Me.intRevTxnNo) = False Then
                XtraMessageBox.Show(LookAndFeel, "This document is confirmed.", My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Dim objConfirmInfo As New ConfirmInfo
            objConfirmInfo.strTxnNo = Me.strTxnNo
            objConfirmInfo.intRevTxnNo = Me.intRevTxnNo

            ' The sales order number is passed only when the form shows one.
            If Me.txtSoNo.Text.Trim <> String.Empty Then
                objConfirmInfo.sono = Me.txtSoNo.Text.Trim
            End If
            objConfirmInfo.strType = "SalesDeliveryOrder"
            objConfirmInfo.UserID = gc_SystemLoginInfo.UserID
            objConfirmInfo.intCompanyID = gc_CompanyID

            Dim objSalesDeliveryOrder As New clsNewSalesDeliveryOrder(gc_BusinessObject)

            If objSalesDeliveryOrder.ConfirmTxn(objConfirmInfo) = True Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_CONFIRM_OKAY, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' On success the status becomes "confirm", controls and the left-hand list are
                ' refreshed, then the convert-to data is filled for splitting.
                Me.txtStatus.Text = "confirm"
                Me.EnableControl(Me.txtStatus.Text)
                UpdateBackTOLHSList()

                'Save into ConvertToInfo for Split Function
                objSalesDeliveryOrder = Nothing
                PopulateConvertToInfo()

            Else
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_CONFIRM_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        End If
    End Sub


    Private Sub txtRevision_Validated(ByVal c As Object, ByVal e As System.EventArgs) Handles txtRevision.Validated
        ' Same revision lookup as the button but without the dialog; because GetRevision skips an
        ' unchanged revision, leaving the field without editing does not reload.
        If Not txtRevision.Text.Trim = String.Empty Then
            Dim objRevisionInfo As New CheckRevisionInfo
            objRevisionInfo.intCompanyID = gc_CompanyID
            objRevisionInfo.intRevTxnNo = -1
            objRevisionInfo.strTxnNo = strTxnNo
            objRevisionInfo.strRevisionNo = txtRevision.Text.Trim
            objRevisionInfo.strType = "SalesDeliveryOrder"

            GetRevision(objRevisionInfo)
        End If
    End Sub

    Private Sub HyperLinkEditAttachment_Click(ByVal c As Object, ByVal e As System.EventArgs) Handles HyperLinkEditAttachment.Click
        Dim _CheckAttachInfo As New CheckAttachmentInfo
        _CheckAttachInfo.intCompanyID = gc_CompanyID
        _CheckAttachInfo.intRevTxnNo = intRevTxnNo
        _CheckAttachInfo.strRevisionNo = txtRevision.Text.Trim
        _CheckAttachInfo.strType = "SalesDeliveryOrder"
        _CheckAttachInfo.strTxnNo = strTxnNo
        _CheckAttachInfo.TxnStatus = txtStatus.Text.Trim
        ' The dialog gets a copy, so the form's attachment table changes only after the dialog
        ' returns a non-null table, which is copied back.
        _CheckAttachInfo.dtAttachment = dtAttachment.Copy

        _CheckAttachInfo = XtraFrmAddAttachment.AddAttachment(_CheckAttachInfo)

        If Not _CheckAttachInfo.dtAttachment Is Nothing Then
            dtAttachment = _CheckAttachInfo.dtAttachment.Copy
        End If

        ' The hyperlink is refreshed from another copy, whether or not the dialog changed
        ' anything.
        InitAttachmentInfo(HyperLinkEditAttachment, dtAttachment.Copy)

    End Sub

    Private Sub cmdConvertTo_Click(ByVal c As Object, ByVal e As System.EventArgs) Handles cmdConvertTo.Click
        ' Passes the button itself so the convert-to menu can be built for it; no conversion is
        ' done in this handler.
        CreateContextMenuForConvertToButton(cmdConvertTo)
    End Sub
End Class

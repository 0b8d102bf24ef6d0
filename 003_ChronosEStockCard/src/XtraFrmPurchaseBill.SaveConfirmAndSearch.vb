' Handles the purchase bill form's save, confirm, revision switching, attachment, search, print
' and edit actions. Saving a bill already in Confirm status first posts a supplier statement
' entry, after warning when payments would exceed the bill amount. Confirming posts that entry
' only after clsPurchaseBill accepts the confirmation. Picking or typing a revision goes through
' GetRevision, which loads that revision via GetTxnMasterRow and sets the control state by whether
' it is the latest. m_intRevNo is shared by confirm, print, attachments and the payment check, and
' -1 makes confirm and print do nothing.
#Region "Imports"

Imports System.Data.SqlClient
Imports System.Text
Imports eStockCard.CoreUtility
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

#End Region

Partial Public Class XtraFrmPurchaseBill
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Private Declarations "


    ''' <summary>
    ''' Holds the bill header in the first row of its first table; the ship-same-as-bill checkbox
    ''' writes the deliver-to code and the standard-bill flag into that row.
    ''' </summary>
    Private dsInvt As DataSet
    'For Revision 
    Private dsMaster As DataSet
    ''' <summary>
    ''' Revision transaction id of the bill on screen; -1 stops ConfirmTxn and cmdPrint_Click from
    ''' doing anything.
    ''' </summary>
    Private m_intRevNo As Integer
    ''' <summary>
    ''' Revision number currently shown; GetRevision compares it, trimmed and upper-cased, to skip
    ''' reloading the same revision.
    ''' </summary>
    Private m_strRevisionNo As String
    'FOr Attachment Tab
    Private m_dtAttachment As DataTable
    ''' <summary>
    ''' Filled by PopulateConvertToInfo only after a successful confirm, with the source bill's
    ''' number, revision id and type, and an empty target type.
    ''' </summary>
    Private objConvertToInfo As PurchaseModuleConvertToInfo


#End Region

#Region "Public Declaration"

#End Region

#Region "Private Variables"
    ''' <summary>
    ''' Bill-to code that the ship-same-as-bill checkbox copies into the deliver-to code, and
    ''' compares against when unchecked.
    ''' </summary>
    Private m_strBillToCode As String
#End Region

#Region "Shared Variables"

#End Region

#Region "Public Manipulation"
    ''' <summary>
    ''' Only a bill already in Confirm status gets a supplier statement entry here, and that entry
    ''' is written before IsSavedPurchaseBillOK runs.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ''Add to Supplier Statement
        If Me.txtStatus.Text = StockCardDB.Confirm Then
            ''ADDSupplierStatement when Confrimed

            Dim dblOutstandingAmount As Double = 0.0
            Dim AlertResult As DialogResult
            ' When the check reports that payments exceed the bill, dblOutstandingAmount picks the
            ' warning. With a bill of 100, an outstanding amount of 120 uses the plain alert, and
            ' one of 100 uses the _EQUAL alert.
            If clsPurchaseBill.IsPaymentAmountMoreThanCurrentBillAmount(p_Common_LoginInfo.UserSetting, m_intRevNo, Common.GetDouble(Me.txtBillAmount.EditValue), dblOutstandingAmount, True) Then
                AlertResult = DialogResult.None
                If dblOutstandingAmount > Common.GetDouble(Me.txtBillAmount.EditValue) Then
                    ' Button2 (No) is the default, so pressing Enter cancels the save.
                    AlertResult = XtraMessageBox.Show(Me.LookAndFeel, StockCardDB.ALERT_NEGATIVE_SUPPLIER_STMT, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                Else
                    AlertResult = XtraMessageBox.Show(Me.LookAndFeel, StockCardDB.ALERT_NEGATIVE_SUPPLIER_STMT_EQUAL, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                End If

                ' Answering No ends the handler, so neither the statement entry nor the save
                ' happens.
                If AlertResult = DialogResult.No Then
                    Exit Sub
                End If
            End If

            ' Posts the full bill amount, with the transaction number as reference, zero for the
            ' two other amounts, and the Account_Payable type.
            PurchaseComm.AddSupplierStatement(p_Common_LoginInfo.UserSetting.DBConnection, Common.GetString(glkSupplier.EditValue), Common.GetDouble(txtBillAmount.EditValue), 0, 0, Me.txtTxnNo.Text, StockCardDB.Account_Payable, True, True) 'Add Supplier Statement

        End If


        ' The save itself happens inside IsSavedPurchaseBillOK; the handler ends after it whatever
        ' it returns.
        If IsSavedPurchaseBillOK() = True Then
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Returns 0 when every check passes, or -1 at the first failure after showing a message and
    ''' focusing the offending control. It checks supplier, currency and payment term in that order,
    ''' then that the grid has rows, then each row in turn.
    ''' </summary>
    Protected Function VerifyInput() As Integer
        Dim IsSuccess As Integer = 0


        ' An empty supplier reuses the customer-name message.
        If glkSupplier.Text.Trim = String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SO_ENTER_CUSTOMER_NAME, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkSupplier.Focus()
            Return -1
        End If

        If Me.glkCurrency.Text.Trim = String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_ENTER_CURRENCY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkCurrency.Focus()
            Return -1
        End If

        Dim strPaymentTerm As String = String.Empty
        ' A payment term with no selection becomes an empty string, so the check below also
        ' catches it.
        If glkPaymentTerm.EditValue Is Nothing = False Then
            strPaymentTerm = glkPaymentTerm.EditValue.ToString.Trim
        End If

        If strPaymentTerm = String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SO_ENTER_PAYMENT_TERM, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkPaymentTerm.Focus()
            Return -1
        End If

        ' An empty grid sends focus to the PO lookup, where lines are brought in.
        If gv.RowCount = 0 Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_ENTER_ITEM_CODE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkPO.Focus()
            Return -1
        End If

        'Check for Detail
        For I As Integer = 0 To gv.RowCount - 1
            ' For each row and column, a passing value clears its column error so a marker from an
            ' earlier failed check does not stay. A failing value selects the row and sets a
            ' critical column error.
            If gv.GetRowCellValue(I, "ItemCode").ToString = String.Empty Then
                XtraMessageBox.Show(Me.LookAndFeel, StockCardDB.SO_ENTER_ITEM_CODE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = I
                gv.SelectRow(I)
                gv.SetColumnError(gv.Columns("ItemCode"), StockCardDB.SO_ENTER_ITEM_CODE, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                gv.Focus()
                Return -1
            Else
                gv.SetColumnError(gv.Columns("ItemCode"), Nothing)
            End If

            If gv.GetRowCellValue(I, "Description").ToString = String.Empty Then

                XtraMessageBox.Show(Me.LookAndFeel, StockCardDB.SO_ENTER_DESC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

                gv.FocusedRowHandle = I
                gv.SelectRow(I)
                gv.SetColumnError(gv.Columns("Description"), StockCardDB.SO_ENTER_DESC, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                gv.Focus()
                Return -1
            Else
                gv.SetColumnError(gv.Columns("Description"), Nothing)
            End If

            ' Only exactly zero fails, as read by Common.GetDouble; negative costs pass this
            ' check.
            If Common.GetDouble(gv.GetRowCellValue(I, "UnitCost")) = 0 Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SO_PRICE_IS_ZERO, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = I
                gv.SelectRow(I)
                gv.SetColumnError(gv.Columns("UnitCost"), StockCardDB.SO_PRICE_IS_ZERO, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                gv.Focus()
                Return -1
            Else
                gv.SetColumnError(gv.Columns("UnitCost"), Nothing)
            End If


            ' The unit-of-measure column is addressed through the _UnitMeasureCode name rather
            ' than a literal.
            If gv.GetRowCellValue(I, _UnitMeasureCode).ToString = String.Empty Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_ENTER_UNITMEASURE_DATA, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = I
                gv.SelectRow(I)
                gv.SetColumnError(gv.Columns(_UnitMeasureCode), My.Resources.msg_ENTER_UNITMEASURE_DATA, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                gv.Focus()
                Return -1
            Else
                gv.SetColumnError(gv.Columns(_UnitMeasureCode), Nothing)
            End If
        Next

        Return IsSuccess
    End Function

    ''' <summary>
    ''' Loads the clicked list row only when searching by Returns. Clicks on headers or empty space
    ''' give a negative row handle and are ignored.
    ''' </summary>
    Private Sub gcTxnList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gcTxnList.MouseDown
        Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
        info = GridViewTxnList.CalcHitInfo(e.X, e.Y)
        If info.RowHandle >= 0 Then
            'Step 1 GET Current Datarow
            Dim dr As DataRow = Nothing
            dr = GridViewTxnList.GetDataRow(info.RowHandle)
            If dr Is Nothing = False Then
                'Step 2 Check Search By 
                Dim strSearchBy As String = Me.cmbSearchBy.EditValue.ToString
                If strSearchBy = StockCardDB.Returns Then
                    GetTxnMasterRow(dr)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checking copies the bill-to code into deliver-to and marks a standard bill. Unchecking
    ''' clears deliver-to only if it still equals the bill-to code, so a separately chosen address
    ''' is kept. The indeterminate state changes nothing.
    ''' </summary>
    Private Sub ChkShipSameBill_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkShipSameBill.CheckStateChanged
        If ChkShipSameBill.CheckState = CheckState.Checked Then

            If Not dsInvt Is Nothing AndAlso Me.dsInvt.Tables.Count > 0 AndAlso dsInvt.Tables(0).Rows.Count > 0 Then
                dsInvt.Tables(0).Rows(0).Item(StockCardDB.DeliverToCode) = m_strBillToCode
                dsInvt.Tables(0).Rows(0).Item(StockCardDB.Inventory_IsStandardBill) = True

            End If
        ElseIf ChkShipSameBill.CheckState = CheckState.Unchecked Then
            If Not dsInvt Is Nothing AndAlso Me.dsInvt.Tables.Count > 0 AndAlso dsInvt.Tables(0).Rows.Count > 0 Then
                If dsInvt.Tables(0).Columns.Contains(StockCardDB.DeliverToCode) AndAlso Common.GetString(dsInvt.Tables(0).Rows(0).Item(StockCardDB.DeliverToCode)).Equals(m_strBillToCode) Then
                    dsInvt.Tables(0).Rows(0).Item(StockCardDB.DeliverToCode) = String.Empty
                End If
                dsInvt.Tables(0).Rows(0).Item(StockCardDB.Inventory_IsStandardBill) = False

            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the revision viewer seeded with the typed revision number and a revision id of -1,
    ''' then passes whatever it returns to GetRevision.
    ''' </summary>
    Private Sub txtRevision_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtRevision.ButtonClick
        Dim RevInfo As New CheckRevisionInfo
        RevInfo.intCompanyID = p_Common_LoginInfo.CompanyID
        RevInfo.intRevTxnNo = -1
        RevInfo.strTxnNo = m_strTxnNo
        RevInfo.strRevisionNo = Me.txtRevision.Text.Trim
        RevInfo.strType = StockCardDB.PUBILL
        Dim objResultSeletedRevInfo As CheckRevisionInfo = XtraFrmViewRevision.ViewRevision(RevInfo)
        GetRevision(objResultSeletedRevInfo)
    End Sub
    ''' <summary>
    ''' Skips work when the requested revision number matches the one shown, and stops silently if
    ''' SalesComm rejects the revision. Otherwise it builds a row from dsMaster's schema holding the
    ''' transaction number and revision id and lets GetTxnMasterRow load it. The latest revision
    ''' gets the controls for the current status, and an older one gets Revision mode.
    ''' </summary>
    Protected Sub GetRevision(ByVal _RevisionInfo As CheckRevisionInfo)

        If _RevisionInfo.strRevisionNo.ToUpper.Trim.Equals(m_strRevisionNo.ToUpper.Trim) Then
            Exit Sub
        End If

        Dim Scomm As New SalesComm(p_Common_LoginInfo.UserSetting)
        If Scomm.IsValidRevision(_RevisionInfo) = False Then
            _RevisionInfo = Nothing
            Scomm = Nothing
            Exit Sub
        End If

        ' The new row is never added to the table; it only carries the two keys into
        ' GetTxnMasterRow.
        Dim NewRow As DataRow = dsMaster.Tables(0).NewRow
        NewRow(StockCardDB.TxnNo) = m_strTxnNo
        NewRow(StockCardDB.RevTxnNo) = _RevisionInfo.intRevTxnNo

        GetTxnMasterRow(NewRow)
        NewRow = Nothing
        If Scomm.IsLatestRevision(_RevisionInfo) Then
            EnableControl(txtStatus.Text)
        Else
            EnableControl(StockCardDB.Revision)
        End If

        _RevisionInfo = Nothing
        Scomm = Nothing
    End Sub
    Private Sub cmdConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConfirm.Click

        ConfirmTxn()

    End Sub
    ''' <summary>
    ''' ToType stays empty here; only the source side of the conversion is known at confirm time.
    ''' </summary>
    Protected Sub PopulateConvertToInfo()
        objConvertToInfo.FromTxnNo = txtTxnNo.Text.Trim
        objConvertToInfo.FromRevNo = m_intRevNo
        objConvertToInfo.FromType = StockCardDB.PUBILL
        objConvertToInfo.ToType = ""
    End Sub
    ''' <summary>
    ''' Re-checks with clsPurchaseBill that the bill is still open, so a bill closed elsewhere since
    ''' loading is refused. The supplier statement entry is posted only after ConfirmTxn succeeds.
    ''' Status, control state and the list on the left are then refreshed in that order.
    ''' </summary>
    Protected Sub ConfirmTxn()
        If m_intRevNo <> -1 Then
            If clsPurchaseBill.IsPurchaseBillStillOpen(p_Common_LoginInfo.UserSetting, m_intRevNo) = False Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TXN_NO_LONGER_AVAILABLE, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub
            End If

            Dim ObjInfo As New ConfirmInfo
            ObjInfo.strTxnNo = m_strTxnNo
            ObjInfo.intRevTxnNo = m_intRevNo
            ObjInfo.strType = StockCardDB.PUBILL
            ObjInfo.UserID = p_Common_LoginInfo.UserInfo.UserID
            ObjInfo.intCompanyID = p_Common_LoginInfo.CompanyID
            Dim objClsComm As New clsPurchaseBill(p_Common_LoginInfo.UserSetting)
            If objClsComm.ConfirmTxn(ObjInfo) Then
                ' Same posting as in cmdSave_Click, except the last argument is False.
                PurchaseComm.AddSupplierStatement(p_Common_LoginInfo.UserSetting.DBConnection, Common.GetString(Me.glkSupplier.EditValue), Common.GetDouble(Me.txtBillAmount.EditValue), 0, 0, Me.txtTxnNo.Text, StockCardDB.Account_Payable, True, False) 'Add Supplier Statement


                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_CONFIRM_OKAY, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

                txtStatus.Text = StockCardDB.Confirm
                EnableControl(txtStatus.Text)
                UpdateBackTOLHSList()
                objClsComm = Nothing
                PopulateConvertToInfo()
            Else
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_CONFIRM_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs when focus leaves the revision box; a blank box is ignored. GetRevision's equality
    ''' check keeps an unchanged number from reloading.
    ''' </summary>
    Private Sub txtRevision_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRevision.Validated
        If Me.txtRevision.Text.Trim <> String.Empty Then
            Dim RevInfo As New CheckRevisionInfo
            RevInfo.intCompanyID = p_Common_LoginInfo.CompanyID
            RevInfo.intRevTxnNo = -1
            RevInfo.strTxnNo = m_strTxnNo
            RevInfo.strRevisionNo = Me.txtRevision.Text.Trim
            RevInfo.strType = StockCardDB.PUBILL
            GetRevision(RevInfo)
        End If
    End Sub
    ''' <summary>
    ''' The dialog gets a copy of the attachment table plus the bill's status and revision. Its
    ''' returned table is copied into m_dtAttachment only when it is not Nothing.
    ''' </summary>
    Private Sub HyperLinkEditAttachment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HyperLinkEditAttachment.Click
        Dim objAttach As New CheckAttachmentInfo
        objAttach.intCompanyID = p_Common_LoginInfo.CompanyID
        objAttach.intRevTxnNo = m_intRevNo
        objAttach.strRevisionNo = Me.txtRevision.Text.Trim
        objAttach.strType = StockCardDB.PUBILL
        objAttach.strTxnNo = m_strTxnNo
        objAttach.TxnStatus = Me.txtStatus.Text.Trim
        objAttach.dtAttachment = mdtAttachment.Copy()
        objAttach = XtraFrmAddAttachment.AddAttachment(objAttach)
        If IsNothing(objAttach.dtAttachment) = False Then
            m_dtAttachment = objAttach.dtAttachment.Copy
        End If
    End Sub
    ''' <summary>
    ''' Null or blank search choices are ignored, so the status list is refilled only for a real
    ''' choice.
    ''' </summary>
    Private Sub cmbSearchBy_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSearchBy.EditValueChanged
        If Me.cmbSearchBy.EditValue Is Nothing Then
            Exit Sub
        ElseIf Me.cmbSearchBy.EditValue.ToString.Trim = String.Empty Then
            Exit Sub
        Else
            FillStatusAccordingToSearch(Me.cmbSearchBy.EditValue.ToString)
        End If

    End Sub

    ''' <summary>
    ''' Recalculates the net amount after every grid cell change.
    ''' </summary>
    Private Sub gv_CellValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CalculateNetAmount()
    End Sub


    Private Sub cmdASearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdASearch.Click
        ShowAdvancedSearch(sender)
    End Sub
    ''' <summary>
    ''' Clears the PO number, seeds the supplier from the search lookup, and when the dialog is not
    ''' cancelled writes the chosen supplier back and runs cmdSearch_Click with Nothing as its event
    ''' arguments.
    ''' </summary>
    Protected Sub ShowAdvancedSearch(ByVal Sender As Object)
        objResultAdvancedSearch.PONO = String.Empty
        objResultAdvancedSearch.SupplierCode = Common.GetString(Me.glkSearchSupplier.EditValue)
        objResultAdvancedSearch = XtraFrmAdvancedSearchP.ShowAdvancdSearch(objResultAdvancedSearch)

        If objResultAdvancedSearch.Canceled = False Then
            Me.glkSearchSupplier.EditValue = objResultAdvancedSearch.SupplierCode
            Me.cmdSearch_Click(Sender, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' The PO lookup needs a supplier first; without one, focus is sent back to the supplier field.
    ''' </summary>
    Private Sub glkPO_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles glkPO.Enter
        'Check if the Assigned To Field has been populated
        If glkSupplier.EditValue Is Nothing OrElse glkSupplier.EditValue.ToString.Trim = String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SO_ENTER_CUSTOMER_NAME, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkSupplier.Focus()
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Needs a revision id, which is passed to the report as text. The cursor is reset on both
    ''' paths, before any error message.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        If m_intRevNo = -1 Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Dim objPrintPreview As New clsPreviewSetting

        If objPrintPreview.PrintPrevieweStockCardReport(clsPreviewSetting.ReportTypeEnum.PurchaseBill, m_intRevNo.ToString, Me.LookAndFeel) = False Then
            Me.Cursor = Cursors.Default
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_NO_REPORT_FORMAT_FOUND, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Works on the focused grid row only. The dialog starts from the row's current extra
    ''' description, and its result is written back unless cancelled.
    ''' </summary>
    Private Sub RepMoreDesc_Click(sender As System.Object, e As System.EventArgs) Handles RepMoreDesc.Click
        If Me.gv.IsValidRowHandle(Me.gv.FocusedRowHandle) = False Then
            Exit Sub
        End If

        Dim objResultSelected As New clsResultAddMoreDesc
        objResultSelected.strPreviousDesc = Common.GetString(Me.gv.GetRowCellValue(Me.gv.FocusedRowHandle, StockCardDB.MoreDesc))

        objResultSelected = clsAddMoreDesc.AddMoreDesc(objResultSelected)

        If objResultSelected.Canceled = False Then
            Me.gv.SetRowCellValue(Me.gv.FocusedRowHandle, StockCardDB.MoreDesc, objResultSelected.strMoreDesc)
        End If

    End Sub

#End Region

#Region "EditRecord"
    ''' <summary>
    ''' Refuses to enter edit mode without the edit-purchase-bill privilege. Otherwise it sets Edit
    ''' mode and passes the literal "Edit Buffer" to EnableControl.
    ''' </summary>
    Private Sub cmdEditDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditDoc.Click
        'Check if the user have previlege
        If p_Common_LoginInfo.UserInfo.IsPrivilegesCodeAllowed(PreviligesCodeM.StockCard_EditPurchaseBill) = False Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_NO_PREVIGLES, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

            Exit Sub
        End If

        m_ScreenMode = ScreenMode.Edit

        EnableControl("Edit Buffer")
    End Sub
#End Region

#Region "SetLayout"
    ''' <summary>
    ''' Restores the search dock panel's saved layout for this form, user and company.
    ''' </summary>
    Private Sub DockManager1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DockManager1.Load
        p_Common_LoginInfo.LoadFormLayout(DockPanelSearch, Me.Name, p_Common_LoginInfo.UserInfo.UserID, p_Common_LoginInfo.CompanyID)
    End Sub
#End Region

End Class

' Runs the void, confirm, revision, attachment, print, edit and search actions of the sales
' receive-payment form. The actions share the loaded transaction's number, revision id and
' revision text, and the status shown in txtStatus. A revision id of -1 means no transaction is
' loaded, and void, confirm and print do nothing in that case. A successful void or confirm writes
' a new status into txtStatus, then passes it to EnableControl and refreshes the list through
' UpdateBackTOLHSList. Each revision, void, confirm and attachment request built here carries the
' type code "SARP".
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.Data.SqlClient
Imports DevExpress.XtraLayout

Partial Public Class XtraFrmSalesReceivePayment
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Asks first, with No as the default button, then sends the current transaction number and
    ''' revision id to clsNewSalesReceivePayment.VoidTxn. The form only changes its state if that
    ''' call reports success.
    ''' </summary>
    Protected Sub VoidTxn()
        If XtraMessageBox.Show(LookAndFeel, "<size=10>Are you sure you want to void this transaction?</size>", _
          My.Resources.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then

            Exit Sub

        End If

        ' The -1 check comes after the prompt, so the user is asked even when nothing is loaded,
        ' and then nothing happens.
        If g_intRevTxnNo = -1 Then
            Exit Sub
        End If

        Dim voidTxnInfo As New VoidInfo

        voidTxnInfo.strTxnNo = g_strTxnNo
        voidTxnInfo.intRevTxnNo = g_intRevTxnNo
        voidTxnInfo.strType = "SARP"

        Dim clsSRP As New clsNewSalesReceivePayment(gSession.ConnectionString)

        If clsSRP.VoidTxn(voidTxnInfo) Then

            XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_COM_VOID_OKAY, My.Resources.Resources.Msg_Title_INFO, _
                 MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' The status must be set before EnableControl, because EnableControl takes this text
            ' as its mode.
            txtStatus.Text = "Void"

            EnableControl(txtStatus.Text)
            UpdateBackTOLHSList()

        Else
            XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_COM_VOID_FAILED, My.Resources.Resources.Msg_Title_INFO, _
                MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

    End Sub


    ''' <summary>
    ''' The click only hands off to CallIsSaveSalesInvoiceOK.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        CallIsSaveSalesInvoiceOK()
    End Sub


    ''' <summary>
    ''' Returns 0 when the input is valid and -1 at the first failed check. The checks run in this
    ''' order: customer, amount, currency, at least one ticked row. Each failure shows its own
    ''' message and moves focus to the field at fault, so only one problem is reported per call.
    ''' </summary>
    Protected Function VerifyInput() As Integer

        Dim ReturnValue As Integer = 0

        If glkCustomer.Text.Trim() = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_ENTER_CUSTOMER, _
                My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            glkCustomer.Focus()
            Return -1
        End If

        ' Only a blank amount is rejected here. An amount of zero or less is blocked when a row is
        ' ticked, in RepCheck_EditValueChanging.
        If txtReceiveAmt.Text.Trim = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, "<size=10>Please Enter the Amount.</size>", _
                My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtReceiveAmt.Focus()
            Return -1
        End If

        If GetString(glkCurrency.EditValue).Trim() = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, "<size=10>Enter Currency</size>", _
                My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            glkCurrency.Focus()
            Return -1
        End If

        Dim nSelectedCount As Integer = 0
        ' Each ticked row clears the error on the Check column, which removes the mark left by an
        ' earlier failed check.
        For nRow As Integer = 0 To gv.RowCount - 1
            If CBool(gv.GetRowCellValue(nRow, "Check")) Then
                gv.SetColumnError(gv.Columns("Check"), Nothing)
                nSelectedCount += 1
            End If
        Next
        If nSelectedCount = 0 Then
            XtraMessageBox.Show(LookAndFeel, "<size=10>Please Select the Transaction Type at Least One.</size>", _
                My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The critical error icon stays on the Check column until a later check finds a ticked
            ' row.
            gv.SetColumnError(gv.Columns("Check"), "Please Check at least one", ErrorType.Critical)
            gv.Focus()

            Return -1
        End If
        Return ReturnValue
    End Function

#Region "Transaction Browser"


    ''' <summary>
    ''' Loads the clicked transaction into the form. Hits with a negative row handle, such as group
    ''' rows or empty space, are ignored.
    ''' </summary>
    Private Sub gcSearch_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gcSearch.MouseDown

        Dim hInfo As GridHitInfo = gvSearch.CalcHitInfo(e.X, e.Y)

        If hInfo.RowHandle >= 0 Then

            Dim selectedDataRow As DataRow = Nothing

            selectedDataRow = gvSearch.GetDataRow(hInfo.RowHandle)

            If selectedDataRow IsNot Nothing Then
                GetTxnMasterRow(selectedDataRow)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Opens the revision picker with the current transaction and the typed revision. intRevTxnNo
    ''' is -1 because only the revision text is known, and the picker's choice goes to GetRevision.
    ''' </summary>
    Private Sub txtRevision_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtRevision.ButtonClick

        Dim CheckRevInfo As New CheckRevisionInfo()

        CheckRevInfo.intCompanyID = gSession.Companyid
        CheckRevInfo.intRevTxnNo = -1
        CheckRevInfo.strTxnNo = g_strTxnNo
        CheckRevInfo.strRevisionNo = txtRevision.Text.Trim()
        CheckRevInfo.strType = "SARP"

        Dim SelectedRevInfo As CheckRevisionInfo = XtraFrmViewRevision.ViewRevision(CheckRevInfo)

        GetRevision(SelectedRevInfo)

    End Sub

    ''' <summary>
    ''' Does nothing when the requested revision text equals the loaded one, ignoring case and
    ''' spaces, so " r1 " against "R1" exits at once. Otherwise it checks the revision with
    ''' SalesComm, then loads it through the same GetTxnMasterRow path a grid click uses.
    ''' </summary>
    Protected Sub GetRevision(ByVal _RevisionInfo As CheckRevisionInfo)

        If _RevisionInfo.strRevisionNo.ToUpper().Trim().Equals(g_strRevisionNo.ToUpper().Trim()) Then
            Exit Sub
        End If

        Dim salesComm As New SalesComm(gSession.ConnectionString)
        If Not salesComm.IsValidRevision(_RevisionInfo) Then
            _RevisionInfo = Nothing
            salesComm = Nothing
            Exit Sub
        End If

        ''Populate the Row with the clicked grid Data.
        Dim dr As DataRow = dsMain.Tables(0).NewRow()
        dr("txnno") = Me.g_strTxnNo
        dr("RevTxnNo") = _RevisionInfo.intRevTxnNo

        GetTxnMasterRow(dr)

        dr = Nothing

        ' The latest revision gets the controls for the status read back after loading. An older
        ' revision is shown in the "HISTORY" mode.
        If salesComm.IsLatestRevision(_RevisionInfo) Then
            EnableControl(txtStatus.Text)
        Else
            EnableControl("HISTORY")
        End If

        _RevisionInfo = Nothing
        salesComm = Nothing


    End Sub

    Private Sub cmdConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConfirm.Click
        ConfirmTxn()
    End Sub


    ''' <summary>
    ''' Needs a loaded transaction and a payment that is still open. It then sends the ticked rows'
    ''' row handle, allocated amount and outstanding amount in a table named MASTER. On success it
    ''' posts a customer statement entry and sets the status to "Close".
    ''' </summary>
    Protected Sub ConfirmTxn()

        If g_intRevTxnNo = -1 Then
            Exit Sub
        End If

        If Not clsNewSalesReceivePayment.IsSalesPaymentStillOpen(gSession.ConnectionString, g_intRevTxnNo) Then
            XtraMessageBox.Show(LookAndFeel, "<size=10>Payment need to be open in order to proceed to process.</size>", _
            My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim confirmInfo As New ConfirmInfo

        confirmInfo.strTxnNo = g_strTxnNo
        confirmInfo.intRevTxnNo = g_intRevTxnNo
        confirmInfo.strType = "SARP"
        confirmInfo.UserID = gSession.UserInfo.UserID
        confirmInfo.intCompanyID = gSession.Companyid

        Dim clsSRP As New clsNewSalesReceivePayment(gSession.ConnectionString)

        Dim _dsMaster As New DataSet()

        _dsMaster.Tables.Add("MASTER")
        ' These columns are added without a type, so every value is stored as a string made with
        ' ToString.
        _dsMaster.Tables("MASTER").Columns.Add("intRowHandle")
        _dsMaster.Tables("MASTER").Columns.Add("AmtAllocated")
        _dsMaster.Tables("MASTER").Columns.Add("AmtOutstanding")

        _dsMaster.Tables(0).Rows.Clear()

        Dim InvoiceNo As String = String.Empty
        For nRow As Integer = 0 To gv.RowCount - 1

            If CBool(gv.GetRowCellValue(nRow, "Check")) Then

                ' The first ticked row starts the label and later rows are joined with commas. For
                ' example, rows INV1 and INV2 give " Invoice No: INV1,INV2", with a leading space,
                ' and this is used in the statement text.
                If InvoiceNo.Trim = String.Empty Then
                    InvoiceNo = InvoiceNo & " Invoice No: " & GetString(gv.GetRowCellValue(nRow, "Invoice No"))
                Else
                    InvoiceNo = InvoiceNo & "," & GetString(gv.GetRowCellValue(nRow, "Invoice No"))
                End If

                Dim dr As DataRow = _dsMaster.Tables(0).NewRow
                dr("intRowHandle") = gv.GetRowCellValue(nRow, "RowHandle").ToString
                dr("AmtAllocated") = gv.GetRowCellValue(nRow, "Amount").ToString
                dr("AmtOutstanding") = gv.GetRowCellValue(nRow, "Amt Outstanding").ToString

                _dsMaster.Tables(0).Rows.Add(dr)
            End If
        Next

        ' AcceptChanges marks the new rows as Unchanged rather than Added before they reach
        ' ConfirmTxn.
        _dsMaster.AcceptChanges()

        If clsSRP.ConfirmTxn(confirmInfo, _dsMaster) Then

            Dim sqlConn As SqlConnection = gSession.ConnectionString.DBConnection
            ' This runs only after ConfirmTxn succeeds. The amount passed is the due amount minus
            ' the net amount, so a due of 500 and a net of 300 gives 200.
            SalesComm.AddCustomerStatement(sqlConn, GetString(glkCustomer.EditValue), 0, GetDouble(txtDueAmt.EditValue) - GetDouble(txtNetAmount.EditValue), 0, txtTxnNo.Text, "AUTO - SRP " & InvoiceNo, True, False)

            XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_COM_CONFIRM_OKAY, _
                My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

            txtStatus.Text = "Close"

            EnableControl(txtStatus.Text)
            UpdateBackTOLHSList()

            clsSRP = Nothing
        Else
            XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_COM_CONFIRM_FAILED, My.Resources.Resources.Msg_Title_INFO, _
                MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

#End Region

#Region "KeepAttachment"


    ''' <summary>
    ''' A blank revision is ignored. Otherwise it does the same lookup as the revision button, but
    ''' without the picker.
    ''' </summary>
    Private Sub txtRevision_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRevision.Validated

        If txtRevision.Text.Trim() = String.Empty Then
            Exit Sub
        End If
        Dim CheckRevInfo As New CheckRevisionInfo()

        CheckRevInfo.intCompanyID = gSession.Companyid
        CheckRevInfo.intRevTxnNo = -1
        CheckRevInfo.strTxnNo = g_strTxnNo
        CheckRevInfo.strRevisionNo = txtRevision.Text.Trim()
        CheckRevInfo.strType = "SARP"

        GetRevision(CheckRevInfo)

    End Sub

    ''' <summary>
    ''' The dialog gets a copy of the stored attachment table, so its edits reach the form only
    ''' through the table it returns.
    ''' </summary>
    Private Sub HyperLinkEditAttachment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HyperLinkEditAttachment.Click


        Dim attachmentInfo As New CheckAttachmentInfo


        attachmentInfo.intCompanyID = gSession.Companyid
        attachmentInfo.intRevTxnNo = g_intRevTxnNo
        attachmentInfo.strRevisionNo = txtRevision.Text.Trim()
        attachmentInfo.strType = "SARP"
        attachmentInfo.strTxnNo = g_strTxnNo

        attachmentInfo.TxnStatus = txtStatus.Text.Trim()
        attachmentInfo.dtAttachment = m_tmpdtOrgAttachment.Copy()
        attachmentInfo = XtraFrmAddAttachment.AddAttachment(attachmentInfo)


        ' If the dialog returns no table, the previous attachments are kept and bound again.
        If attachmentInfo.dtAttachment IsNot Nothing Then
            m_tmpdtOrgAttachment = attachmentInfo.dtAttachment.Copy()
        End If

        gSession.BindAttchment(HyperLinkEditAttachment, m_tmpdtOrgAttachment.Copy())

    End Sub
#End Region

#Region "Search Start"

    ''' <summary>
    ''' A null or blank choice is skipped. Any other choice refills the status options for that
    ''' search criterion.
    ''' </summary>
    Private Sub cbSearchBy_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSearchBy.EditValueChanged

        If cbSearchBy.EditValue Is Nothing Then
            Exit Sub
        End If

        If cbSearchBy.EditValue.ToString().Trim() = String.Empty Then
            Exit Sub
        End If

        FillStatusAccordingToSearch(cbSearchBy.EditValue.ToString)

    End Sub

    Private Sub btnAdvSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdvSearch.Click
        ShowAdvancedSearch(sender)
    End Sub

#End Region

    ''' <summary>
    ''' Shows a print preview of the loaded revision. Both paths reset the cursor, and the failure
    ''' path does so before the error box appears.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        If g_intRevTxnNo = -1 Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim prtSetting As New clsPreviewSetting

        If prtSetting.PrintPrevieweStockCardReport(clsPreviewSetting.ReportTypeEnum.SalesReceivePayment, g_intRevTxnNo.ToString(), LookAndFeel) = False Then
            Me.Cursor = Cursors.Default
            XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_COM_PRINT_FAILED, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds an empty table named MASTER that holds only the attachment column layout. All columns
    ''' are untyped strings and the table has no rows.
    ''' </summary>
    Private Function CheckAttachmentData() As DataSet

        Dim _dsMaster As New DataSet()

        _dsMaster.Tables.Add("MASTER")

        _dsMaster.Tables(0).Columns.Add("REFNO")
        _dsMaster.Tables(0).Columns.Add("REFNO2")
        _dsMaster.Tables(0).Columns.Add("REFNO3")
        _dsMaster.Tables(0).Columns.Add("REFNO4")
        _dsMaster.Tables(0).Columns.Add("REFNO5")

        _dsMaster.Tables(0).Columns.Add("FILENAME")
        _dsMaster.Tables(0).Columns.Add("FILEPATH")
        _dsMaster.Tables(0).Columns.Add("PROPERTY")
        _dsMaster.Tables(0).Columns.Add("USERID")
        _dsMaster.Tables(0).Columns.Add("USERDATE")
        _dsMaster.Tables(0).Columns.Add("REMARKS")
        _dsMaster.Tables(0).Columns.Add("VERSION")
        _dsMaster.Tables(0).Columns.Add("ATTACHMENTID")

        _dsMaster.Tables(0).Columns.Add("STATUS")
        _dsMaster.Tables(0).Columns.Add("ISLATEST")
        _dsMaster.Tables(0).Columns.Add("ISTOBEDELETED")
        _dsMaster.Tables(0).Columns.Add("ISDELETED")
        Return _dsMaster

    End Function


    ''' <summary>
    ''' Replaces every row in the caller's first table with one row of header fields taken from the
    ''' form. That table must already have these column names. EditValue must be set for Customer,
    ''' because ToString is called on it. The same DataSet that was passed in is returned.
    ''' </summary>
    Private Function GenerateMasterData(ByRef _dsMaster As DataSet) As DataSet

        _dsMaster.Tables(0).Rows.Clear()

        Dim dr As DataRow

        With _dsMaster.Tables(0)

            dr = .NewRow

            dr("Customer") = glkCustomer.EditValue.ToString()
            dr("BillTo") = MemoBillTo.Text.Trim()
            dr("CustTelNo") = txtCustTelNo.Text.Trim()
            dr("CustFaxNo") = txtFaxNo.Text.Trim()
            dr("CPerson") = cboAttentionTo.Text.Trim()
            dr("Remark") = MemoRemark.Text.Trim()
            dr("txtNetAmount") = txtNetAmount.Text.Trim()

            .Rows.Add(dr)

        End With

        Return _dsMaster


    End Function

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        ' The choice is read from cmbSearchBy, which is a different control from cbSearchBy
        ' handled above.
        Dim strSel As String = cmbSearchBy.EditValue.ToString()

        If strSel = "Date" Then

        End If
    End Sub


    ''' <summary>
    ''' Only the change to ticked is checked, so unticking is always allowed. With a receive amount
    ''' of 0, the message appears and e.Cancel keeps the box unticked.
    ''' </summary>
    Private Sub RepCheck_EditValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles RepCheck.EditValueChanging
        If Object.Equals(e.NewValue, RepCheck.ValueChecked) Then
            If GetDouble(txtReceiveAmt.EditValue) <= 0 Then
                XtraMessageBox.Show(LookAndFeel, "<size=10>Invalid Receive Amount.</size>", My.Resources.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtReceiveAmt.Focus()
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Entering the amount field before a customer is chosen shows a warning and sends focus back
    ''' to the customer lookup.
    ''' </summary>
    Private Sub txtReceiveAmt_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReceiveAmt.Enter
        If GetString(glkCustomer.EditValue).Trim() = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_SELECTED_CUSTOMER, My.Resources.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            glkCustomer.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Edits the focused row's Description in the more-description dialog and writes the text back
    ''' only if the dialog was not canceled.
    ''' </summary>
    Private Sub RepMoreDesc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepMoreDesc.Click
        If gv.IsValidRowHandle(gv.FocusedRowHandle) Then
            Dim resultMoreDesc As New clsResultAddMoreDesc
            resultMoreDesc.strPreviousDesc = GetString(gv.GetRowCellValue(gv.FocusedRowHandle, "Description"))
            resultMoreDesc = clsAddMoreDesc.AddMoreDesc(resultMoreDesc)
            If resultMoreDesc.Canceled = False Then
                gv.SetRowCellValue(gv.FocusedRowHandle, "Description", resultMoreDesc.strMoreDesc)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Edit mode needs the privilege code "EDTSD". Without it, the screen mode and the controls
    ''' stay as they were.
    ''' </summary>
    Private Sub cmdEditDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditDoc.Click
        If gSession.UserInfo.IsPrivilegesCodeAllowed("EDTSD") Then
            m_ScreenMode = ScreenMode.Edit
            EnableControl("EDIT")
        Else
            XtraMessageBox.Show(LookAndFeel, "<size=10>You do not have any permission to edit the transaction.</size>", My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' When the dock manager loads, the panel layout is restored for this form's name, the current
    ''' user and the company.
    ''' </summary>
    Private Sub DockManager1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles DockManager1.Load
        gSession.RestoreFromRegistry(DockPanel1, Me.Name, gSession.UserInfo.UserID, gSession.Companyid)
    End Sub
End Class

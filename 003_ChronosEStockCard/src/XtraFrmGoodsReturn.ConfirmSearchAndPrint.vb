' Confirms a goods-return transaction and handles the form's search, serial-scan, attachment,
' print and non-inventory grid events. Confirmation runs in a fixed order: VerifyInput, then an
' over-return check on each serial row in gv, then a check that the current revision is still
' open. Only then is the return posted and, for a positive amount, a supplier statement entry
' added. The shared field intCurRevTxnNo acts as a gate, so confirm and print do nothing while it
' is -1. Serial numbers picked singly or through the multi-scan search both reach the grid through
' AddRecordIntoGridBySerial, each with its own WHERE clause.
Imports Chronos.EStockCard.Common
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Helpers
Imports DevExpress.XtraGrid.Views.Layout
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.Xpo


Partial Public Class XtraFrmGoodsReturn
    Inherits DevExpress.XtraEditors.XtraForm



#Region "Common Function"

    ''' <summary>
    ''' Returns 0 when the form input passes and no serial row in gv would over-return, and -1
    ''' otherwise. The first failing row shows an error and ends the scan. Each row's supplier code,
    ''' serial number and RECEIVEQTY are checked with the company ID, so an empty grid yields 0 once
    ''' VerifyInput succeeds.
    ''' </summary>
    Protected Function VerifyConfirm() As Integer
        Dim intResult As Integer = 0

        ' A negative result from VerifyInput ends the check before any grid row is examined.
        If VerifyInput() < 0 Then
            Return -1
        End If

        Dim blnOk As Boolean = False
        For i As Integer = 0 To gv.RowCount - 1

            Dim objClsGR As New clsNewGoodsReceiving(g_objMigration)

            If objClsGR.IsSerialNoOverReturn(GetString(gv.GetRowCellValue(i, "SUPPLIERCODE")).Trim, GetString(gv.GetRowCellValue(i, "SERIALNO")), GetDouble(gv.GetRowCellValue(i, "RECEIVEQTY")), g_intCompanyID) Then '* Check if over return
                XtraMessageBox.Show(LookAndFeel, "Serial Number Over Return.", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return -1
            End If

        Next

        Return intResult

    End Function

    ''' <summary>
    ''' Posts the loaded revision as confirmed. The revision guard and VerifyConfirm run before any
    ''' database confirm, so a failing grid never reaches ConfirmTxn. The supplier statement is
    ''' written only after ConfirmTxn reports True.
    ''' </summary>
    Protected Sub ConfirmTxn()

        If intCurRevTxnNo = -1 Then
            Return
        End If

        If VerifyConfirm() < 0 Then
            Return
        End If

        ' The revision may have been loaded well before confirming. If the store no longer reports
        ' it open, nothing is posted and the user is pointed to another revision.
        If clsNewGoodsReturn.IsGoodsReturnStillOpen(g_objMigration, intCurRevTxnNo) = False Then
            XtraMessageBox.Show(LookAndFeel, "This record is no longer available in selected revision. Please select the other revision to view the remaining record.", My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' Carries the original transaction number together with the revision number, so the
        ' confirm targets one specific revision. The operation task code is looked up from its
        ' description text for the current company.
        Dim ConfirmInfo As New ConfirmInfo
        ConfirmInfo.strTxnNo = strOriTxnNo
        ConfirmInfo.intRevTxnNo = intCurRevTxnNo
        ConfirmInfo.strType = Txn.GoodReturn
        ConfirmInfo.UserID = g_usrLogin.UserID
        ConfirmInfo.intCompanyID = g_intCompanyID
        ConfirmInfo.strOperationTask = GetTxnTaskCodeFromDesc(g_objMigration, g_intCompanyID, "Confirm Goods Return", True)

        Dim objClassGoodsReturn As New clsNewGoodsReturn(g_objMigration)
        If objClassGoodsReturn.ConfirmTxn(ConfirmInfo) = True Then

            ' A statement line is added only for a positive return amount, and zero or negative
            ' amounts are skipped. The amount goes in the second of the three numeric arguments.
            ' For example, a return of 150.00 passes (0.0, 150.00, 0.0) against the transaction
            ' number in txtTxnNo.
            If GetDouble(txtReturnAmount.EditValue) > 0 Then
                AddSupplierStatement(g_objMigration.DBConnection, GetString(glkSupplier.EditValue), 0.0, GetDouble(txtReturnAmount.EditValue), 0.0, txtTxnNo.Text, "Goods Return Document", True, False)
            End If

            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_CONFIRM_OKAY, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' EnableControl is driven by the status text, so the status must be set to Confirm
            ' before it is called.
            txtStatus.Text = TxnStatus.Confirm
            EnableControl(txtStatus.Text)

            UpdateBackTOLHSList()

            objClassGoodsReturn = Nothing
            PopulateConvertToInfo()
        Else
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_CONFIRM_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

#End Region

    ''' <summary>
    ''' When the revision box validates with text, the entered revision number is looked up for the
    ''' same original transaction. The revision is identified by strRevisionNo, with intRevTxnNo
    ''' left at -1.
    ''' </summary>
    Private Sub txtRevision_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRevision.Validated
        If txtRevision.Text.Trim <> String.Empty Then
            Dim objcheckrevisioninfo As New CheckRevisionInfo
            objcheckrevisioninfo.intCompanyID = g_intCompanyID
            objcheckrevisioninfo.intRevTxnNo = -1
            objcheckrevisioninfo.strTxnNo = strOriTxnNo
            objcheckrevisioninfo.strRevisionNo = txtRevision.Text.Trim
            objcheckrevisioninfo.strType = Txn.GoodReturn
            GetRevision(objcheckrevisioninfo)
        End If
    End Sub

    ''' <summary>
    ''' The attachment dialog works on a copy of dtAttachmentList, so the form's list is replaced
    ''' only when the dialog returns a table. A Nothing table leaves the current list as it is. The
    ''' hyperlink is refreshed from a further copy either way.
    ''' </summary>
    Private Sub HyperLinkEditAttachment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HyperLinkEditAttachment.Click

        Dim objcheckattachmentinfo As New CheckAttachmentInfo
        objcheckattachmentinfo.intCompanyID = g_intCompanyID
        objcheckattachmentinfo.intRevTxnNo = intCurRevTxnNo
        objcheckattachmentinfo.strRevisionNo = txtRevision.Text.Trim
        objcheckattachmentinfo.strType = Txn.GoodReturn
        objcheckattachmentinfo.strTxnNo = strOriTxnNo
        objcheckattachmentinfo.TxnStatus = txtStatus.Text.Trim
        objcheckattachmentinfo.dtAttachment = dtAttachmentList.Copy
        objcheckattachmentinfo = XtraFrmAddAttachment.AddAttachment(objcheckattachmentinfo)
        If Not objcheckattachmentinfo.dtAttachment Is Nothing Then
            dtAttachmentList = objcheckattachmentinfo.dtAttachment.Copy()
        End If

        UpdateCustomHyperLinkEdit(HyperLinkEditAttachment, dtAttachmentList.Copy)
    End Sub

    Private Sub cmbSearchBy_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSearchBy.EditValueChanged

        ' A Nothing or blank selection leaves the status filter unchanged.
        If cmbSearchBy.EditValue Is Nothing Then Exit Sub
        If cmbSearchBy.EditValue.ToString.Trim = String.Empty Then Exit Sub


        FillStatusAccordingToSearch(cmbSearchBy.EditValue.ToString)
    End Sub

    Private Sub glkSerial_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles glkSerial.EditValueChanged
        If glkSerial.EditValue IsNot Nothing Then
            If glkSerial.EditValue.ToString.Trim <> String.Empty Then

                ' Adds the chosen serial using a WHERE clause that matches that serial and only
                ' rows whose received quantity is above zero.
                AddRecordIntoGridBySerial(" WHERE SERIALNO = " & PrepareSQLString(glkSerial.EditValue.ToString) & " AND RECEIVEQTY > 0 ")
                ' Clearing to Nothing and then to an empty string re-raises this handler twice,
                ' but the Nothing and blank checks stop both calls. The editor is then ready for
                ' the next pick.
                glkSerial.EditValue = Nothing
                glkSerial.EditValue = String.Empty
            End If
        End If
    End Sub

    ''' <summary>
    ''' With one code returned, the lookup's NullText shows it. With several, it shows the first
    ''' followed by " + more..", so picking three serials shows the first code plus that suffix.
    ''' EditValue is set to Nothing so that NullText is what appears. Rows are then added through
    ''' the search's own WHERE clause.
    ''' </summary>
    Private Sub cmdMultiScan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMultiScan.Click
        Dim objSearchRecordResult As SearchRecordResult

        objSearchRecordResult = XtraFrmCommonSearch.SearchRecordResults("SERIAL", "SearchAvailableSerialNo", True)

        If objSearchRecordResult.bStatus = True Then
            If objSearchRecordResult.arrCode.Count = 1 Then
                glkSerial.EditValue = Nothing
                glkSerial.Properties.NullText = objSearchRecordResult.arrCode(0).ToString
            ElseIf objSearchRecordResult.arrCode.Count > 1 Then
                glkSerial.EditValue = Nothing
                glkSerial.Properties.NullText = objSearchRecordResult.arrCode(0).ToString & " + more.."
            End If


            AddRecordIntoGridBySerial(objSearchRecordResult.strWhereClause)
        End If

    End Sub

    Private Sub cmdASearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdASearch.Click
        ShowAdvancedSearch(sender)
    End Sub

    ''' <summary>
    ''' Seeds objResult with the current GRN-number and supplier filters, then shows the advanced
    ''' search. On a non-cancelled result it writes the choices back and runs the normal search, so
    ''' both search paths share cmdSearch_Click.
    ''' </summary>
    Protected Sub ShowAdvancedSearch(ByVal Sender As Object)
        objResult.PONO = GetString(txtSearchGrnNo.EditValue)
        objResult.SupplierCode = GetString(glkSearchSupplier.EditValue)

        objResult = XtraFrmAdvancedSearchP.ShowAdvancdSearch(objResult)
        If objResult.Canceled = False Then
            txtSearchGrnNo.EditValue = objResult.PONO
            glkSearchSupplier.EditValue = objResult.SupplierCode
            cmdSearch_Click(Sender, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Previews the report for the loaded revision by its internal revision number. On failure the
    ''' wait cursor is restored before the error message is shown.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Click

        If intCurRevTxnNo = -1 Then
            Return
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim objclsPreviewSetting As New clsPreviewSetting

        If objclsPreviewSetting.PrintPrevieweStockCardReport(clsPreviewSetting.ReportTypeEnum.GoodsReturn, intCurRevTxnNo.ToString, Me.LookAndFeel) = False Then
            Me.Cursor = Cursors.Default
            XtraMessageBox.Show(LookAndFeel, My.Resources.String_Preview_Report_Failed, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Builds a single-table dataset with eight string header columns and no rows. AddMasterDataset
    ''' fills it later.
    ''' </summary>
    Private Function CreateMasterDataset() As DataSet

        Dim myDs As New DataSet

        myDs.Tables.Add("TEMP_MASTER")
        myDs.Tables(0).Columns.Add("HEADER_1")
        myDs.Tables(0).Columns.Add("HEADER_2")
        myDs.Tables(0).Columns.Add("HEADER_3")
        myDs.Tables(0).Columns.Add("HEADER_4")
        myDs.Tables(0).Columns.Add("HEADER_5")
        myDs.Tables(0).Columns.Add("HEADER_6")
        myDs.Tables(0).Columns.Add("HEADER_7")
        myDs.Tables(0).Columns.Add("HEADER_8")

        Return myDs

    End Function

    ''' <summary>
    ''' Clears any earlier row so the table holds exactly one header row. The row is filled in
    ''' HEADER_1 to HEADER_8 order from the supplier address, phone, fax, attention, remark,
    ''' supplier code, PO number and transaction number. The same dataset is changed in place and
    ''' also returned.
    ''' </summary>
    Private Function AddMasterDataset(ByRef myDs As DataSet) As DataSet


        myDs.Tables(0).Rows.Clear()

        Dim objRow As DataRow
        With myDs.Tables(0)
            objRow = .NewRow
            objRow("HEADER_1") = MemoAddress.Text.Trim
            objRow("HEADER_2") = txtSuppTelNo.Text.Trim
            objRow("HEADER_3") = txtFaxNo.Text.Trim
            objRow("HEADER_4") = cboAttentionTo.Text.Trim
            objRow("HEADER_5") = MemoRemark.Text.Trim
            objRow("HEADER_6") = glkSupplier.EditValue.ToString
            objRow("HEADER_7") = txtPoNo.Text.Trim
            objRow("HEADER_8") = txtTxnNo.Text.Trim
            .Rows.Add(objRow)
        End With

        Return myDs

    End Function

    ''' <summary>
    ''' Only the NONIVRETURNQTY column is checked, and blank or non-numeric input passes through
    ''' here untouched. A negative value is flagged. The value is then checked against the balance
    ''' for the row's supplier and non-inventory code.
    ''' </summary>
    Private Sub gvNonInventory_ValidatingEditor(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles gvNonInventory.ValidatingEditor
        If gvNonInventory.FocusedColumn Is Nothing Then Return

        If gvNonInventory.FocusedColumn.FieldName = "NONIVRETURNQTY" Then


            If e.Value Is Nothing Then Exit Sub
            If e.Value.ToString.Trim = String.Empty Then Exit Sub

            If IsNumeric(e.Value) = False Then
                Exit Sub
            End If

            If CDbl(e.Value) < 0 Then
                e.ErrorText = My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC
                e.Valid = False
            End If

            Dim objClsGR As New clsNewGoodsReceiving(g_objMigration)
            Dim strSupplier As String = GetString(gvNonInventory.GetFocusedRowCellValue("SUPPLIERCODE")).Trim

            If objClsGR.IsNonInventoryOverReturn(strSupplier, GetString(gvNonInventory.GetFocusedRowCellValue("NONINVENTORYCODE")), GetDouble(e.Value), g_intCompanyID) Then
                e.ErrorText = "This Return Quantity over balance Quantity"
                e.Valid = False

            End If

        End If


    End Sub

    Private Sub RepDeleteNonInventory_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls. _
   ButtonPressedEventArgs) Handles RepDeleteNonInventory.ButtonClick

        RemoveNonInventoryRecordFromListByRowHandle()

    End Sub

    ''' <summary>
    ''' Deletes the focused row's DataRow and skips negative handles such as the new-item row or
    ''' group rows. DataRow.Delete marks a loaded row as Deleted, while a row added since the last
    ''' AcceptChanges is removed outright.
    ''' </summary>
    Protected Sub RemoveNonInventoryRecordFromListByRowHandle()

        Dim intRowhandle As Integer = -1
        intRowhandle = gvNonInventory.FocusedRowHandle

        If intRowhandle >= 0 Then

            Dim rowItem As DataRow = (TryCast(gvNonInventory, ColumnView)).GetDataRow(intRowhandle)
            rowItem.Delete()

        End If


    End Sub

    ''' <summary>
    ''' Opens the description dialog seeded with the focused row's REMARK2 text. Unless the dialog
    ''' is cancelled, the result is written to REMARK.
    ''' </summary>
    Private Sub RepMoreDesc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepMoreDesc.Click

        If gv.IsValidRowHandle(gv.FocusedRowHandle) = False Then
            Return
        End If

        Dim objResult As New clsResultAddMoreDesc
        objResult.strPreviousDesc = GetString(gv.GetRowCellValue(gv.FocusedRowHandle, "REMARK2"))

        objResult = AddMoreDesc(objResult)
        If objResult.Canceled Then
            Return
        End If

        gv.SetRowCellValue(gv.FocusedRowHandle, "REMARK", objResult.strMoreDesc)

    End Sub


    ''' <summary>
    ''' Works like the inventory version but uses gvNonInventory, reading REMARK2 and writing the
    ''' result to NONIVREMARK.
    ''' </summary>
    Private Sub RepNonMoreDesc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepNonMoreDesc.Click

        If gvNonInventory.IsValidRowHandle(gvNonInventory.FocusedRowHandle) = False Then
            Return
        End If

        Dim objResult As New clsResultAddMoreDesc
        objResult.strPreviousDesc = GetString(gvNonInventory.GetRowCellValue(gvNonInventory.FocusedRowHandle, "REMARK2"))

        objResult = AddMoreDesc(objResult)
        If objResult.Canceled Then
            Return
        End If

        gvNonInventory.SetRowCellValue(gvNonInventory.FocusedRowHandle, "NONIVREMARK", objResult.strMoreDesc)

    End Sub

    ''' <summary>
    ''' When the sender is a grid lookup bound to an XPServerCollectionSource, that source is
    ''' reloaded first. The supplier lookup must then hold a non-blank value, or an error is shown
    ''' and focus returns to it.
    ''' </summary>
    Private Sub ValidateSupplierSelected(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf (sender) Is GridLookUpEdit Then
            If CType(sender, GridLookUpEdit).Properties.DataSource IsNot Nothing Then
                If TypeOf (CType(sender, GridLookUpEdit).Properties.DataSource) Is XPServerCollectionSource Then

                    Dim objXPS As XPServerCollectionSource = CType(CType(sender, GridLookUpEdit).Properties.DataSource, XPServerCollectionSource)
                    objXPS.Reload()
                End If
            End If
        End If

        If glkSupplier.EditValue Is Nothing Then
            XtraMessageBox.Show(LookAndFeel, "Invalid Supplier Code.", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkSupplier.Focus()
            Exit Sub
        Else
            If glkSupplier.EditValue.ToString.Trim = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, "Invalid Supplier Code.", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                glkSupplier.Focus()
                Exit Sub
            End If

        End If


    End Sub

    ''' <summary>
    ''' Switching to edit mode needs the EditTxnDoc privilege. Without it, the screen mode is left
    ''' as it was.
    ''' </summary>
    Private Sub cmdEditDoc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEditDoc.Click

        If g_usrLogin.IsPrivilegesCodeAllowed("EditTxnDoc") = False Then
            XtraMessageBox.Show(LookAndFeel, "Access Denied. Only user having edit transaction document right is allowed.", My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        m_ScreenMode = ScreenMode.Edit
        EnableControl("Edit")

    End Sub

    ''' <summary>
    ''' Saves the search dock panel's layout under the form name, user and company when the dock
    ''' manager loads.
    ''' </summary>
    Private Sub DockManager1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles DockManager1.Load
        SaveUserScreenLayout(DockPanelSearch, Me.Name, g_usrLogin.UserID, g_intCompanyID)
    End Sub


End Class

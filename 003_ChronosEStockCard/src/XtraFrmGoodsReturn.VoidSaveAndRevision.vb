' Backs the goods return form's list, void, save, validation and revision actions.
' GetGoodsReturnDetail turns the filter controls and the optional advanced search into criteria,
' reloads dsList and binds it to the transaction list. A click on a list row loads either a goods
' receiving record for conversion or a saved return, depending on the search mode. GetRevision
' builds a row from dsList's first table, so the list must be loaded before a revision is
' switched. VerifyInput returns 0 when every check passes and -1 at the first failure, after
' showing a message and focusing the control at fault.
Imports System.Text
Imports System.ServiceProcess


Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.Utils
Imports DevExpress.XtraGrid

Imports System.Data.SqlServerCe



Imports DevExpress.XtraGrid.Views.Base


Partial Public Class XtraFrmGoodsReturn
    Inherits DevExpress.XtraEditors.XtraForm

    Protected Sub GetGoodsReturnDetail(ByVal Sender As Object)

        ' Each blank or unset filter becomes an empty string, so the criteria never carry Nothing
        ' for these four fields.
        Dim objInfo As New clsNewGoodsReturn.SearchGoodsReturnCriteria

        If glkGReturnNo.EditValue IsNot Nothing AndAlso glkGReturnNo.EditValue.ToString.Trim <> String.Empty Then
            objInfo.GReturnNo = glkGReturnNo.EditValue.ToString
        Else
            objInfo.GReturnNo = String.Empty
        End If

        If txtSearchGrnNo.Text.Trim <> String.Empty Then
            objInfo.PoNo = txtSearchGrnNo.Text.Trim
        Else
            objInfo.PoNo = String.Empty
        End If

        If glkSearchSupplier.EditValue IsNot Nothing AndAlso glkSearchSupplier.EditValue.ToString.Trim <> String.Empty Then
            objInfo.Supplier = glkSearchSupplier.EditValue.ToString
        Else
            objInfo.Supplier = String.Empty
        End If

        If cboStatus.EditValue IsNot Nothing AndAlso cboStatus.EditValue.ToString.Trim <> String.Empty Then
            objInfo.Status = cboStatus.EditValue.ToString
        Else
            objInfo.Status = String.Empty
        End If

        ' The advanced search is optional; when it is absent, the name, user and date fields of
        ' the criteria keep their defaults.
        If Me.objAdvanceSearch IsNot Nothing Then
            objInfo.SupplierName = Common.GetString(Me.objAdvanceSearch.SupplierName)
            objInfo.CreatorUser = Common.GetString(Me.objAdvanceSearch.CreatorUser)
            objInfo.ModUser = Common.GetString(Me.objAdvanceSearch.ModifiedUser)

            objInfo.TxnDateFrom = Me.objAdvanceSearch.TxnFromDate
            objInfo.TxnDateTo = Me.objAdvanceSearch.TxnToDate
        End If

        Dim clsTxn As New clsNewGoodsReturn(oDbAbstract)
        'Data source
        Dim dsTmp As DataSet = clsTxn.GetGoodsReturnDetail(intCompanyID, objInfo)
        ' The list is replaced only when the result holds the summary table; otherwise the grid
        ' keeps its previous rows.
        If dsTmp IsNot Nothing AndAlso dsTmp.Tables.Contains(TABLE_TXNMASTERSUMMARY) Then
            Me.dsList.Tables.Clear()
            ' The table is copied because a DataTable can belong to only one DataSet, and the
            ' source table still belongs to dsTmp.
            Me.dsList.Tables.Add(dsTmp.Tables(TABLE_TXNMASTERSUMMARY).Copy)
            Dim dvTmpView As DataView
            Dim objDVMgr As New DataViewManager(Me.dsList)
            dvTmpView = objDVMgr.CreateDataView(Me.dsList.Tables(TABLE_TXNMASTERSUMMARY))

            ' The binding is cleared before the new view is assigned, so the grid rebinds to the
            ' replaced table.
            gcTxnList.DataSource = Nothing
            gcTxnList.DataSource = dvTmpView

            GridViewTxnList.Columns(TYPE_DESC).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
            oCommon.AutoSetColWidth(Me.GridViewTxnList, oCommon.GetGridViewTxnListResourceFile, LoginUser.UserID, intCompanyID)
            GridViewTxnList.Columns(NO_OF_ITEMS).Caption = COLUMN_TOTAL_QTY

            ' The "no records" message appears only when a button started the search, so reloads
            ' from other callers stay silent.
            If TypeOf (Sender) Is SimpleButton AndAlso GridViewTxnList.RowCount = 0 Then

                DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, _
                                                           MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

        clsTxn = Nothing

        ' These column settings run even when no new table was bound, so they depend on the grid
        ' already having these columns.
        Me.GridViewTxnList.Columns(Me.TXN_NO).Visible = False
        Me.GridViewTxnList.Columns(Me.TXN_NO).OptionsColumn.ShowInCustomizationForm = False
        ' SortIndex 0 makes revision the first sort key, ahead of the TYPE_DESC sort applied on
        ' load.
        Me.GridViewTxnList.Columns(Me.REV_NO).SortIndex = 0

        Me.GridViewTxnList.Columns(Me.REV_NO).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending

    End Sub

    Private Sub cmdSupplierFil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSupplierFil.Click
        ' The search runs in single-select mode; the supplier changes only when it succeeds with
        ' exactly one code.
        Dim objResult As SearchRecordResult = XtraFrmCommonSearch.SearchRecordResults(SEARCH_TYPE_SUPPLIER, SEARCH_CAPTION_SUPPLIER, False)

        If objResult.bStatus AndAlso objResult.arrCode.Count = 1 Then
            Me.glkSupplier.EditValue = objResult.arrCode(0).ToString
            GetSelectedSuppllierInfo(objResult.arrCode(0).ToString)
        End If
    End Sub

    Private Sub HyperLinkAddMoreInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HyperLinkAddMoreInfo.Click
        Dim dsAddInfo As DataSet

        ' The dialog is given the current address set and the status text, and its result replaces
        ' dsAddress only when it has at least one row.
        dsAddInfo = XtraFrmCustAddMoreInfo.AddMoreInfo(Me.dsAddress, txtStatus.Text.Trim)

        If Not dsAddInfo Is Nothing AndAlso dsAddInfo.Tables.Count > 0 AndAlso _
        dsAddInfo.Tables(0).Rows.Count > 0 Then

            Me.dsAddress.Tables.Clear()
            Me.dsAddress.Tables.Add(dsAddInfo.Tables(0).Copy)

            ' The checkbox follows the first address row, and DBNull counts as unchecked. Setting
            ' it to Checked raises ChkShipSameBill_CheckStateChanged, which copies MemoAddress
            ' into the ship address of that row.
            If Not Convert.IsDBNull(Me.dsAddress.Tables(AddressList).Rows(0)(ShipSameBillAddr)) Then
                If Convert.ToBoolean(Me.dsAddress.Tables(AddressList).Rows(0)(ShipSameBillAddr)) Then
                    Me.ChkShipSameBill.CheckState = CheckState.Checked
                Else
                    Me.ChkShipSameBill.CheckState = CheckState.Unchecked
                End If
            Else
                Me.ChkShipSameBill.CheckState = CheckState.Unchecked
            End If
        End If

    End Sub

    Private Sub cmdVoid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVoid.Click
        Me.VoidTxn()
    End Sub

    Protected Sub VoidTxn()
        Dim Confirm As DialogResult

        ' Button2 makes No the default answer, so pressing Enter does not void.
        Confirm = DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_Confirm_Proceed_VOID, My.Resources.Msg_Title_QUES, _
             MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        If Confirm = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' A revision of -1 means no transaction is loaded; the void is then skipped without a
        ' message.
        If Me.intRevision <> -1 Then

            Dim objVoidInfo As New VoidInfo
            objVoidInfo.strTxnNo = Me.strTxnNo
            objVoidInfo.intRevTxnNo = Me.intRevision
            objVoidInfo.strType = GOODSRETURN
            Dim clsTxn As New clsNewGoodsReturn(oDbAbstract)

            If clsTxn.VoidTxn(objVoidInfo) Then

                DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_VOID_OKAY, _
                                                           My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' The status is set to void before EnableControl, which uses this text to decide
                ' which controls stay editable.
                Me.txtStatus.Text = STATUS_VOID

                Me.EnableControl(txtStatus.Text)

                Me.UpdateBackTOLHSList()

            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_VOID_FAILED, _
                                                           My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

        End If

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' A supplier statement entry for the return amount is posted only when the status is
        ' already saved, and before the save runs.
        If Me.txtStatus.Text = STATUS_SAVED Then
            Dim connection As SqlClient.SqlConnection = oDbAbstract.DBConnection

            Call PurchaseComm.AddSupplierStatement(connection, Common.GetString(Me.glkSupplier.EditValue), 0, Common.GetDouble(Me.txtReturnAmount.EditValue), 0, Me.txtTxnNo.Text, frm_GOODSRETURN, True, True)
        End If

        If IsSavedGoodsReturnOK() Then Exit Sub

    End Sub

    Protected Function VerifyInput() As Integer
        Dim intStatus As Integer = 0

        ' The checks run in order: supplier, currency, at least one row in either grid, refund
        ' limits, then each row. The first failure returns -1, so later checks are skipped.
        If Me.glkSupplier.Text.Trim = String.Empty Then
            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_ENTER_SUPPLIER, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.glkSupplier.Focus()
            Return (-1)
        End If

        If Me.glkCurrency.Text.Trim = String.Empty Then
            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_ENTER_CURRENCY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.glkCurrency.Focus()
            Return (-1)
        End If

        ' The form passes when one grid is empty as long as the other has rows; only both being
        ' empty fails.
        If Me.gv.RowCount = 0 And Me.gvNonInventory.RowCount = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_ENTER_AT_LEAST_ONE_VALID_INVENTORY_ITEM, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.glkSerial.Focus()
            Return (-1)
        End If


        ' Refund checks apply only when a PO number is entered and the return amount is above
        ' zero. For example, an amount of 0 skips both checks.
        If Me.txtPoNo.Text.Trim <> String.Empty Then
            If Common.GetDouble(Me.txtReturnAmount.EditValue) > 0 Then
                If Not clsNewGoodsReturn.IsGoodsReturnCanRefund(oDbAbstract, Me.txtPoNo.Text.Trim, intCompanyID, True) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_No_Amount_Can_Be_Refund, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.txtReturnAmount.Focus()
                    Return (-1)
                Else
                    ' Going over the current payment is a warning, not an error. Yes continues
                    ' validation, and No (the default) returns -1.
                    If clsNewGoodsReturn.IsGoodsReturnAmountMoreThanCurrentPay(oDbAbstract, Me.txtPoNo.Text.Trim, intCompanyID, Common.GetDouble(Me.txtReturnAmount.EditValue), True) Then
                        Dim answerResult As Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_RETURN_AMOUNT_MORE_THAN_CURRENT_PAY_VALUE, _
                                                                                                           My.Resources.Msg_Title_QUES, _
                                                                                                           MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                        If answerResult = Windows.Forms.DialogResult.No Then
                            Me.txtReturnAmount.Focus()
                            Return (-1)
                        End If
                    End If
                End If
            End If
        End If


        Dim intCount As Integer = 0

        For intCount = 0 To gv.RowCount - 1

            ' Each failing row gets the focus and a critical column error. A column's error is
            ' cleared when its check passes, so errors left from an earlier run do not remain.
            If (gv.GetRowCellValue(intCount, ITEM_CODE)).ToString = String.Empty Then

                DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_ENTER_ITEM_CODE, _
                                                           My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

                Me.gv.FocusedRowHandle = intCount
                gv.SelectRow(intCount)
                Me.gv.SetColumnError(Me.gv.Columns(COL_ITEM_CODE), My.Resources.msg_ENTER_ITEM_CODE, ErrorType.Critical)
                gv.Focus()
                Return (-1)
            Else
                Me.gv.SetColumnError(Me.gv.Columns(COL_ITEM_CODE), Nothing)
            End If

            If (gv.GetRowCellValue(intCount, ITEM_DESC)).ToString = String.Empty Then
                DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_ENTER_ITEM_DESC_VALUE_EMPTY, _
                                                           My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

                Me.gv.FocusedRowHandle = intCount
                gv.SelectRow(intCount)
                Me.gv.SetColumnError(Me.gv.Columns(COL_DESC), My.Resources.msg_ENTER_ITEM_DESC_VALUE_EMPTY, ErrorType.Critical)
                gv.Focus()
                Return (-1)

            ElseIf Common.GetDouble(gv.GetRowCellValue(intCount, REMARK_QTY)) <= 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, _
                                                           My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

                Me.gv.FocusedRowHandle = intCount
                gv.SelectRow(intCount)
                Me.gv.SetColumnError(Me.gv.Columns(REMARK_QTY), My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, ErrorType.Critical)
                gv.Focus()
                Return (-1)
            Else
                Me.gv.SetColumnError(Me.gv.Columns(COL_DESC), Nothing)
            End If

            If Me.gv.GetRowCellValue(intCount, COL_UOM).ToString = String.Empty Then

                DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_UOM_NOT_FOUND, _
                                                           My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

                Me.gv.FocusedRowHandle = intCount
                gv.SelectRow(intCount)
                Me.gv.SetColumnError(Me.gv.Columns(Col_RemarkUOM), My.Resources.Msg_UOM_NOT_FOUND, ErrorType.Critical)
                gv.Focus()
                Return (-1)
            Else
                Me.gv.SetColumnError(Me.gv.Columns(Col_RemarkUOM), Nothing)
            End If

        Next


        For intCount = 0 To gvNonInventory.RowCount - 1
            ' A non-inventory row fails only when its quantity reads as exactly zero. The second
            ' tab is selected so the user can see the flagged row.
            If Common.GetDouble(gvNonInventory.GetRowCellValue(intCount, COL_QTY)) = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_ENTER_REQUIRED_QTY, _
                                                           My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

                Me.gvNonInventory.FocusedRowHandle = intCount
                Me.gvNonInventory.SelectRow(intCount)
                Me.gvNonInventory.SetColumnError(Me.gvNonInventory.Columns(COL_QTY), My.Resources.Msg_ENTER_REQUIRED_QTY, ErrorType.Critical)
                Me.gvNonInventory.Focus()
                Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage2
                Return (-1)
            Else
                Me.gvNonInventory.SetColumnError(Me.gvNonInventory.Columns(COL_QTY), Nothing)
            End If
        Next
        Return intStatus
    End Function

    ''' <summary>
    ''' The handler is attached to the grid control, but the hit test uses the list view's
    ''' coordinates to find the row under the mouse.
    ''' </summary>
    Private Sub GridViewTxnList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gcTxnList.MouseDown

        Dim hitInfo As GridHitInfo

        hitInfo = GridViewTxnList.CalcHitInfo(e.X, e.Y)

        ' Group rows and areas outside the data rows have negative handles, so only real data rows
        ' go on.
        If hitInfo.RowHandle >= 0 Then ' Check if a data row 

            Dim dr As DataRow = Nothing
            dr = GridViewTxnList.GetDataRow(hitInfo.RowHandle)

            If dr IsNot Nothing Then
                Dim col_type As String = Me.cmbSearchBy.EditValue.ToString

                ' The search mode decides what a clicked row means. TXN_GR converts a goods
                ' receiving row into a return, TXN_GRT loads an existing return, and other modes
                ' do nothing.
                Select Case col_type
                    Case TXN_GR
                        GetConvertGoodsReceivingTxnToGoodsReturn(dr)

                    Case TXN_GRT
                        GetTxnMasterRow(dr)


                End Select


            End If
        End If

    End Sub


    Private Sub ChkShipSameBill_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkShipSameBill.CheckStateChanged
        If Me.ChkShipSameBill.CheckState = CheckState.Checked Then
            If Not Me.dsAddress Is Nothing AndAlso Me.dsAddress.Tables.Count > 0 AndAlso _
                Me.dsAddress.Tables(0).Rows.Count > 0 Then
                ' When the box is checked, the billing memo text is copied into the first address
                ' row as the ship address, and the flag is stored with it.
                Me.dsAddress.Tables(0).Rows(0)(Col_ShipAddress) = Me.MemoAddress.Text
                Me.dsAddress.Tables(0).Rows(0)(ShipSameBillAddr) = True
            End If
        ElseIf Me.ChkShipSameBill.CheckState = CheckState.Unchecked Then
            If Not Me.dsAddress Is Nothing AndAlso Me.dsAddress.Tables.Count > 0 AndAlso _
                         Me.dsAddress.Tables(0).Rows.Count > 0 Then
            End If

        End If
    End Sub

    Private Sub txtRevision_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtRevision.ButtonClick

        ' intRevTxnNo starts at -1; the revision viewer returns the chosen revision, which
        ' GetRevision then validates and loads.
        Dim _objInfo As New CheckRevisionInfo

        _objInfo.intCompanyID = intCompanyID
        _objInfo.intRevTxnNo = -1
        _objInfo.strTxnNo = Me.strTxnNo
        _objInfo.strRevisionNo = Me.txtRevision.Text.Trim
        _objInfo.strType = GOODSRETURN

        Dim objrevInfo As CheckRevisionInfo = XtraFrmViewRevision.ViewRevision(_objInfo)

        Me.GetRevision(objrevInfo)

    End Sub

    Protected Sub GetRevision(ByVal _RevisionInfo As CheckRevisionInfo)

        ' The comparison ignores case and surrounding spaces. Choosing the revision already shown
        ' does nothing.
        If _RevisionInfo.strRevisionNo.ToUpper.Trim.Equals(Me.revision_no.ToUpper.Trim) Then
            Exit Sub
        End If

        Dim clsSalesTxn As New SalesComm(oDbAbstract)

        ' An invalid revision leaves the form unchanged.
        If clsSalesTxn.IsValidRevision(_RevisionInfo) = False Then
            _RevisionInfo = Nothing
            clsSalesTxn = Nothing
            Exit Sub
        End If

        Dim newRow As DataRow
        ' The row uses dsList's first table for its schema but is never added to it. It carries
        ' only the transaction and revision numbers, the same shape as a clicked list row, so
        ' GetTxnMasterRow can load it the same way.
        newRow = Me.dsList.Tables(0).NewRow
        newRow(TXN_NO) = Me.strTxnNo
        newRow(REV_NO) = _RevisionInfo.intRevTxnNo

        Me.GetTxnMasterRow(newRow)

        newRow = Nothing

        ' Only the latest revision keeps the controls that match the current status; any older
        ' revision is shown with STATUS_OLDREV.
        If clsSalesTxn.IsLatestRevision(_RevisionInfo) Then
            EnableControl(txtStatus.Text)
        Else
            EnableControl(STATUS_OLDREV)
        End If

        _RevisionInfo = Nothing

        clsSalesTxn = Nothing


    End Sub

    Private Sub cmdConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConfirm.Click
        ConfirmTxn()
    End Sub

    Protected Sub PopulateConvertToInfo()
        ' This return is recorded as the source of a conversion. ToType is left empty here, so the
        ' caller must set the target type.
        ConvertDbInfo.StrPONO = txtPoNo.Text.Trim
        ConvertDbInfo.FromTxnNo = txtTxnNo.Text.Trim
        ConvertDbInfo.FromRevNo = intRevision
        ConvertDbInfo.FromType = GOODSRETURN
        ConvertDbInfo.ToType = ""
    End Sub

End Class

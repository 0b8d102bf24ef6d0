' Handles the goods receiving form's supplier pick, ship-same-as-bill toggle, voiding, pre-save
' validation, revision browsing and conversion setup. Supplier search and clicks in the
' transaction list hand off to GetSelectedSuppllierInfo, FillLookupGRNPO, GetTxnMasterRow or
' GetConvertPurchaseOrderTxnToGoodsReceiving. VerifyInput walks both detail grids and stops at the
' first failing check. The dataset dsGR is shared: the more-info dialog replaces its table, and
' the ship-same-bill checkbox writes the bill code and flag into its first row. Voiding and
' revision loading rely on mstrTxnNo and mintRevNo describing the loaded transaction, and both end
' by resetting controls through EnableControl.
Imports DevExpress.XtraEditors
Imports Chronos.SysCode.BL.clsPurchase
Imports Chronos.SysCode.BL.clsSales
Imports Chronos.SysCode.BL.clsNewGoodsReceiving
Partial Public Class XtraFrmGoodsReceiving
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variable"

    ''' <summary>
    ''' Only its first table's schema is used here, by GetRevision, so it must be loaded before a
    ''' revision is picked.
    ''' </summary>
    Dim dsItemDetail As DataSet
    ''' <summary>
    ''' Shared conversion descriptor, refilled from the form by PopulateConvertToInfo.
    ''' </summary>
    Dim srConvert As New PurchaseModuleConvertToInfo
    ''' <summary>
    ''' Billing value that ChkShipSameBill copies into the bill code column, and the value it
    ''' compares against when unticked.
    ''' </summary>
    Dim msBillingAddr As String
    ''' <summary>
    ''' Names of extra detail columns that VerifyInput requires to be non-blank on rows without an
    ''' item code.
    ''' </summary>
    Dim alCurrentSelectedColumn As New ArrayList

#End Region

#Region "Controls"

#End Region

#Region "Event"

    Private  Sub cmdSupplierFil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSupplierFil.Click
        Dim objSearchReturn As SearchRecordResult = XtraFrmCommonSearch.SearchRecordResults(SearchType.SearchSupplier, SearchType.SearchSupplierCode, False)
        ' Only a search returning exactly one code is applied; a cancel or a multi-selection
        ' leaves the supplier as it was.
        If objSearchReturn.bStatus AndAlso objSearchReturn.arrCode.Count = 1 Then
            glkSupplier.EditValue = objSearchReturn.arrCode(0).ToString
            ' The lookup is set first, then supplier details load, then the GRN/PO lookup is
            ' filled for that same code.
            GetSelectedSuppllierInfo(objSearchReturn.arrCode(0).ToString)
            FillLookupGRNPO(objSearchReturn.arrCode(0).ToString)
        End If
    End Sub

    Private  Sub HyperLinkAddMoreInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HyperLinkAddMoreInfo.Click
        Dim dsAddMoreInfo As DataSet = XtraFrmCustAddMoreInfo.AddMoreInfo(dsGR, txtStatus.Text)
        If Not dsAddMoreInfo Is Nothing AndAlso dsAddMoreInfo.Tables.Count > 0 AndAlso dsAddMoreInfo.Tables(0).Rows.Count > 0 Then
            ' The dialog's first table replaces every table in dsGR, so earlier header edits
            ' survive only if the dialog returned them.
            dsGR.Tables.Clear()
            dsGR.Tables.Add(dsAddMoreInfo.Tables(0).Copy)
            ' Setting CheckState fires ChkShipSameBill_CheckStateChanged, which writes the bill
            ' code and flag back into this new row.
            If Not Convert.IsDBNull(dsGR.Tables(TABLE_GR).Rows(0).Item(COL_IS_SHIP_SAME_BILL)) Then
                If Convert.ToBoolean(dsGR.Tables(TABLE_GR).Rows(0).Item(COL_IS_SHIP_SAME_BILL)) Then
                    ChkShipSameBill.CheckState = CheckState.Checked
                Else
                    ChkShipSameBill.CheckState = CheckState.Unchecked
                End If
            Else
                ChkShipSameBill.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub

    Private  Sub cmdVoid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVoid.Click
        VoidTxn()
    End Sub

    Protected Sub VoidTxn()
        ' Button2 (No) is the default, so pressing Enter cancels the void.
        If XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_VOIDREQ, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' With mintRevNo at -1 nothing is voided and no message follows the confirmation.
        If mintRevNo <> -1 Then
            Dim c As clsNewGoodsReceiving
            Dim iVoidInfo As New VoidInfo()
            iVoidInfo.strTxnNo = mstrTxnNo
            iVoidInfo.intRevTxnNo = mintRevNo
            iVoidInfo.strType = My.Resources.Doc_Type_GoodsReceiving
            c = New clsNewGoodsReceiving(gc_conChronos)
            If c.VoidTxn(iVoidInfo) Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_VOID_OKAY, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' After a successful void, the status text drives EnableControl and the refreshed
                ' left-hand list.
                txtStatus.Text = TxnStatus.Void.ToString
                EnableControl(txtStatus.Text)
                UpdateBackTOLHSList()
            Else
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_VOID_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information) ' commonvoid failed
            End If
        End If
    End Sub

    Private  Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If IsSavedGoodsReceivingOK() Then Exit Sub
    End Sub

    ''' <summary>
    ''' Returns StatusCode.Err at the first failure, after showing a message and focusing the
    ''' offending control; StatusCode.OK only when every check passes.
    ''' </summary>
    Protected Function VerifyInput() As Integer
        Dim intReturn As Integer = StatusCode.OK

        If (glkSupplier.Text.Trim() = String.Empty) Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_Sup_Required, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkSupplier.Focus()
            Return StatusCode.Err
        End If

        If txtSuppDoNO.Text.Trim() = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.msg_SuppDODate_Required, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtSuppDoNO.Focus()
            Return StatusCode.Err
        End If

        ' An entry in either grid is enough; both grids empty fails.
        If gv.RowCount = 0 And gvNonInventory.RowCount = 0 Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.msg_ENTER_ITEM_CODE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.glkItem.Focus()
            Return StatusCode.Err
        End If


        ' Rows with a non-empty item code are not examined by this loop. Only rows without an item
        ' code are checked, and these must carry description 2, a quantity, a UOM and every
        ' selected column. A DBNull cell reads as empty through ToString.
        For intRowIndex As Integer = 0 To gv.RowCount - 1
            If gv.GetRowCellValue(intRowIndex, TXN_DETAIL_COL_ITEM_CODE).ToString = String.Empty Then
                ' Example: row 0 has no item code, description 2 "Freight", quantity 5, empty UOM;
                ' description and quantity pass and clear their column errors, then the UOM check
                ' fails, marks COL_UOM, switches to the first tab and returns Err.
                If gv.GetRowCellValue(intRowIndex, TXN_DETAIL_COL_DESCRIPTION_2).ToString = String.Empty Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.msg_ENTER_ITEM_CODE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    gv.FocusedRowHandle = intRowIndex
                    gv.SelectRow(intRowIndex)
                    gv.SetColumnError(gv.Columns(COL_ITEM_CODE), My.Resources.msg_ENTER_ITEM_CODE, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                    gv.Focus()
                    XtraTabControl1.SelectedTabPage = XtraTabPage1
                    Return StatusCode.Err
                Else
                    ' Column errors are per column, not per row, so a passing row clears any mark
                    ' left by an earlier run.
                    gv.SetColumnError(gv.Columns(COL_ITEM_CODE), vbNullString)
                End If

                If gv.GetRowCellValue(intRowIndex, TXN_DETAIL_COL_QUANTITY).ToString = String.Empty Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_ENTER_REQUIRED_QTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    gv.FocusedRowHandle = intRowIndex
                    gv.SelectRow(intRowIndex)
                    gv.SetColumnError(gv.Columns(COL_QTY), My.Resources.Msg_ENTER_REQUIRED_QTY, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                    gv.Focus()
                    XtraTabControl1.SelectedTabPage = XtraTabPage1
                    Return StatusCode.Err
                Else
                    gv.SetColumnError(gv.Columns(COL_QTY), vbNullString)
                End If

                If gv.GetRowCellValue(intRowIndex, TXN_DETAIL_COL_UOM).ToString = String.Empty Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_UOM_NOT_FOUND, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    gv.FocusedRowHandle = intRowIndex
                    gv.SelectRow(intRowIndex)
                    gv.SetColumnError(gv.Columns(COL_UOM), My.Resources.Msg_UOM_NOT_FOUND, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                    gv.Focus()
                    XtraTabControl1.SelectedTabPage = XtraTabPage1
                    Return StatusCode.Err
                Else
                    gv.SetColumnError(gv.Columns(COL_UOM), vbNullString)
                End If

                ' Names with no matching grid column are skipped.
                For Each colname As String In alCurrentSelectedColumn
                    If Not gv.Columns(colname) Is Nothing Then
                        If Common.GetString(gv.GetRowCellValue(intRowIndex, colname)).Trim() = String.Empty Then
                            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_LeastOneRequired, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            gv.FocusedRowHandle = intRowIndex
                            gv.SelectRow(intRowIndex)
                            gv.SetColumnError(gv.Columns(colname), My.Resources.Msg_LeastOneRequired, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                            gv.Focus()
                            XtraTabControl1.SelectedTabPage = XtraTabPage1
                            Return StatusCode.Err
                        Else
                            gv.SetColumnError(gv.Columns(colname), vbNullString)
                        End If
                    End If
                Next
            End If
        Next

        ' Non-inventory rows are checked only for quantity; a failure switches to the second tab.
        For intRowIndex As Integer = 0 To gvNonInventory.RowCount - 1
            If gvNonInventory.GetRowCellValue(intRowIndex, TXN_DETAIL_COL_QUANTITY).ToString = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_ENTER_REQUIRED_QTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gvNonInventory.FocusedRowHandle = intRowIndex
                gvNonInventory.SelectRow(intRowIndex)
                gvNonInventory.SetColumnError(gvNonInventory.Columns(COL_QTY), My.Resources.Msg_ENTER_REQUIRED_QTY, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                gvNonInventory.Focus()
                XtraTabControl1.SelectedTabPage = XtraTabPage2
                Return StatusCode.Err
            Else
                gvNonInventory.SetColumnError(gvNonInventory.Columns(COL_QTY), vbNullString)
            End If
        Next


        Return intReturn

    End Function

    Private  Sub GridViewTxnList_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gcTxnList.MouseDown
        Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
        info = GridViewTxnList.CalcHitInfo(e.X, e.Y)
        ' CalcHitInfo gives a negative handle for headers, empty space and group rows, so only
        ' data rows respond.
        If (info.RowHandle >= 0) Then
            Dim row As DataRow = Nothing
            row = GridViewTxnList.GetDataRow(info.RowHandle)

            If (Not row Is Nothing) Then
                ' The search mode decides how the row is used: a GRN row loads that transaction, a
                ' purchase order row is converted into a new goods receiving.
                Dim strType As String = cmbSearchBy.EditValue.ToString()

                If (strType = SEARCH_GRN) Then
                    GetTxnMasterRow(row)
                ElseIf (strType = SEARCH_PURCHASE_ORDER) Then
                    GetConvertPurchaseOrderTxnToGoodsReceiving(row)
                End If

            End If

        End If
    End Sub

    Private Sub ChkShipSameBill_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles ChkShipSameBill.CheckStateChanged
        If ChkShipSameBill.CheckState = CheckState.Checked Then
            If Not dsGR Is Nothing AndAlso dsGR.Tables.Count > 0 AndAlso dsGR.Tables(0).Rows.Count > 0 Then
                ' Ticking copies the stored billing value over any bill code already in the first
                ' row.
                dsGR.Tables(0).Rows(0).Item(COL_BILL_CODE) = msBillingAddr
                dsGR.Tables(0).Rows(0).Item(COL_IS_SHIP_SAME_BILL) = True
            End If
        ElseIf ChkShipSameBill.CheckState = CheckState.Unchecked Then
            If Not dsGR Is Nothing AndAlso dsGR.Tables.Count > 0 AndAlso dsGR.Tables(0).Rows.Count > 0 Then
                ' Unticking clears the bill code only if it still equals msBillingAddr; e.g.
                ' stored "B01" and row "B01" gives an empty code, while a row edited to "B02"
                ' keeps "B02".
                If (dsGR.Tables(0).Columns.Contains(COL_BILL_CODE) AndAlso Common.GetString(dsGR.Tables(0).Rows(0).Item(COL_BILL_CODE)).Equals(msBillingAddr) = True) Then
                    dsGR.Tables(0).Rows(0).Item(COL_BILL_CODE) = String.Empty
                End If
                dsGR.Tables(0).Rows(0).Item(COL_IS_SHIP_SAME_BILL) = False
            End If

        End If
    End Sub

    Private Sub txtRevision_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtRevision.ButtonClick
        Dim objCheckRevisionInfo As New CheckRevisionInfo()
        objCheckRevisionInfo.intCompanyID = gintCompanyId
        ' -1 is passed with the current transaction number; the viewer returns the revision the
        ' user picked.
        objCheckRevisionInfo.intRevTxnNo = -1
        objCheckRevisionInfo.strTxnNo = mstrTxnNo
        objCheckRevisionInfo.strRevisionNo = txtRevision.Text.Trim
        objCheckRevisionInfo.strType = My.Resources.Doc_Type_GoodsReceiving

        Dim objSelectedRevisionInfo As CheckRevisionInfo = XtraFrmViewRevision.ViewRevision(objCheckRevisionInfo)
        GetRevision(objSelectedRevisionInfo)
    End Sub

    Protected Sub GetRevision(ByVal _RevisionInfo As CheckRevisionInfo)
        ' Comparison ignores case and surrounding spaces, so picking the revision already shown
        ' does nothing.
        If _RevisionInfo.strRevisionNo.ToUpper().Trim().Equals(mstrCurrRevNo.ToUpper().Trim()) Then
            Exit Sub
        End If

        Dim sc As New SalesComm(gc_conChronos)
        If Not sc.IsValidRevision(_RevisionInfo) Then
            _RevisionInfo = Nothing
            sc = Nothing
            Exit Sub
        End If

        ' The new row is never added to the table; it only carries the transaction number and
        ' revision key into GetTxnMasterRow in the schema that method reads.
        Dim drNew As DataRow = dsItemDetail.Tables(0).NewRow()

        drNew(TXN_MST_COL_TXN_NO) = mstrTxnNo
        drNew(TXN_MST_COL_REV_TXN_NO) = _RevisionInfo.intRevTxnNo


        GetTxnMasterRow(drNew)


        drNew = Nothing

        ' The latest revision keeps the status-based enabling; any older revision is opened in
        ' "ARC" mode.
        If sc.IsLatestRevision(_RevisionInfo) Then
            EnableControl(txtStatus.Text)
        Else
            EnableControl("ARC")
        End If
        _RevisionInfo = Nothing
        sc = Nothing
    End Sub

    Private  Sub cmdConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConfirm.Click
        ConfirmTxn()
    End Sub

#End Region

#Region "Method Section"

    Protected Sub PopulateConvertToInfo()
        srConvert.StrPONO = txtPoNo.Text.Trim()
        srConvert.FromTxnNo = txtTxnNo.Text.Trim
        srConvert.FromRevNo = mintRevNo
        srConvert.FromType = My.Resources.Doc_Type_Good_Receive
        ' ToType is blanked here, so any target type must be set on srConvert after this call.
        srConvert.ToType = ""
    End Sub
#End Region

End Class

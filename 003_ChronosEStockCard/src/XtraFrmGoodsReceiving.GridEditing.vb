' Manages the goods-receiving form's header controls and its two detail grids. Two routines clear
' fields: one resets the reserve fields, the other resets the supplier and header fields. A lock
' routine enables the supplier, cost-center and item-entry controls only when no PO number is
' entered. Choosing an item in glkItem adds grid rows, registers the item's UOM and then empties
' the picker. The grid handlers check quantities and dates during editing, offer to delete rows
' that repeat item, warehouse and UOM, and can extend the packing and quantity-type lists when the
' global permission allows it.
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmGoodsReceiving
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variables"
    ''' <summary>
    ''' Form-level DataSet that ClearSupplierInfo sets to Nothing along with the PO number and the
    ''' other header values.
    ''' </summary>
    Private MdstOpenEdge As DataSet
#End Region

#Region "Functions and Subs"

    ''' <summary>
    ''' Text fields, spin fields and date 9 end empty, while date 10 ends on today's date in
    ''' GDateFormat.
    ''' </summary>
    Protected Sub ClearReserveColValue()
        txtReserveCol1.Text = "" : txtReserveCol2.Text = "" : txtReserveCol3.Text = "" : txtReserveCol4.Text = ""
        txtReserveCol5.Text = "" : txtReserveCol6.Text = "" : txtReserveCol7.Text = "" : txtReserveCol8.Text = ""
        dtpReserveCol9.Text = String.Empty
        dtpReserveCol10.Text = Format(Today, PublicModule.GDateFormat)
        spnReserveCol11.Text = "" : spnReserveCol12.Text = "" : spnReserveCol13.Text = "" : spnReserveCol14.Text = ""
        MemoReserveCol15.Text = ""
    End Sub

    ''' <summary>
    ''' Controls are enabled only when txtPoNo is blank after trimming and NoLock is True. For
    ''' example, PO "P1" with NoLock True disables them, and a blank PO with NoLock False also
    ''' disables them.
    ''' </summary>
    Protected Sub EnableOrDisableIfPONOExistsEnabele(ByVal NoLock As Boolean)
        Dim isEnabele As Boolean = True
        If txtPoNo.Text.Trim <> String.Empty Then
            isEnabele = False
        End If
        ' NoLock is consulted only when no PO number exists, because a PO number always forces the
        ' controls off.
        If isEnabele Then
            isEnabele = NoLock
        End If

        '~~~> Supplier
        glkSupplier.Enabled = isEnabele
        cmdSupplierFil.Enabled = isEnabele
        cboAttentionTo.Enabled = isEnabele
        txtSuppTelNo.Enabled = isEnabele
        txtFaxNo.Enabled = isEnabele
        MemoAddress.Enabled = isEnabele
        '~~~> Reference For
        glkCostCenter.Enabled = isEnabele
        ChkShipSameBill.Enabled = isEnabele
        '~~~> Item Inventory
        glkItem.Enabled = isEnabele
        cmdMultipleItem.Enabled = isEnabele
        '~~~> Item NoN-Inventory
        glkServices.Enabled = isEnabele
        cmdMultipleServices.Enabled = isEnabele
    End Sub


    ''' <summary>
    ''' Returns the header to a blank state, except that the transaction date becomes today.
    ''' </summary>
    Protected Sub ClearSupplierInfo()
        ' Assigning Nothing and then an empty string leaves each lookup holding an empty string
        ' rather than null.
        glkSupplier.EditValue = Nothing
        glkSupplier.EditValue = String.Empty
        cboAttentionTo.EditValue = Nothing
        cboAttentionTo.EditValue = String.Empty
        txtFaxNo.Text = String.Empty
        txtSuppTelNo.Text = String.Empty
        MemoAddress.Text = String.Empty
        glkReceiveBy.EditValue = Nothing
        glkReceiveBy.EditValue = String.Empty
        ' Detaching the handler before attaching it again means repeated calls leave only one
        ' subscription from this pair while the text edit style is switched to Standard.
        RemoveHandler glkReceiveBy.ProcessNewValue, AddressOf GridLookUpEdit_ProcessNewValue
        glkReceiveBy.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        AddHandler glkReceiveBy.ProcessNewValue, AddressOf GridLookUpEdit_ProcessNewValue
        txtSuppDoNO.Text = String.Empty
        glkCostCenter.EditValue = Nothing
        glkCostCenter.EditValue = String.Empty
        ChkShipSameBill.Checked = False
        txtTxnNo.Text = String.Empty
        txtPoNo.Text = String.Empty
        txtRevision.Text = String.Empty
        MdstOpenEdge = Nothing
        txtStatus.Text = String.Empty
        dtTxnDate.EditValue = Today
    End Sub

#End Region

#Region "Code from Public Module Non Modity"
    ''' <summary>
    ''' Restricts the repository lookup to rows whose item code equals the item code in the given gv
    ''' row. If the grid is empty, the handle is invalid or the code is blank, the earlier filter is
    ''' left in place.
    ''' </summary>
    Protected Sub SetUOMFilterForSelectedRow(ByRef RepSender As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit, ByVal Rowhandle As Integer)
        Try
            If gv.RowCount > 0 Then
                If gv.IsValidRowHandle(Rowhandle) Then
                    Dim ItemId As String = String.Empty
                    ItemId = gv.GetRowCellValue(Rowhandle, ItemCode).ToString.Trim
                    If Not ItemId.Trim.Equals(String.Empty) Then
                        ' Gives a filter such as the item-code column name followed by ='X1', with
                        ' ReplaceQuote applied to the value before it is quoted.
                        RepSender.View.ActiveFilterString = ItemCode & "='" & PublicModule.ReplaceQuote(ItemId).Trim & "'"
                    End If
                End If
            End If
        Catch ex As IndexOutOfRangeException

        End Try

    End Sub

#End Region


#Region "Get value from selected row in grid"

    ''' <summary>
    ''' Passes the selected code to AddRecordIntoGridByItem as a single-quoted criterion, but passes
    ''' the raw code to AddUOMIntoHashTbl.
    ''' </summary>
    Private Sub glkItem_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles glkItem.EditValueChanged
        If Not glkItem.EditValue Is Nothing AndAlso Not glkItem.EditValue.ToString.Trim.Equals(String.Empty) Then
            '~~~> Criteria
            AddRecordIntoGridByItem("'" & PublicModule.ReplaceQuote(glkItem.EditValue.ToString) & "'")
            '~~~> Added Item Code into Hash Table
            AddUOMIntoHashTbl(glkItem.EditValue.ToString)
            '~~~> Clear all value after added record
            glkItem.EditValue = Nothing
            ' Both resets raise this event again. The guard above ignores blank values, so the
            ' re-entry adds no rows, and the same item can be picked again later.
            glkItem.EditValue = String.Empty
        End If
    End Sub

#End Region


#Region "GV Control"

    ''' <summary>
    ''' Handles committed edits in three columns: GoodQty, Packing and QtyType.
    ''' </summary>
    Private Sub gv_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gv.CellValueChanged
        If e.Column.FieldName = GoodQty Then
            If e.Column.FieldName = GoodQty AndAlso IsNumeric(e.Value) Then

                '~~~> Check the value of Qty, if less than zero column will be removed it
                If e.Value.ToString.Trim <> String.Empty AndAlso GetDouble(e.Value) <= 0 Then
                    ' Zero gets past gv_ValidatingEditor, which rejects only negatives, so it is
                    ' caught here. Entering 0 or -2 shows the error, sets the cell to DBNull and
                    ' skips the duplicate check.
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    gv.GetDataRow(e.RowHandle)(GoodQty) = DBNull.Value
                    gv.RefreshRow(e.RowHandle)
                    Exit Sub
                End If

                Dim RowIndex As Integer = -1
                Dim Drs() As DataRow
                ' The hidden row index identifies the edited row, so the Select below can exclude
                ' it from its own duplicate search.
                RowIndex = CInt(gv.GetRowCellValue(e.RowHandle, FldRowIndex).ToString)
                ' The duplicate check runs only for a real row index and a DataView source. It
                ' matches the other rows with the edited row's item code, warehouse and UOM.
                If RowIndex <> -1 AndAlso TypeOf gc.DataSource Is DataView Then
                    Dim EditedRow As DataRow = gv.GetDataRow(e.RowHandle)
                    ' Builds a filter like "<rowindex col><>3 AND <item col>='A' AND <warehouse
                    ' col>='W1' AND <uom col>='PCS' AND <warehouse col> IS NOT NULL", so rows with
                    ' no warehouse never count as duplicates.
                    Drs = DirectCast(gc.DataSource, DataView).Table.Select(FldRowIndex & "<>" & RowIndex & " AND " & ItemCode & "=" & ConvertToSingleQuotedParameter(Common.GetString(EditedRow(ItemCode))) & " AND " & Warehouse & "=" & ConvertToSingleQuotedParameter(Common.GetString(EditedRow(Warehouse))) & " AND " & ColItemUOM & "=" & ConvertToSingleQuotedParameter(Common.GetString(EditedRow(ColItemUOM))) & " AND " & Warehouse & " IS NOT NULL")

                    If Drs.Length > 0 Then
                        Dim ConfirmOK As DialogResult = XtraMessageBox.Show(Me.LookAndFeel, Msg_IN_DUPLICATE_ITEM_CODE_WAREHOUSE_AND_UOM, My.Resources.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                        ' Yes removes every matched duplicate from the underlying table; the edited row stays.
                        If ConfirmOK = Windows.Forms.DialogResult.Yes Then
                            For Each ChkToDeleteRowAfter As DataRow In Drs
                                ' Drs is an array taken before the loop starts, so removing table
                                ' rows while iterating over it does not disturb the loop.
                                DirectCast(gc.DataSource, DataView).Table.Rows.Remove(ChkToDeleteRowAfter)
                            Next
                        ElseIf ConfirmOK = Windows.Forms.DialogResult.No Then
                            '~~~> Reset GoodQty
                            If gv.GetDataRow(e.RowHandle).HasVersion(DataRowVersion.Original) Then
                                ' The quantity is restored only when the row has an original
                                ' version. A row added since the last AcceptChanges keeps the
                                ' value just entered.
                                gv.GetDataRow(e.RowHandle)(GoodQty) = gv.GetDataRow(e.RowHandle)(GoodQty, DataRowVersion.Original)
                            End If
                        End If
                    End If
                End If
            End If

        ElseIf e.Column.FieldName = Packing Then
            ' When a Packing value is not in RepPacking and list updates are not permitted, an
            ' error is shown and the cell keeps the typed value. Otherwise Yes adds the value to
            ' the list and No blanks the cell.
            If Not RepPacking.Items.Contains(e.Value.ToString()) Then
                If PublicModule.GPermitUpdateList = False Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_IN_NOT_ALLOW_TO_UPDATE_FROM_IN_PART1 & vbNewLine & My.Resources.Resources.Msg_IN_NOT_ALLOW_TO_UPDATE_FROM_IN_PART2, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                Else
                    If XtraMessageBox.Show(Me, My.Resources.Resources.Msg_COM_ADD_LIST_START & e.Value.ToString & My.Resources.Resources.Msg_COM_ADD_LIST_END, My.Resources.Resources.Msg_Title_CFM, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                        Me.RepPacking.Items.Add(e.Value.ToString())
                    Else
                        gv.GetDataRow(e.RowHandle)(Packing) = String.Empty
                    End If
                End If
            End If
        ElseIf e.Column.FieldName = QtyType Then
            ' Same flow as Packing, but it uses the RepCmbBox list for QtyType.
            If Not RepCmbBox.Items.Contains(e.Value.ToString()) Then
                If PublicModule.GPermitUpdateList = False Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_IN_NOT_ALLOW_TO_UPDATE_FROM_IN_PART1 & vbNewLine & My.Resources.Resources.Msg_IN_NOT_ALLOW_TO_UPDATE_FROM_IN_PART2, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                Else
                    If XtraMessageBox.Show(Me, My.Resources.Resources.Msg_COM_ADD_LIST_START & e.Value.ToString & My.Resources.Resources.Msg_COM_ADD_LIST_END, My.Resources.Resources.Msg_Title_CFM, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                        Me.RepCmbBox.Items.Add(e.Value.ToString())
                    Else
                        gv.GetDataRow(e.RowHandle)(QtyType) = String.Empty
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rejects an editor value before it is committed. GoodQty must not be negative, DocDate must
    ''' not precede the row's txnDate, and ReqDate must not follow the row's DocDate. A date check
    ''' is skipped when its reference equals StandardDateFormatFromDB converted to a date.
    ''' </summary>
    Private Sub gv_ValidatingEditor(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles gv.ValidatingEditor
        '~~~> Check qty cannot be minus value
        If gv.FocusedColumn IsNot Nothing Then
            If gv.FocusedColumn.FieldName = GoodQty Then
                If e.Value IsNot Nothing AndAlso e.Value.ToString.Trim <> String.Empty Then
                    If IsNumeric(e.Value) Then
                        If GetDouble(e.Value) < 0.0 Then
                            e.ErrorText = My.Resources.Resources.Msg_COM_MUST_POSITIVE_NUMERIC
                            e.Valid = False
                        End If
                    End If
                End If

            ElseIf (gv.FocusedColumn.FieldName = DocDate OrElse gv.FocusedColumn.FieldName = ReqDate) AndAlso _
                e.Value IsNot Nothing AndAlso e.Value.ToString.Trim <> String.Empty AndAlso IsDate(e.Value) Then

                If gv.FocusedColumn.FieldName = DocDate Then

                    ' The lower bound comes from the focused row's txnDate cell. For example, a
                    ' document date one day before it is rejected.
                    Dim TxnDateValue As Date = GetDateTime(gv.GetRowCellValue(gv.FocusedRowHandle, txnDate))

                    '~~~> Check start date must less than end date
                    If TxnDateValue <> CDate(StandardDateFormatFromDB) Then
                        If CDate(e.Value) < TxnDateValue Then
                            e.ErrorText = Msg_COM_VALUE_MUST_MORE_OR_EQUAL & IN_TXN_DOC_DATE_TEXT
                            e.Valid = False
                        End If
                    End If

                ElseIf gv.FocusedColumn.FieldName = ReqDate Then

                    ' Despite its name, this value is the focused row's DocDate, which serves as
                    ' the upper bound for ReqDate.
                    Dim TxnDate As Date = GetDateTime(gv.GetRowCellValue(gv.FocusedRowHandle, DocDate))

                    '~~~> Check start date must less than end date
                    If TxnDate <> CDate(StandardDateFormatFromDB) Then
                        ' A requirement date later than the document date fails, while an equal
                        ' date passes.
                        If CDate(e.Value) > TxnDate Then
                            e.ErrorText = Msg_COM_VALUE_MUST_LESS_OR_EQUAL & IN_TXN_DOC_DATE_TEXT
                            e.Valid = False
                        End If
                    End If

                End If
            End If
        End If
    End Sub

#End Region

#Region "gvNonInventory Control"

    ''' <summary>
    ''' Only DocDesc cells in gvNonInventory get the RepNonMoreDesc editor, and every other column
    ''' keeps its default editor.
    ''' </summary>
    Private Sub gvNonInventory_CustomRowCellEdit(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gvNonInventory.CustomRowCellEdit
        If Not e.Column Is Nothing Then
            Select Case e.Column.FieldName
                Case DocDesc
                    e.RepositoryItem = RepNonMoreDesc
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Rejqty must be non-negative and no greater than the focused row's OrdQty. With OrdQty 10,
    ''' entering 12 fails and 10 passes. Blank or non-numeric input is not checked here.
    ''' </summary>
    Private Sub gvNonInventory_ValidatingEditor(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles gvNonInventory.ValidatingEditor
        '~~~> Check qty cannot be minus value
        If gvNonInventory.FocusedColumn IsNot Nothing Then
            If gvNonInventory.FocusedColumn.FieldName = Rejqty Then
                If e.Value IsNot Nothing AndAlso e.Value.ToString.Trim <> String.Empty AndAlso IsNumeric(e.Value) Then
                    If GetDouble(e.Value) < 0.0 Then
                        e.ErrorText = My.Resources.Resources.Msg_COM_MUST_POSITIVE_NUMERIC
                        e.Valid = False
                    ElseIf GetDouble(e.Value) > GetDouble(gvNonInventory.GetFocusedRowCellValue(OrdQty)) Then
                        e.ErrorText = Msg_IN_RECEIVE_QTY_MORE_OR_EQUAL_OPEN_QTY
                        e.Valid = False
                    End If
                End If
            End If
        End If
    End Sub


#End Region

End Class

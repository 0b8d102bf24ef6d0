' Handles cell editing in the picking-list grid and resets the form's header controls. Per-cell
' editors are chosen as rows are drawn or edited. Opening an editor is allowed only where the row
' has an item code. Entered quantities are checked against the linked sales order. HashTblUOM is
' shared state: AddUOMIntoHashTbl fills it when an item is picked or a part-number cell opens, and
' ShowingEditor reads its Count and field names, so it must hold an ArrayList before a
' non-part-number cell enters edit. SetUOMFilterForSelectedRow narrows the RepUOM lookup to the
' focused row's item code.
Imports renlaRen.Setting
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Xpo

Partial Public Class XtraFrmNewPickingList
    Inherits DevExpress.XtraEditors.XtraForm

    'Added 20130410 :For displaying customer addition info:
    Private DataCustInfo As DataSet

#Region " UNIT CONVERSION DECLARATION "

    Dim HashTblUOM As ArrayList
#End Region

#Region " EVENTS "

    ''' <summary>
    ''' Swaps the editor for individual cells. Where no branch assigns one, the column's own editor
    ''' stays in use.
    ''' </summary>
    Private Sub gv_CustomRowCellEdit(ByVal c As Object, ByVal e As CustomRowCellEditEventArgs) Handles gv.CustomRowCellEdit
        'Added 20130702 - UN-FEASIBLE : row handle less than 0
        If e.RowHandle < 0 Then Exit Sub
        If e.Column Is Nothing Then Exit Sub
        Dim sFieldName As String = e.Column.FieldName
        Select Case sFieldName
            Case "ITEM_PART_NO"
                ' Part numbers always get the read-only repository item, whatever the row holds.
                e.RepositoryItem = gc.RepositoryItems("TxtReadOnly")
            Case "UOM_NAME"
                If (gv.IsValidRowHandle(e.RowHandle)) Then
                    e.RepositoryItem = gc.RepositoryItems("RepUOM")
                End If
            Case "MoreDescItem"
                If (gv.IsValidRowHandle(e.RowHandle)) Then
                    ' A blank ITEM_REMARK gives the empty-text editor; otherwise the column's
                    ' default editor is kept.
                    If GetString(gv.GetRowCellValue(e.RowHandle, "ITEM_REMARK")).Trim = String.Empty Then
                        e.RepositoryItem = gc.RepositoryItems("RepEmptyText")
                    End If
                End If
            Case "MoreDesc"
                If (gv.IsValidRowHandle(e.RowHandle)) Then
                    If GetString(gv.GetRowCellValue(e.RowHandle, "ITEM_NAME2")).Trim = String.Empty Then
                        e.RepositoryItem = RepMoreDesc
                    End If
                End If
            Case "ITEM_COLOR"
                If (gv.IsValidRowHandle(e.RowHandle)) Then
                    ' The colour editor appears only when the row has a colour value; a blank
                    ' colour shows the empty-text editor.
                    If GetString(gv.GetRowCellValue(e.RowHandle, "ITEM_COLOR")).Trim = String.Empty Then
                        e.RepositoryItem = RepEmptyText
                    Else
                        e.RepositoryItem = RepColor
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Runs before any cell enters edit, and can cancel it through e.Cancel.
    ''' </summary>
    Private Sub gv_ShowingEditor(ByVal c As Object, ByVal e As CancelEventArgs) Handles gv.ShowingEditor
        If gv.IsValidRowHandle(gv.FocusedRowHandle) AndAlso Not gv.FocusedColumn Is Nothing Then
            If gv.FocusedColumn Is gv.Columns("ITEM_PART_NO") Then
                ' Opening the part-number cell registers the row's item code and filters the UOM
                ' lookup to it. The filter is applied even when the code is blank.
                If gv.GetRowCellValue(gv.FocusedRowHandle, "ITEM_CODE").ToString.Trim <> String.Empty Then
                    AddUOMIntoHashTbl(gv.GetRowCellValue(gv.FocusedRowHandle, "ITEM_CODE").ToString.Trim())
                End If
                SetUOMFilterForSelectedRow(RepUOM, gv.FocusedRowHandle)
            ElseIf HashTblUOM.Count > 0 AndAlso HashTblUOM.Contains(gv.FocusedColumn.FieldName) Then
                If gv.GetRowCellValue(gv.FocusedRowHandle, "ITEM_CODE").ToString.Trim = String.Empty Then
                    e.Cancel = True
                Else : e.Cancel = False
                End If
            End If
        End If
    End Sub

    Private Sub gv_CellValueChanged(ByVal c As Object, ByVal e As CellValueChangedEventArgs) Handles gv.CellValueChanged
        ' Only changes to ITEM_QTY continue past this check.
        If e.Column.FieldName <> "ITEM_QTY" OrElse e.Column.FieldName <> "ITEM_QTY" Then
            Exit Sub
        End If

        If IsNumeric(e.Value) AndAlso e.Value.ToString.Trim() <> String.Empty Then
            ' ValidatingEditor rejects only negatives, so a zero reaches this point. Here the
            ' message is shown and the quantity is reset to DBNull.
            If CDbl(e.Value) <= 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.GetDataRow(e.RowHandle).Item("ITEM_QTY") = DBNull.Value
                ' Repaints the row so the cleared quantity shows as blank.
                gv.RefreshRow(e.RowHandle)
            End If
        End If
    End Sub

    Private Sub gv_ValidatingEditor(ByVal c As Object, e As BaseContainerValidateEditorEventArgs) Handles gv.ValidatingEditor
        ' Checks a non-blank numeric quantity being committed. A negative value is flagged
        ' invalid, but the sales-order checks below still run.
        If Not gv.FocusedColumn Is Nothing AndAlso gv.FocusedColumn.FieldName = "ITEM_QTY" AndAlso Not e.Value Is Nothing AndAlso e.Value.ToString.Trim <> String.Empty AndAlso IsNumeric(e.Value) Then
            If CDbl(e.Value) < 0 Then
                e.ErrorText = My.Resources.Resources.Msg_COM_MUST_POSITIVE_NUMERIC
                e.Valid = False
            End If

            ' With an item code and a SOD_NO present, the entered quantity is checked by
            ' IsSalesOrderOverRetrieve inside the current transaction. If it is over, the error
            ' text is built from three message parts around the order and item codes, and the
            ' method returns before the linked-row prompt.
            If GetString(gv.GetRowCellValue(gv.FocusedRowHandle, "ITEM_CODE")).Trim <> String.Empty Then

                Dim sInvCode As String = GetString(gv.GetRowCellValue(gv.FocusedRowHandle, "SOD_NO"))
                Dim sItemCode As String = GetString(gv.GetRowCellValue(gv.FocusedRowHandle, "ITEM_CODE"))
                If sInvCode.Trim <> String.Empty AndAlso sItemCode.Trim <> String.Empty AndAlso clsNewSalesPicking.IsSalesOrderOverRetrieve(gConnection, gTransaction, sInvCode, CDbl(e.Value), sItemCode) Then
                    e.ErrorText = My.Resources.Resources.Msg_PICK_SO_QTY_OVER_P1 & sInvCode & My.Resources.Resources.Msg_PICK_SO_QTY_OVER_P2 & sItemCode & My.Resources.Resources.Msg_PICK_SO_QTY_OVER_P4
                    e.Valid = False
                    Exit Sub
                End If

            End If
            ' The value -1 marks "no sales-order link"; otherwise SOD_NO is converted to an
            ' integer for the filter below.
            Dim ltno As Integer
            ltno = -1
            If GetString(gv.GetRowCellValue(gv.FocusedRowHandle, "SOD_NO")).Trim <> String.Empty Then ltno = gv.GetRowCellValue(gv.FocusedRowHandle, "SOD_NO").ToString
            If ltno <> -1 Then
                If TypeOf gc.DataSource Is DataView Then
                    ' Select runs on the whole underlying table, not just the rows the view shows.
                    ' It matches every row carrying the same SOD_NO.
                    Dim liDataRows As DataRow() = (TryCast(gc.DataSource, DataView)).Table.Select("SOD_NO=" & ltno)
                    If liDataRows.Length > 0 Then
                        Dim rp As DialogResult = XtraMessageBox.Show(Me.LookAndFeel, "Do you want to uncheck for item from the same sales order linking?", My.Resources.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                        ' Yes removes every matching row from the table. No replaces the entered
                        ' value with the row's SOD_BALANCE and marks it valid, overriding any
                        ' earlier invalid flag.
                        If rp = Windows.Forms.DialogResult.Yes Then
                            For Each Del As DataRow In liDataRows
                                TryCast(gc.DataSource, DataView).Table.Rows.Remove(Del)
                            Next
                        ElseIf rp = Windows.Forms.DialogResult.No Then
                            e.Value = GetDouble(gv.GetRowCellValue(gv.FocusedRowHandle, "SOD_BALANCE"))
                            e.Valid = True
                        End If
                    End If
                End If
            End If
        End If
    End Sub

#End Region

#Region " SUBROUTINE "

    Protected Sub ClearReserveColValue()
        Me.txtReserveCol1.Text = ""
        Me.txtReserveCol2.Text = ""
        Me.txtReserveCol3.Text = ""
        Me.txtReserveCol4.Text = ""
        Me.txtReserveCol5.Text = ""
        Me.txtReserveCol6.Text = ""
        Me.txtReserveCol7.Text = ""
        Me.txtReserveCol8.Text = ""
        Me.dtpReserveCol9.Text = String.Empty
        ' Reserve field 10 defaults to today's date in the global format, while field 9 is
        ' blanked.
        Me.dtpReserveCol10.Text = Format(Today, gsDateTimeFormat)
        Me.spnReserveCol11.Text = ""
        Me.spnReserveCol12.Text = ""
        'Added 20130214 -- BUG: next time after blue button click, not blank this text box.
        Me.spnReserveCol13.Text = ""
        Me.spnReserveCol14.Text = ""
        Me.MemoReserveCol15.Text = ""
    End Sub

    ''' <summary>
    ''' Header controls stay enabled only when there is no sales order number and NoLock is True.
    ''' For example, txtSoNo "SO1" with NoLock True disables them all.
    ''' </summary>
    Protected Sub EnableOrDisableIfSONOExists(ByVal NoLock As Boolean)
        Dim enable As Boolean = True
        If txtSoNo.Text.Trim <> String.Empty Then enable = False
        If enable Then enable = NoLock

        glkCustomer.Enabled = enable
        cmdCustomerFilter.Enabled = enable

        cboAttentionTo.Enabled = enable
        txtCustTelNo.Enabled = enable
        txtFaxNo.Enabled = enable

        MemoBillto.Enabled = enable
        txtCustPo.Enabled = enable
        glkPaymentTerm.Enabled = enable
        glkSalesInCharge.Enabled = enable
        ChkShipSameBill.Enabled = enable
        glkItem.Enabled = enable
        cmdMultipleItem.Enabled = enable
        glkCurrency.Enabled = enable

        cmdCustomerFilter.Enabled = enable
    End Sub

    Protected Sub ClearCustomerInfo()
        ' Each lookup is set to Nothing and then to String.Empty, so it ends holding an empty
        ' string.
        glkCustomer.EditValue = Nothing
        glkCustomer.EditValue = String.Empty
        cboAttentionTo.EditValue = Nothing
        cboAttentionTo.EditValue = String.Empty
        txtFaxNo.Text = String.Empty
        txtCustTelNo.Text = String.Empty
        MemoBillto.Text = String.Empty
        txtCustPo.Text = String.Empty
        glkPaymentTerm.EditValue = Nothing
        glkPaymentTerm.EditValue = String.Empty
        glkSalesInCharge.EditValue = Nothing
        glkSalesInCharge.EditValue = String.Empty
        glkPickBy.EditValue = Nothing
        glkPickBy.EditValue = String.Empty

        ' Removing and then re-adding each ProcessNewValue handler leaves exactly one
        ' subscription, whether or not one was attached before.
        RemoveHandler glkSalesInCharge.ProcessNewValue, AddressOf glkSalesInCharge_ProcessNewValue1
        glkSalesInCharge.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        AddHandler glkSalesInCharge.ProcessNewValue, AddressOf glkSalesInCharge_ProcessNewValue1
        RemoveHandler glkPickBy.ProcessNewValue, AddressOf glkPickBy_ProcessNewValue1
        glkPickBy.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        AddHandler glkPickBy.ProcessNewValue, AddressOf glkPickBy_ProcessNewValue1

        glkCurrency.EditValue = Nothing
        glkCurrency.EditValue = String.Empty
        ' After clearing, the currency defaults to the system currency key.
        glkCurrency.EditValue = gcBasKeyforSysCurrency
        ChkShipSameBill.Checked = False

        txtTxnNo.Text = String.Empty
        txtTxnNo.Text = String.Empty
        txtSoNo.Text = String.Empty
        txtRevision.Text = String.Empty

        ' The cached customer info is dropped along with the customer fields.
        DataCustInfo = Nothing
        txtStatus.Text = String.Empty
        dtTxnDate.EditValue = Today
    End Sub

    Private Sub glkItem_EditValueChanged(ByVal c As Object, ByVal e As EventArgs) Handles glkItem.EditValueChanged
        If Not glkItem.EditValue Is Nothing AndAlso glkItem.EditValue.ToString.Trim <> String.Empty Then
            ' The item key is escaped by ReplaceQuote and wrapped as an equality fragment for
            ' AddRecordIntoGridByItem. Its UOMs are then registered for the grid.
            AddRecordIntoGridByItem(" = '" & ReplaceQuote(glkItem.EditValue.ToString) & "'")
            AddUOMIntoHashTbl(glkItem.EditValue.ToString())

            ' Resetting the picker to empty means choosing the same item again still counts as a
            ' value change.
            glkItem.EditValue = Nothing
            glkItem.EditValue = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Restricts the lookup view of RepSender to rows whose ITEM_CODE matches the given grid row. A
    ''' blank item code leaves the previous filter unchanged.
    ''' </summary>
    Protected Sub SetUOMFilterForSelectedRow(ByRef RepSender As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit, ByVal Rowhandle As Integer)

        Try
            If gv.RowCount <= 0 Then Exit Sub
            If Not gv.IsValidRowHandle(Rowhandle) Then Exit Sub
            'Added 20130412
            Dim sSelectedItemNo As String = String.Empty
            sSelectedItemNo = gv.GetRowCellValue(Rowhandle, "ITEM_CODE").ToString().Trim
            If Not sSelectedItemNo.Trim.Equals(String.Empty) Then
                CType(RepSender.View, GridView).ActiveFilterString = ("ITEM_CODE = '" & ReplaceQuote(sSelectedItemNo).Trim & "'")
            End If
        Catch ex As IndexOutOfRangeException
            'Do Nothing
        End Try
    End Sub
#End Region

End Class

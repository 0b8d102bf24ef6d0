' Fills the goods-receiving master revision record from the form's header editors, and controls
' which editor each cell of the item grid gv uses and whether it can be edited.
' ConstructValueForMasterRev copies supplier, contact, address, status, dates, cost centre and the
' reserve fields into the ByRef record. For the ship-to values it prefers the first row of
' m_stockCardDs whenever that dataset holds rows. The ReceiveBy lookup handler appends typed names
' to the lookup's own DataTable. gv_CustomRowCellEdit swaps repository items by column and cell
' emptiness, and gv_ShowingEditor gates item-dependent columns on ItemCode.
Imports System.Security.Cryptography
Imports System.Text
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports Chronos.EStockCard.Common
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Imports DevExpress.XtraEditors
Imports DevExpress.Utils


Partial Public Class XtraFrmGoodsReceiving
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Loaded stock card data. When its first table has rows, row 0 supplies ShipTo and bShipToSame
    ''' in place of the form controls.
    ''' </summary>
    Private m_stockCardDs As DataSet
    ''' <summary>
    ''' A value of -1 makes ConstructValueForMasterRev force the status to ACTIVE instead of reading
    ''' txtStatus.
    ''' </summary>
    Private m_GRNState As Integer
    ''' <summary>
    ''' Field names of reserve columns. gv_ShowingEditor blocks these on rows with no ItemCode, and
    ''' an empty list means no reserve column is checked.
    ''' </summary>
    Private arrReserveColHide As New ArrayList

#Region "Property Value"

    ''' <summary>
    ''' Passed ByRef so the assignments reach the caller's variable even if the record is a value
    ''' type. Reserve dates 9 and 10 are only written when set, so any earlier values in the record
    ''' survive otherwise.
    ''' </summary>
    Protected Sub ConstructValueForMasterRev(ByRef _MasterRevInFo As clsNewGoodsReceiving.GoodsReceivingRevRelTable)

        ' A null or blank supplier clears both code and name together, so the two always come from
        ' the same state.
        If glkSupplier.EditValue IsNot Nothing AndAlso glkSupplier.EditValue.ToString.Trim <> String.Empty Then
            _MasterRevInFo.strSuppCode = glkSupplier.EditValue.ToString
            _MasterRevInFo.strSuppName = glkSupplier.Text
        Else
            _MasterRevInFo.strSuppCode = String.Empty
            _MasterRevInFo.strSuppName = String.Empty
        End If

        ' A null or whitespace-only task is stored as an empty string.
        If glkOperationTask.EditValue IsNot Nothing AndAlso glkOperationTask.EditValue.ToString.Trim <> String.Empty Then
            _MasterRevInFo.strOperationTask = glkOperationTask.EditValue.ToString
        Else
            _MasterRevInFo.strOperationTask = String.Empty
        End If

        _MasterRevInFo.bMultipleSupp = False

        _MasterRevInFo.strContact = cboAttentionTo.Text.Trim
        _MasterRevInFo.strTelNo = txtSuppTelNo.Text.Trim
        _MasterRevInFo.strFaxNo = txtFaxNo.Text.Trim
        _MasterRevInFo.strBillTo = MemoAddress.Text.Trim

        ' A stored row wins over the checkbox. For example, a loaded record keeps its saved ShipTo
        ' even if ChkShipSameBill is now checked.
        If Not m_stockCardDs Is Nothing AndAlso _
            m_stockCardDs.Tables.Count > 0 AndAlso m_stockCardDs.Tables(0).Rows.Count > 0 Then
            _MasterRevInFo.strShipTo = m_stockCardDs.Tables(0).Rows(0).Item("ShipTo").ToString
        Else
            If ChkShipSameBill.CheckState = CheckState.Checked Then
                ' Copies the address untrimmed, unlike strBillTo, which is trimmed.
                _MasterRevInFo.strShipTo = MemoAddress.Text
            Else
                _MasterRevInFo.strShipTo = String.Empty
            End If
        End If

        ' Only a null EditValue falls back to the fixed literal; an empty EditValue is stored as
        ' an empty string.
        If glkReceiveBy.EditValue Is Nothing Then
            _MasterRevInFo.strReceiveBy = "Lama-lama"
        Else
            _MasterRevInFo.strReceiveBy = glkReceiveBy.EditValue.ToString.Trim
        End If

        If Not m_stockCardDs Is Nothing AndAlso _
            m_stockCardDs.Tables.Count > 0 AndAlso m_stockCardDs.Tables(0).Rows.Count > 0 Then
            ' A DBNull stored flag falls back to the current checkbox state.
            If Not Convert.IsDBNull(m_stockCardDs.Tables(0).Rows(0).Item("bShipToSame")) Then
                _MasterRevInFo.bShipToSame = m_stockCardDs.Tables(0).Rows(0).Item("bShipToSame")
            Else
                _MasterRevInFo.bShipToSame = ChkShipSameBill.Checked
            End If
        Else
            _MasterRevInFo.bShipToSame = ChkShipSameBill.Checked
        End If

        ' Any state other than -1 takes whatever status text the form shows.
        If m_GRNState = -1 Then
            _MasterRevInFo.strStatus = DocState.ACTIVE
        Else
            _MasterRevInFo.strStatus = txtStatus.Text.Trim
        End If

        ' Joins the picked date with the current clock time through culture-formatted strings and
        ' parses them back. A date picked while the clock reads 14:05:37 becomes that date at
        ' 14:05, with seconds dropped.
        _MasterRevInFo.dtTxnDate = DateTime.Parse(dtTxnDate.DateTime.ToShortDateString & " " & Now.ToShortTimeString)

        ' A blank revision defaults to "00".
        If txtRevision.Text.Trim = String.Empty Then
            _MasterRevInFo.strRevisionNo = "00"
        Else
            _MasterRevInFo.strRevisionNo = txtRevision.Text.Trim
        End If

        If txtSuppDoNO.Text.Trim <> String.Empty Then
            _MasterRevInFo.strSupplierDoNo = txtSuppDoNO.Text.Trim
        Else
            _MasterRevInFo.strSupplierDoNo = txtSuppDoNO.Text.Trim
        End If

        ' The cost centre must be an integer string, since Integer.Parse throws otherwise. With no
        ' selection it is stored as -1.
        If Common.GetString(glkCostCenter.EditValue) <> String.Empty Then
            _MasterRevInFo.IntCostCenter = Integer.Parse(Common.GetString(glkCostCenter.EditValue))
        Else
            _MasterRevInFo.IntCostCenter = -1
        End If

        ' The supplier invoice number is always cleared here.
        _MasterRevInFo.strSupplierInvoiceNo = String.Empty

        ' The currency comes from the global setting, not from any editor on this form.
        _MasterRevInFo.strCurrency = gv_strCurrency

        ' The current user is recorded as both modifier and creator.
        _MasterRevInFo.strModUser = gv_struser.UserID
        _MasterRevInFo.strCreator = gv_struser.UserID

        ' Today's date with the current short time, with seconds dropped as in dtTxnDate.
        _MasterRevInFo.dtModDate = DateTime.Parse(Today.ToShortDateString & " " & Now.ToShortTimeString)

        _MasterRevInFo.strRemark = MemoRemark.Text

        _MasterRevInFo.strReserveCol1 = txtReserveCol1.Text.Trim
        _MasterRevInFo.strReserveCol2 = txtReserveCol2.Text.Trim
        _MasterRevInFo.strReserveCol3 = txtReserveCol3.Text.Trim
        _MasterRevInFo.strReserveCol4 = txtReserveCol4.Text.Trim
        _MasterRevInFo.strReserveCol5 = txtReserveCol5.Text.Trim
        _MasterRevInFo.strReserveCol6 = txtReserveCol6.Text.Trim
        _MasterRevInFo.strReserveCol7 = txtReserveCol7.Text.Trim
        _MasterRevInFo.strReserveCol8 = txtReserveCol8.Text.Trim

        ' Only written when the editor holds a value; otherwise the record keeps its prior date.
        If Common.GetString(dtpReserveCol9.EditValue).Trim <> String.Empty Then
            _MasterRevInFo.dtReserveCol9 = DateTime.Parse(dtpReserveCol9.DateTime.ToShortDateString & " " & Now.ToShortTimeString)
        End If

        If Common.GetString(dtpReserveCol10.EditValue).Trim <> String.Empty Then
            _MasterRevInFo.dtReserveCol10 = DateTime.Parse(dtpReserveCol10.DateTime.ToShortDateString & " " & Now.ToShortTimeString)
        End If

        ' Spin values go through their string form and Common.GetDouble.
        _MasterRevInFo.dblReservecol11 = Common.GetDouble(spnReserveCol11.Value.ToString)
        _MasterRevInFo.dblReservecol12 = Common.GetDouble(spnReserveCol12.Value.ToString)

        _MasterRevInFo.dblReservecol13 = Common.GetDouble(spnReserveCol13.Value.ToString)
        _MasterRevInFo.dblReservecol14 = Common.GetDouble(spnReserveCol14.Value.ToString)

        ' Memo text is kept untrimmed, unlike the text reserve fields above.
        _MasterRevInFo.strReserveCol15 = MemoReserveCol15.Text

        _MasterRevInFo.intCompanyID = gv_iCompanyId
    End Sub

#End Region

#Region "Process New Value for Look ReceiveBy"

    ''' <summary>
    ''' Adds typed text as a new ReceiveBy row. This needs the lookup's DataSource to be a DataTable
    ''' with a ReceiveBy column, because TryCast returns Nothing for any other source and NewRow
    ''' then fails.
    ''' </summary>
    Private Sub glkReceiveBy_ProcessNewValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)
        Dim dr As DataRow
        dr = TryCast(CType(glkReceiveBy.Properties, DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEditBase). _
            DataSource, DataTable).NewRow

        dr.Item("ReceiveBy") = e.DisplayValue.ToString
        TryCast(CType(glkReceiveBy.Properties, DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEditBase). _
            DataSource, DataTable).Rows.Add(dr)

        ' Refreshes the popup view so the new row is listed before the value is accepted.
        CType(glkReceiveBy.Properties.View, DevExpress.XtraGrid.Views.Grid.GridView).RefreshData()

        ' Setting Handled tells the editor to accept the value instead of rejecting it as not in
        ' the list.
        e.Handled = True
    End Sub

#End Region

#Region "GridLookUpItem.CustomRowCellEdit"

    ''' <summary>
    ''' Runs for each cell. Negative row handles keep their default editors, and a column's default
    ''' editor also stays whenever no branch below assigns one.
    ''' </summary>
    Private Sub gv_CustomRowCellEdit(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gv.CustomRowCellEdit
        If e.RowHandle >= 0 AndAlso Not e.Column Is Nothing Then
            Dim strFldName As String = e.Column.FieldName
            If strFldName = "ResourcesItemCodeNew" Then
                If gv.IsValidRowHandle(e.RowHandle) Then
                    ' An empty item code gets the add-new editor, while filled cells keep the
                    ' column default.
                    If gv.GetRowCellValue(e.RowHandle, "ResourcesItemCodeNew").ToString.Trim = "" Then
                        e.RepositoryItem = gc.RepositoryItems("RepAddNewItem")
                    End If
                End If
            ElseIf strFldName = "ResourcesItemCodeNewForDisplay" Then
                If gv.IsValidRowHandle(e.RowHandle) Then
                    ' Display item codes always use the memo editor on valid rows.
                    e.RepositoryItem = gc.RepositoryItems("RepMemoEditor")
                End If
            ElseIf strFldName = "ItemDescNew" Then
                If gv.IsValidRowHandle(e.RowHandle) Then
                    ' Descriptions with text use the more-description editor, and empty ones keep
                    ' the default.
                    If gv.GetRowCellValue(e.RowHandle, "ItemDescNew").ToString.Trim <> "" Then
                        e.RepositoryItem = gc.RepositoryItems("RepMoreDesc")
                    End If
                End If
            ElseIf strFldName = "Model" Then
                If gv.IsValidRowHandle(e.RowHandle) Then
                    If gv.GetRowCellValue(e.RowHandle, "Model").ToString.Trim <> String.Empty Then
                        e.RepositoryItem = gc.RepositoryItems("Wrapper_Memo")
                    End If
                End If
            ElseIf strFldName = "UOM" Then
                If gv.IsValidRowHandle(e.RowHandle) Then

                    ' An empty UOM gets the inheriting lookup, while a filled one gets the regular
                    ' UOM lookup.
                    If gv.GetRowCellValue(e.RowHandle, "UOM").ToString.Trim = String.Empty Then
                        e.RepositoryItem = gc.RepositoryItems("RepInheritGLKUOM")
                    Else
                        e.RepositoryItem = gc.RepositoryItems("RepGLKUOM")
                    End If

                End If
            ElseIf strFldName = "FieldName6" Then
                If gv.IsValidRowHandle(e.RowHandle) Then
                    ' Only empty cells in FieldName6 and FieldName7 get their own repository
                    ' items.
                    If gv.GetRowCellValue(e.RowHandle, "FieldName6").ToString.Trim = String.Empty Then
                        e.RepositoryItem = gc.RepositoryItems("RepositoryItem6")
                    End If
                End If
            ElseIf strFldName = "FieldName7" Then
                If gv.IsValidRowHandle(e.RowHandle) Then
                    If gv.GetRowCellValue(e.RowHandle, "FieldName7").ToString.Trim = String.Empty Then
                        e.RepositoryItem = gc.RepositoryItems("RepositoryItem7")
                    End If
                End If
            ElseIf strFldName = "FieldName8" Then
                If gv.IsValidRowHandle(e.RowHandle) Then
                    If gv.GetRowCellValue(e.RowHandle, "FieldName8").ToString.Trim = String.Empty Then
                        ' FieldName8 uses the RepMoreDesc field directly rather than a lookup by
                        ' name in gc.RepositoryItems.
                        e.RepositoryItem = RepMoreDesc
                    End If
                End If
            End If
        End If

    End Sub

#End Region

#Region "UOM FocusedRowChanged Then Hide LoT-UpShift"

    ''' <summary>
    ''' Setting e.Cancel stops the in-place editor from opening; otherwise it opens with its default
    ''' state.
    ''' </summary>
    Private Sub gv_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gv.ShowingEditor
        If gv.IsValidRowHandle(gv.FocusedRowHandle) AndAlso Not gv.FocusedColumn Is Nothing Then
            If gv.FocusedColumn Is gv.Columns("UOM") Then

                ' For the UOM column, the item's UOMs are loaded into the hash table and the
                ' lookup is filtered for this row before the editor opens. A row without an item
                ' cannot edit UOM.
                If gv.GetRowCellValue(gv.FocusedRowHandle, "ItemCode").ToString.Trim <> String.Empty Then

                    AddUOMIntoHashTbl(gv.GetRowCellValue(gv.FocusedRowHandle, "ItemCode").ToString.Trim)
                    SetUOMFilterForSelectedRow(RepUOM, gv.FocusedRowHandle)

                Else

                    e.Cancel = True

                End If

            ElseIf gv.FocusedColumn Is gv.Columns("Lot") Then

                ' Lot is the reverse case and is editable only while ItemCode is empty.
                If gv.GetRowCellValue(gv.FocusedRowHandle, "ItemCode").ToString.Trim <> String.Empty Then
                    e.Cancel = True
                Else
                    e.Cancel = False
                End If

            ElseIf gv.FocusedColumn Is gv.Columns("UpShift") Then

                ' UpShift needs an ItemCode before it can be edited.
                If gv.GetRowCellValue(gv.FocusedRowHandle, "ItemCode").ToString.Trim = String.Empty Then
                    e.Cancel = True
                Else
                    e.Cancel = False
                End If

            ElseIf gv.FocusedColumn Is gv.Columns("Donated") Then


                ' Donated follows the same rule as UpShift.
                If gv.GetRowCellValue(gv.FocusedRowHandle, "ItemCode").ToString.Trim = String.Empty Then
                    e.Cancel = True
                Else
                    e.Cancel = False
                End If

            ElseIf arrReserveColHide.Count > 0 AndAlso arrReserveColHide.Contains(gv.FocusedColumn.FieldName) Then

                ' Hidden reserve columns listed in arrReserveColHide also need an ItemCode before
                ' editing.
                If gv.GetRowCellValue(gv.FocusedRowHandle, "ItemCode").ToString.Trim = String.Empty Then
                    e.Cancel = True
                Else
                    e.Cancel = False
                End If

            End If
        End If
    End Sub

#End Region

End Class

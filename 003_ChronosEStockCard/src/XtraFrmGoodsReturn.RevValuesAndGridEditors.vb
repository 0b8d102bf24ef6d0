' Copies the goods return form's state into revision records and picks the cell editors for its
' two detail grids. Each detail builder reads one row of either the inventory grid gv or the
' non-inventory grid gvNonInventory into a GoodsReturnRevRelDetailTable row. The master builder
' reads the header controls, the first row of DsPO and the caller's currency ratio. Both builders
' stamp the revision with the form-level intmanualcurrentrunningno, which also sets the master
' status. Before the ReturnUOM editor opens, the grid handlers load the item's units and filter
' the UOM editor, and the Reason lookup keeps any new text the user types.
Imports DevExpress.XtraEditors.Controls
Imports Chronos.EStockCard.clsStockRequisition
Imports Chronos.EStockCard.clsStockRequisitionCmd
Imports Chronos.EStockCard.clsGoodsReturn
Imports Chronos.EStockCard.clsGoodsReturnCmd
Imports DevExpress.Skins

Partial Public Class XtraFrmGoodsReturn
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Process Function Section after saving data into db"

    ''' <summary>
    ''' This function will set the value into detail revision record table row field Value for Inventory
    ''' </summary>
    ''' <remarks>For Customization</remarks>
    Protected Sub ContructValueForRevDetail(ByRef _detailRow As clsNewGoodsReturn.GoodsReturnRevRelDetailTable, ByVal RowNumber As Integer)
        ' RowNumber must be a row handle of gv. Integer.Parse throws unless the intTxnNo cell
        ' holds a plain integer.
        _detailRow.intTxnNo = Integer.Parse(gv.GetRowCellValue(RowNumber, "intTxnNo").ToString())
        ' The revision number comes from the same running number that ConstructValueForMasterRev
        ' uses, so the detail rows and the master record agree.
        _detailRow.intRevTxnNo = intmanualcurrentrunningno
        ' Inventory and non-inventory rows go into the same revision table, and this literal is
        ' what tells them apart.
        _detailRow.ItemType = "Inventory"
        ' Nullable columns go through Common.GetString or Common.GetDouble. strItemCode and the
        ' string reserve columns are read with ToString directly, so they expect the cell to hold
        ' a value.
        _detailRow.GrnNo = Common.GetString(gv.GetRowCellValue(RowNumber, "GrnNo"))
        _detailRow.strItemCode = gv.GetRowCellValue(RowNumber, "strItemCode").ToString()
        _detailRow.strItemDesc = Common.GetString(gv.GetRowCellValue(RowNumber, "strItemDesc"))
        _detailRow.strSuppItemCode = Common.GetString(gv.GetRowCellValue(RowNumber, "strSuppItemCode"))
        _detailRow.ReceiveQty = Common.GetDouble(gv.GetRowCellValue(RowNumber, "ReceiveQty"))
        _detailRow.ReceiveUOM = Common.GetString(gv.GetRowCellValue(RowNumber, "ReceiveUOM"))
        _detailRow.LocCode = Common.GetString(gv.GetRowCellValue(RowNumber, "LocCode"))
        _detailRow.SerialNo = Common.GetString(gv.GetRowCellValue(RowNumber, "SerialNo"))
        _detailRow.ReturnQty = Common.GetDouble(gv.GetRowCellValue(RowNumber, "ReturnQty"))
        _detailRow.ReturnUOM = Common.GetString(gv.GetRowCellValue(RowNumber, "ReturnUOM"))
        _detailRow.Reason = Common.GetString(gv.GetRowCellValue(RowNumber, "Reason"))
        ' If the cell text is empty, the assignment is skipped and the field keeps the value the
        ' row already had, instead of becoming zero. For example, "" leaves the field unchanged,
        ' while "12.5" sets 12.5.
        If gv.GetRowCellValue(RowNumber, "dblReserveCol1").ToString() <> String.Empty Then _detailRow.dblReserveCol1 = Double.Parse(gv.GetRowCellValue(RowNumber, "dblReserveCol1").ToString())
        If gv.GetRowCellValue(RowNumber, "dblReserveCol2").ToString() <> String.Empty Then _detailRow.dblReserveCol2 = Double.Parse(gv.GetRowCellValue(RowNumber, "dblReserveCol2").ToString())
        _detailRow.strReserveCol3 = gv.GetRowCellValue(RowNumber, "strReserveCol3").ToString()
        _detailRow.strReserveCol4 = gv.GetRowCellValue(RowNumber, "strReserveCol4").ToString()
        _detailRow.strReserveCol5 = gv.GetRowCellValue(RowNumber, "strReserveCol5").ToString()
        ' The grid field is strMoreDesc, but it is stored in the MoreDesc property.
        _detailRow.MoreDesc = Common.GetString(gv.GetRowCellValue(RowNumber, "strMoreDesc"))
        _detailRow.IntCompanyID = SystemInformation.intCompanyID
    End Sub

    ''' <summary>
    ''' Constrcut another value into GoodsReturnRevRelDetailTable row.
    ''' </summary>
    ''' <param name="_detailRow">GoodsReturnRevRelDetailTable row</param>
    ''' <param name="RowNumber">The row index</param>
    ''' <remarks>This function is to use for Non Inventory details add more</remarks>
    Protected Sub ContructValueForRevDetailForNonInventory(ByRef _detailRow As clsNewGoodsReturn.GoodsReturnRevRelDetailTable, ByVal RowNumber As Integer)
        ' Mirrors the inventory builder field for field, but reads gvNonInventory, so RowNumber
        ' must be a handle of that grid. The order of assignments does not affect the result.
        _detailRow.intTxnNo = Integer.Parse(gvNonInventory.GetRowCellValue(RowNumber, "intTxnNo").ToString())
        _detailRow.intRevTxnNo = intmanualcurrentrunningno
        ' The literal must match the item-type text that is used wherever non-inventory revision
        ' rows are told apart.
        _detailRow.ItemType = "Non Inventory"
        _detailRow.GrnNo = Common.GetString(gvNonInventory.GetRowCellValue(RowNumber, "GrnNo"))
        _detailRow.strItemCode = gvNonInventory.GetRowCellValue(RowNumber, "strItemCode").ToString()
        _detailRow.strItemDesc = Common.GetString(gvNonInventory.GetRowCellValue(RowNumber, "strItemDesc"))
        _detailRow.strSuppItemCode = Common.GetString(gvNonInventory.GetRowCellValue(RowNumber, "strSuppItemCode"))
        _detailRow.ReceiveQty = Common.GetDouble(gvNonInventory.GetRowCellValue(RowNumber, "ReceiveQty"))
        _detailRow.ReceiveUOM = Common.GetString(gvNonInventory.GetRowCellValue(RowNumber, "ReceiveUOM"))
        _detailRow.LocCode = Common.GetString(gvNonInventory.GetRowCellValue(RowNumber, "LocCode"))
        _detailRow.SerialNo = Common.GetString(gvNonInventory.GetRowCellValue(RowNumber, "SerialNo"))
        _detailRow.ReturnQty = Common.GetDouble(gvNonInventory.GetRowCellValue(RowNumber, "ReturnQty"))
        _detailRow.ReturnUOM = Common.GetString(gvNonInventory.GetRowCellValue(RowNumber, "ReturnUOM"))
        _detailRow.Reason = Common.GetString(gvNonInventory.GetRowCellValue(RowNumber, "Reason"))
        If gvNonInventory.GetRowCellValue(RowNumber, "dblReserveCol1").ToString() <> String.Empty Then _detailRow.dblReserveCol1 = Double.Parse(gvNonInventory.GetRowCellValue(RowNumber, "dblReserveCol1").ToString())
        If gvNonInventory.GetRowCellValue(RowNumber, "dblReserveCol2").ToString() <> String.Empty Then _detailRow.dblReserveCol2 = Double.Parse(gvNonInventory.GetRowCellValue(RowNumber, "dblReserveCol2").ToString())
        _detailRow.strReserveCol3 = gvNonInventory.GetRowCellValue(RowNumber, "strReserveCol3").ToString()
        _detailRow.strReserveCol4 = gvNonInventory.GetRowCellValue(RowNumber, "strReserveCol4").ToString()
        _detailRow.strReserveCol5 = gvNonInventory.GetRowCellValue(RowNumber, "strReserveCol5").ToString()
        _detailRow.IntCompanyID = SystemInformation.intCompanyID
        _detailRow.MoreDesc = Common.GetString(gvNonInventory.GetRowCellValue(RowNumber, "strMoreDesc"))
    End Sub

    ''' <summary>
    ''' Values construct into master Rev Return record table
    ''' </summary>
    Protected Sub ConstructValueForMasterRev(ByRef _MasterRevInFo As clsNewGoodsReturn.GoodsReturnRevRelTable, ByRef ratio As Double)

        ' The supplier code and name are copied only when the lookup holds a non-blank key. The
        ' name is the lookup's display text.
        If glkSupplier.EditValue IsNot Nothing AndAlso glkSupplier.EditValue.ToString.Trim <> String.Empty Then
            _MasterRevInFo.strSuppCode = glkSupplier.EditValue.ToString
            _MasterRevInFo.strSuppName = glkSupplier.Text
        Else
            _MasterRevInFo.strSuppName = String.Empty
            _MasterRevInFo.strSuppName = String.Empty
        End If
        _MasterRevInFo.bMultipleSupp = False
        _MasterRevInFo.strContact = cboAttentionTo.Text.Trim
        _MasterRevInFo.strTelNo = txtSuppTelNo.Text.Trim
        _MasterRevInFo.strFaxNo = txtFaxNo.Text.Trim
        _MasterRevInFo.strBillTo = MemoAddress.Text.Trim

        ' The ship-to address comes from the first row of DsPO when there is one. Otherwise it
        ' falls back to the billing memo when the checkbox is ticked, and to an empty string when
        ' it is not.
        If Not DsPO Is Nothing AndAlso DsPO.Tables.Count > 0 AndAlso DsPO.Tables(0).Rows.Count > 0 Then
            _MasterRevInFo.strShipTo = DsPO.Tables(0).Rows(0)(Col_ShipAddress).ToString
        Else
            If ChkShipSameBill.CheckState = CheckState.Checked Then
                _MasterRevInFo.strShipTo = MemoAddress.Text
            Else
                _MasterRevInFo.strShipTo = String.Empty
            End If
        End If

        ' Only Nothing falls back to the system currency. A non-null EditValue is trimmed and
        ' stored as it is.
        If glkCurrency.EditValue Is Nothing Then
            _MasterRevInFo.strcurrency = SystemInformation.strCurrency
        Else
            _MasterRevInFo.strcurrency = glkCurrency.EditValue.ToString.Trim
        End If

        ' ratio is passed ByRef but is only read here, so the caller's value is stored unchanged.
        _MasterRevInFo.cratio = ratio

        ' Uses the same DsPO source as ship-to. A DBNull in ShipSameBillAddr, or no DsPO row at
        ' all, falls back to the checkbox state.
        If Not DsPO Is Nothing AndAlso DsPO.Tables.Count > 0 AndAlso DsPO.Tables(0).Rows.Count > 0 Then
            If Convert.IsDBNull(DsPO.Tables(0).Rows(0)(ShipSameBillAddr)) Then
                _MasterRevInFo.bShipToSame = ChkShipSameBill.Checked
            Else
                _MasterRevInFo.bShipToSame = CBool(DsPO.Tables(0).Rows(0)(ShipSameBillAddr))
            End If
        Else
            _MasterRevInFo.bShipToSame = ChkShipSameBill.Checked
        End If

        ' A running number of -1 always gives status "Save". Any other number keeps the status
        ' text box.
        If intmanualcurrentrunningno = -1 Then
            _MasterRevInFo.strStatus = "Save"
        Else
            _MasterRevInFo.strStatus = txtStatus.Text.Trim
        End If

        ' Combines the picker's day with the current clock time by going through short date and
        ' time strings. For example, picker day D and clock 14:30:45 give D at 14:30, because the
        ' seconds are dropped. The parse relies on the current culture's formats.
        _MasterRevInFo.dtTxnDate = DateTime.Parse(dtTxnDate.DateTime.ToShortDateString & " " & Now.ToShortTimeString)
        ' A blank revision box is stored as revision "00".
        If txtRevision.Text.Trim = String.Empty Then
            _MasterRevInFo.strRevisionNo = "00"
        Else
            _MasterRevInFo.strRevisionNo = txtRevision.Text.Trim
        End If

        ' An empty cost center lookup is stored as -1. A non-empty key must parse as an integer.
        If Common.GetString(glkCostCenter.EditValue) <> String.Empty Then _MasterRevInFo.intCostCenter = Integer.Parse(Common.GetString(glkCostCenter.EditValue)) Else _MasterRevInFo.intCostCenter = -1
        _MasterRevInFo.strModUser = SystemInformation.UserInformation.UserID
        ' Creator and modifier are both set to the current user, so this builder does not keep the
        ' original creator.
        _MasterRevInFo.strCreator = SystemInformation.UserInformation.UserID
        ' The modification stamp is today's date plus the current time, to the minute.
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
        ' The reserve dates are set only when the editor holds a value. Each one uses the same
        ' day-plus-current-time combination as dtTxnDate.
        If Common.GetString(dtpReserveCol9.EditValue).Trim <> String.Empty Then _MasterRevInFo.dtReserveCol9 = DateTime.Parse(dtpReserveCol9.DateTime.ToShortDateString & " " & Now.ToShortTimeString)
        If Common.GetString(dtpReserveCol10.EditValue).Trim <> String.Empty Then _MasterRevInFo.dtReserveCol10 = DateTime.Parse(dtpReserveCol10.DateTime.ToShortDateString & " " & Now.ToShortTimeString)
        ' Spin editor values are converted to Double through their string form.
        _MasterRevInFo.dblReservecol11 = Double.Parse(spnReserveCol11.Value.ToString())
        _MasterRevInFo.dblReservecol12 = Double.Parse(spnReserveCol12.Value.ToString())
        _MasterRevInFo.dblReservecol13 = Double.Parse(spnReserveCol13.Value.ToString())
        _MasterRevInFo.dblReservecol14 = Double.Parse(spnReserveCol14.Value.ToString())
        _MasterRevInFo.strReserveCol15 = MemoReserveCol15.Text
        _MasterRevInFo.intCompanyID = SystemInformation.intCompanyID
        _MasterRevInFo.returnamount = Common.GetDouble(txtReturnAmount.EditValue)
    End Sub

#End Region

#Region "Repository Control  Event Raising"

    ''' <summary>
    ''' Accepts text typed into the Reason lookup by adding a row to its DataTable source, with the
    ''' text in the first column. It then refreshes the popup view so the new entry can be chosen,
    ''' and sets Handled so the editor keeps the value.
    ''' </summary>
    Private Sub RepReason_ProcessNewValue(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)

        Dim _datarow As DataRow = TryCast(RepReason.DataSource, DataTable).NewRow
        _datarow(0) = e.DisplayValue.ToString
        TryCast(RepReason.DataSource, DataTable).Rows.Add(_datarow)
        RepReason.View.RefreshData()

        e.Handled = True
    End Sub

#End Region

#Region "GridControl Event Handles"

    ''' <summary>
    ''' Grid Inventory details
    ''' </summary>
    Private Sub gv_CustomRowCellEdit(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gv.CustomRowCellEdit
        ' Negative handles are group rows or the new-item row, and they keep the grid's default
        ' editor.
        If e.RowHandle >= 0 AndAlso Not e.Column Is Nothing Then
            Dim strFieldName As String = e.Column.FieldName
            Select Case strFieldName
                Case "ReceiveUOM"
                    ' The two UOM editors are taken from the grid's repository by name. Columns
                    ' not listed here keep their default editor.
                    e.RepositoryItem = gc.RepositoryItems("rreceiveUOM")
                Case "ReturnUOM"
                    e.RepositoryItem = gc.RepositoryItems("treturnUOM")
                Case "strMoreDesc"
                    e.RepositoryItem = RepMoreDesc
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Grid Inventory details
    ''' </summary>
    Private Sub gv_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gv.ShowingEditor
        ' Runs just before an editor opens, and acts only when the focused cell is in the
        ' ReturnUOM column of a valid row.
        If gv.IsValidRowHandle(gv.FocusedRowHandle) AndAlso Not gv.FocusedColumn Is Nothing Then
            If gv.FocusedColumn Is gv.Columns("ReturnUOM") Then
                If gv.GetRowCellValue(gv.FocusedRowHandle, "strItemCode").ToString.Trim <> String.Empty Then
                    ' The item's units must be loaded into the hash table before the filter is
                    ' applied. A blank item code skips the load, but the filter is still set.
                    AddUOMIntoHashTbl(gv.GetRowCellValue(gv.FocusedRowHandle, "strItemCode").ToString.Trim)
                End If
                ' The filter is scoped to the focused row, so each row's dropdown lists only the
                ' units that belong to that row's item.
                SetUOMFilterForSelectedRow(RepUOM, gv.FocusedRowHandle)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Grid for non -Inventory
    ''' </summary>
    Private Sub gvNonInventory_CustomRowCellEdit(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gvNonInventory.CustomRowCellEdit
        ' In the non-inventory grid, ReturnUOM uses RepUOM directly, and Reason uses RepReason,
        ' which accepts new values through RepReason_ProcessNewValue.
        If e.RowHandle >= 0 AndAlso Not e.Column Is Nothing Then
            Dim strFieldName As String = e.Column.FieldName
            Select Case strFieldName
                Case "ReturnUOM"
                    e.RepositoryItem = RepUOM
                Case "Reason"
                    e.RepositoryItem = RepReason
                Case "strMoreDesc"
                    e.RepositoryItem = RepNonMoreDesc
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Grid for Non Inventory
    ''' </summary>
    Private Sub gvNonInventory_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gvNonInventory.ShowingEditor
        ' Same flow as gv_ShowingEditor, but every handle and cell read comes from gvNonInventory.
        If gvNonInventory.IsValidRowHandle(gvNonInventory.FocusedRowHandle) AndAlso Not gvNonInventory.FocusedColumn Is Nothing Then
            If gvNonInventory.FocusedColumn Is gvNonInventory.Columns("ReturnUOM") Then
                If gvNonInventory.GetRowCellValue(gvNonInventory.FocusedRowHandle, "strItemCode").ToString.Trim <> String.Empty Then
                    AddUOMIntoHashTbl(gvNonInventory.GetRowCellValue(gvNonInventory.FocusedRowHandle, "strItemCode").ToString.Trim)
                End If
                ' The focused handle passed here belongs to gvNonInventory, not gv.
                SetUOMFilterForSelectedRow(RepUOM, gvNonInventory.FocusedRowHandle)
            End If
        End If
    End Sub

#End Region

End Class

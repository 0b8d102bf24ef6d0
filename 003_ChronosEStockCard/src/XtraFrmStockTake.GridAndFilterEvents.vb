' Loads stock-take rows into the grid and checks the rows the user edits. Rows come from three
' sources: an item search dialog, a location chosen in a dialog or typed into the combo, or a
' typed transaction number. Each loader calls a lookup, wraps the first returned table in
' gridDataView and binds it to gdStockTake. It also keeps the chosen filter in one of the
' StringBuilder fields. When focus leaves a row while the grid is editable, that row's serial
' number, item code and UOM are checked against lookups, and its description and pack size are
' filled in.
#Region "Imports"
Imports System.Text
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports Built = Chronos.EStockCard.My.Resources
#End Region
Partial Public Class XtraFrmStockTake
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Rebuilt by the item and location loaders before each Get_Loc_Info call, so no query reuses
    ''' an earlier instance.
    ''' </summary>
    Dim rpt As clsStockTake
    ''' <summary>
    ''' View over the first table of the latest load and the grid's data source. Each successful
    ''' load replaces it.
    ''' </summary>
    Dim gridDataView As DataView
    ''' <summary>
    ''' Set to the trimmed transaction number as soon as it is looked up, even when that lookup then
    ''' finds no rows.
    ''' </summary>
    Dim strCurTxnNo As String
    ''' <summary>
    ''' WHERE clause built by cboLctCode_Validated. It stays empty when the location combo is
    ''' disabled, so an empty string is passed to Get_Loc_Info.
    ''' </summary>
    Dim sbWhere As StringBuilder
    ''' <summary>
    ''' Holds a bare location code, not a clause. It is filled only by the location dialog and is
    ''' reset to empty when the combo is cleared or a location is typed.
    ''' </summary>
    Dim sbWhereLctCode As StringBuilder
    ''' <summary>
    ''' Holds the item search's where clause without the leading WHERE.
    ''' </summary>
    Dim strWhere As StringBuilder

    ''' <summary>
    ''' Only the UOMQty3 and UOMQty1 cells get RepTextEdit. Every other column keeps its default
    ''' editor, and the null check skips calls that carry no column.
    ''' </summary>
    Private Sub gvStockTake_CustomRowCellEdit(ByVal c As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gvStockTake.CustomRowCellEdit
        If e.Column IsNot Nothing Then
            Dim strField As String = e.Column.FieldName
            If strField = "UOMQty3" OrElse strField = "UOMQty1" Then
                e.RepositoryItem = RepTextEdit
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs three checks in order on the row being left (PrevFocusedRowHandle): serial, then item
    ''' code, then UOM. The first failure shows a warning and returns, which skips the later checks
    ''' and fills. Focus is not moved back, so the user stays on the new row.
    ''' </summary>
    Private Sub gvStockTake_FocusedRowChanged(ByVal c As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvStockTake.FocusedRowChanged
        ' A read-only grid, for example before any load, skips every lookup.
        If gvStockTake.OptionsBehavior.Editable = False Then
            Exit Sub
        End If
        ' A blank serial skips this block. Otherwise the serial's record is looked up, and any
        ' non-blank item code or UOM on the row must match that record.
        If gvStockTake.GetRowCellValue(e.PrevFocusedRowHandle, "Serial_No") IsNot Nothing Then
            If gvStockTake.GetRowCellValue(e.PrevFocusedRowHandle, "Serial_No").ToString.Trim() = String.Empty Then
            Else
                Dim strSerialNo As String = CStr(gvStockTake.GetRowCellValue(e.PrevFocusedRowHandle, "Serial_No"))
                Dim objItemDataSet As New DataSet
                objItemDataSet = Common.LookupItemBySerialNo(Program.User.ExtraInfo, strSerialNo.Trim, Program.User.UserName)

                ' A null dataset or an empty first table counts as an unknown serial and produces
                ' the invalid-serial warning.
                If Not objItemDataSet Is Nothing AndAlso Not objItemDataSet.Tables(0) Is Nothing AndAlso objItemDataSet.Tables(0).Rows.Count > 0 Then
                    If gvStockTake.GetRowCellValue(e.PrevFocusedRowHandle, "Item_Code").ToString.Trim = String.Empty Then
                    Else
                        ' The comparison is case-insensitive after trimming, so a row value of
                        ' "ab1 " matches a record value of "AB1".
                        If gvStockTake.GetRowCellValue(e.PrevFocusedRowHandle, "Item_Code").ToString.ToUpper.Trim <> objItemDataSet.Tables(0).Rows(0)("Item_Code").ToString.ToUpper.Trim Then
                            XtraMessageBox.Show(LookAndFeel, Built.Msg_CYCLE_COUNT_ITEM_CODE_START + gvStockTake.GetRowCellValue(e.PrevFocusedRowHandle, "Item_Code").ToString.Trim + Built.Msg_CYCLE_COUNT_ITEM_CODE_END + gvStockTake.GetRowCellValue(e.PrevFocusedRowHandle, "Serial_No").ToString().Trim, Built.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If

                    End If
                    If gvStockTake.GetRowCellValue(e.PrevFocusedRowHandle, "UOM").ToString.Trim = String.Empty Then
                    Else
                        If gvStockTake.GetRowCellValue(e.PrevFocusedRowHandle, "UOM").ToString.ToUpper.Trim <> objItemDataSet.Tables(0).Rows(0)("UOM").ToString.ToUpper.Trim Then
                            XtraMessageBox.Show(LookAndFeel, Built.Msg_CYCLE_COUNT_UOM_START + gvStockTake.GetRowCellValue(e.PrevFocusedRowHandle, "UOM").ToString.Trim + Built.Msg_CYCLE_COUNT_UOM_END + gvStockTake.GetRowCellValue(e.PrevFocusedRowHandle, "Serial_No").ToString.Trim, Built.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If

                    End If
                Else
                    XtraMessageBox.Show(LookAndFeel, Built.Msg_CYCLE_COUNT_INVALID_SERIAL_NO + gvStockTake.GetRowCellValue(e.PrevFocusedRowHandle, "Serial_No").ToString.Trim, Built.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If
        End If
        ' A blank item code skips this block. When the lookup finds the code, the record's
        ' Item_Desc is copied into the row being left.
        If gvStockTake.GetRowCellValue(e.PrevFocusedRowHandle, "Item_Code") IsNot Nothing Then
            If gvStockTake.GetRowCellValue(e.PrevFocusedRowHandle, "Item_Code").ToString.Trim() = String.Empty Then
            Else
                Dim strItemCode As String = CStr(gvStockTake.GetRowCellValue(e.PrevFocusedRowHandle, "Item_Code"))
                Dim objItemDataSet As New DataSet
                objItemDataSet = Common.LookupItemDetailByItemCode(Program.User.ExtraInfo, strItemCode.Trim, Program.User.UserName)

                If Not objItemDataSet Is Nothing AndAlso Not objItemDataSet.Tables(0) Is Nothing AndAlso objItemDataSet.Tables(0).Rows.Count > 0 Then
                    If gvStockTake.GetRowCellValue(e.PrevFocusedRowHandle, "Item_Code").ToString.ToUpper.Trim = objItemDataSet.Tables(0).Rows(0)("Item_Code").ToString.ToUpper.Trim Then
                        gvStockTake.SetRowCellValue(e.PrevFocusedRowHandle, "Item_Desc", objItemDataSet.Tables(0).Rows(0)("Item_Desc").ToString)
                        gvStockTake.UpdateCurrentRow()
                    End If
                Else
                    ' The message places the row's item code in the item-code text and then
                    ' appends the same code again.
                    XtraMessageBox.Show(LookAndFeel, Built.Msg_CYCLE_COUNT_ITEM_CODE_START + gvStockTake.GetRowCellValue(e.PrevFocusedRowHandle, "Item_Code").ToString.Trim + Built.Msg_CYCLE_COUNT_ITEM_CODE_END + strItemCode, Built.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If
        End If
        ' A UOM is checked only when an item code is also present. strUOM actually holds the item
        ' code, which is used to look up the item's details again.
        If gvStockTake.GetRowCellValue(e.PrevFocusedRowHandle, "UOM") IsNot Nothing Then
            If gvStockTake.GetRowCellValue(e.PrevFocusedRowHandle, "UOM").ToString.Trim() = String.Empty Then
            Else
                If gvStockTake.GetRowCellValue(e.PrevFocusedRowHandle, "Item_Code").ToString.Trim = String.Empty Then
                Else
                    Dim strUOM As String = CStr(gvStockTake.GetRowCellValue(e.PrevFocusedRowHandle, "Item_Code"))
                    Dim objItemDataSet As New DataSet
                    objItemDataSet = Common.LookupItemDetailByItemCode(Program.User.ExtraInfo, strUOM.Trim, Program.User.UserName)

                    If Not objItemDataSet Is Nothing AndAlso Not objItemDataSet.Tables(0) Is Nothing AndAlso objItemDataSet.Tables(0).Rows.Count > 0 Then
                        ' When the UOM matches the record, Pack_Size is copied. A mismatching UOM
                        ' on a found item produces no warning and no change.
                        If gvStockTake.GetRowCellValue(e.PrevFocusedRowHandle, "UOM").ToString.ToUpper.Trim = objItemDataSet.Tables(0).Rows(0)("UOM").ToString.ToUpper.Trim Then
                            gvStockTake.SetRowCellValue(e.PrevFocusedRowHandle, "Pack_Size", objItemDataSet.Tables(0).Rows(0)("Pack_Size").ToString.Trim)
                            gvStockTake.UpdateCurrentRow()
                        End If
                    Else
                        ' The invalid-UOM warning appears only when the item lookup itself returns
                        ' nothing.
                        XtraMessageBox.Show(LookAndFeel, Built.Msg_CYCLE_COUNT_INVALID_UOM + gvStockTake.GetRowCellValue(e.PrevFocusedRowHandle, "UOM").ToString.Trim, Built.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the item search with the typed text passed through ConvertSQLString. A false bStatus
    ''' leaves the grid as it is.
    ''' </summary>
    Private Sub cmdRFilter_Click(ByVal c As Object, ByVal e As System.EventArgs) Handles cmdRFilter.Click
        Dim objSearch As SearchItemResult = XtraFrmSearchItem.SearchItemResults(Program.User.ConvertSQLString(cboItemCode.Text.ToString.Trim), True, ItemType.Inventory)
        If objSearch.bStatus = False Then
            Exit Sub
        Else
            ' Switching the radio to the item mode and resetting the variables and controls
            ' happens before the query, so it happens even if the query returns no tables.
            rbItem.Checked = True 'if found item then refresh grid with item selection.
            Call ClearStockTakeVariable()
            Call DisableStockTakeControls()
            cmdSave.Enabled = True
            rpt = Nothing
            rpt = New clsStockTake

            ' The search's clause is wrapped with " WHERE ", so strWhereClause must be a bare
            ' condition.
            ds = rpt.Get_Loc_Info(Program.User.ExtraInfo, Program.User.UserName, " WHERE " + objSearch.strWhereClause + " ", Built.Msg_None, "", False, True)
            ' With no tables returned, only the cursor is reset and the previous data source stays
            ' bound.
            If ds.Tables.Count = 0 Then
                Me.Cursor = Cursors.Default
                Exit Sub
            Else

                Dim dtvDataManager As New DataViewManager(ds)
                gridDataView = dtvDataManager.CreateDataView(ds.Tables(0))
                gdStockTake.DataSource = gridDataView
                gvStockTake.OptionsBehavior.Editable = True
                gvStockTake.OptionsView.ColumnAutoWidth = False
                ' Clearing EditValue lets NullText act as a caption for the selection. For codes
                ' A1 and B2 it reads "A1...".
                cboItemCode.EditValue = Nothing
                strWhere = New StringBuilder
                strWhere.Append(objSearch.strWhereClause)
                If objSearch.arrItemCode.Count = 1 Then
                    cboItemCode.Properties.NullText = objSearch.arrItemCode(0).ToString
                ElseIf objSearch.arrItemCode.Count > 1 Then
                    cboItemCode.Properties.NullText = objSearch.arrItemCode(0).ToString() + "..."
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Location picked through a dialog. The query is limited to rows with Current_Qty &gt; 0 at
    ''' the dialog's strLocationCode, escaped with ConvertSQLString.
    ''' </summary>
    Private Sub cmdLocation_Click(ByVal c As Object, ByVal e As System.EventArgs) Handles cmdLocation.Click
        Dim sForm As New XtraFrmSearchLocation
        sForm.StartPosition = FormStartPosition.CenterScreen
        sForm.MaximumAllowSelect = -1
        sForm.ShowDialog()

        ' A cancelled dialog changes nothing.
        If sForm.Canceled = False Then
            rbLocation.Checked = True
            Call ClearStockTakeVariable()
            Call DisableStockTakeControls()
            cmdSave.Enabled = True
            rpt = Nothing
            rpt = New clsStockTake
            ds = rpt.Get_Loc_Info(Program.User.ExtraInfo, Program.User.UserName, " WHERE Current_Qty > 0 And Location_Code = '" + Program.User.ConvertSQLString(sForm.strLocationCode) + "'", Built.Msg_None, "", False, True)
            If ds.Tables.Count = 0 Then
                Me.Cursor = Cursors.Default
                Exit Sub
            Else

                Dim dtvDataManager As New DataViewManager(ds)
                gridDataView = dtvDataManager.CreateDataView(ds.Tables(0))
                gdStockTake.DataSource = gridDataView
                gvStockTake.OptionsBehavior.Editable = True
                gvStockTake.OptionsView.ColumnAutoWidth = False
                cboLctCode.EditValue = Nothing
                sbWhereLctCode = New StringBuilder
                sbWhereLctCode.Append(sForm.strLocationCode)

                ' The caption comes from column 1 of the dialog's first returned row, with "..."
                ' added when several rows came back. When there is no dataset, the not-found text
                ' is shown. Zero rows leaves the caption unchanged.
                If sForm.ReturnDataset Is Nothing Then
                    cboLctCode.Properties.NullText = Built.LocationNameNotFound
                ElseIf sForm.ReturnDataset.Tables(0).Rows.Count > 1 Then
                    cboLctCode.Properties.NullText = sForm.ReturnDataset.Tables(0).Rows(0)(1).ToString + "..."
                ElseIf sForm.ReturnDataset.Tables(0).Rows.Count = 1 Then
                    cboLctCode.Properties.NullText = sForm.ReturnDataset.Tables(0).Rows(0)(1).ToString.Trim
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The four rank check boxes can be used only while the hit-rank option is selected.
    ''' </summary>
    Private Sub rbHitRank_CheckedChanged(ByVal c As Object, ByVal e As System.EventArgs) Handles rbHitRank.CheckedChanged
        If rbHitRank.Checked Then
            chkHigh.Enabled = True
            chkMedium.Enabled = True
            chkLower.Enabled = True
            chkNoMove.Enabled = True
        Else
            chkHigh.Enabled = False
            chkMedium.Enabled = False
            chkLower.Enabled = False
            chkNoMove.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Emptying the combo drops the stored location code so it is not applied later.
    ''' </summary>
    Private Sub cboLctCode_EditValueChanged(ByVal c As Object, ByVal e As System.EventArgs) Handles cboLctCode.EditValueChanged
        If cboLctCode.EditValue Is Nothing OrElse cboLctCode.EditValue.ToString.Trim = String.Empty Then
            sbWhereLctCode = New StringBuilder
        End If
    End Sub

#Region "Filter Location Code "
    ''' <summary>
    ''' Loads rows for a typed location. It leaves early when editing is not allowed or the text is
    ''' blank.
    ''' </summary>
    Private Sub cboLctCode_Validated(ByVal c As Object, ByVal e As System.EventArgs) Handles cboLctCode.Validated
        If CanEditStockTake() = False Then
            Exit Sub
        End If
        If cboLctCode.Text.Trim = String.Empty Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor

        Call ClearStockTakeVariable()
        Call DisableStockTakeControls()
        cmdSave.Enabled = True

        rpt = Nothing
        rpt = New clsStockTake
        sbWhere = New StringBuilder
        sbWhereLctCode = Nothing
        sbWhereLctCode = New StringBuilder
        ' The text was already checked as non-blank, so only Enabled decides whether the filter is
        ' applied.
        If cboLctCode.Enabled = True AndAlso
            cboLctCode.Text.Trim <> String.Empty Then
            sbWhere.Append(" WHERE Current_Qty > 0 And Location_Code = '" + Program.User.ConvertSQLString(cboLctCode.Text.Trim) + "'")
        End If
        ds = rpt.Get_Loc_Info(Program.User.ExtraInfo, Program.User.UserName, sbWhere.ToString, Built.Msg_None, "", False, True)
        If ds.Tables.Count = 0 Then
            Me.Cursor = Cursors.Default
            Exit Sub
        Else

            Dim dtvDataManager As New DataViewManager(ds)
            gridDataView = dtvDataManager.CreateDataView(ds.Tables(0))
            gdStockTake.DataSource = gridDataView
            gvStockTake.OptionsBehavior.Editable = True

            ' The other filter inputs are cleared so that only the location filter describes the
            ' grid.
            cboRTxnNo.Text = ""
            cboItemCode.Text = ""
            txtNoSample.Text = ""
            ' AcceptChanges marks the loaded rows as unchanged, so the table's change tracking
            ' later sees only the user's edits.
            ds.Tables(0).AcceptChanges()

            Me.Cursor = Cursors.Default

        End If
    End Sub
#End Region

#Region "Filter cboRtxnNo"
    ''' <summary>
    ''' Loads an existing count by transaction number. The first query supplies Remark and Status,
    ''' and the second supplies the grid lines.
    ''' </summary>
    Private Sub cboRTxnNo_Validated(ByVal c As Object, ByVal e As System.EventArgs) Handles cboRTxnNo.Validated
        If CanEditStockTake() = False Then
            Exit Sub
        End If
        If cboRTxnNo.Text <> "" AndAlso Not IsDBNull(cboRTxnNo.Text) Then
            If cboRTxnNo.Text.Trim = "" Then Exit Sub

            Me.Cursor = Cursors.WaitCursor

            ds = LookupStockLevelRTxnNo(Program.User.ExtraInfo, Program.User.UserName, " AND RTxn_No =" + Program.User.ConvertSQLString(cboRTxnNo.Text.Trim), "")
            strCurTxnNo = cboRTxnNo.Text.Trim
            ' No header row shows the warning and stops, leaving the grid and the remark as they
            ' were.
            If ds.Tables(0).Rows.Count = 0 Then
                Me.Cursor = Cursors.Default
                XtraMessageBox.Show(LookAndFeel, Built.msg_0012, Built.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                ' A DBNull remark is not Nothing, but its ToString also yields an empty string.
                If ds.Tables(0).Rows(0)("Remark") Is Nothing Then
                    txtRemark.Text = ""
                Else
                    txtRemark.Text = ds.Tables(0).Rows(0)("Remark").ToString
                End If
                lblStatusText.Text = ds.Tables(0).Rows(0)("Status").ToString
            End If
            ' The lines are bound before their count is checked, so an empty result still clears
            ' the grid before the warning.
            ds = LookupStockTake(Program.User.ExtraInfo, Built.Msg_where_rtxn_no + Program.User.ConvertSQLString(cboRTxnNo.Text.Trim), "")

            Dim dtvDataManager As New DataViewManager(ds)
            gridDataView = dtvDataManager.CreateDataView(ds.Tables(0))
            gdStockTake.DataSource = gridDataView

            If ds.Tables(0).Rows.Count = 0 Then
                Me.Cursor = Cursors.Default
                XtraMessageBox.Show(LookAndFeel, Built.msg_0012, Built.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' The status is compared in upper case. A "POST" count gets the posted control state
            ' with save enabled and label printing disabled, and any other status gets the
            ' reverse.
            If lblStatusText.Text.ToUpper = "POST" Then
                Call SetPostedControls()
                cmdSave.Enabled = True
                cmdPrintLbl.Enabled = False
            Else
                Call DisableStockTakeControls()
                cmdSave.Enabled = False
                cmdPrintLbl.Enabled = True
            End If

            'should clear the locction
            cboLctCode.Text = ""
            'shouid clear the item
            cboItemCode.Text = ""
            ' Clearing the sample count and accepting changes leaves the loaded lines with no
            ' pending edits.
            txtNoSample.Text = ""
            ds.Tables(0).AcceptChanges()

            Me.Cursor = Cursors.Default
        End If
    End Sub
#End Region

End Class

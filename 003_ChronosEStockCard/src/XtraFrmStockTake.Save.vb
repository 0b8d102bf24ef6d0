' Validates the stock-take grid and then saves it, either as a new transaction or as an update to
' an existing one, and returns True only when every check and the database write succeed. A first
' pass over tblStockTake requires each filled row to differ from its verify values in item code,
' description, quantity or UOM. For each such row it copies the results into dsStockTakeDetail at
' the same row index. An empty lblStatusText selects the insert path, which takes a new number
' from the "StockTake" sequence and calls oStockTake.Save. Otherwise strTxnNo must be set, and the
' update path re-checks serial numbers and calls oStockTake.Update. Each failure leaves through
' Exit Function, most of them after showing a message.
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmStockTake
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Exit Function in this Function returns the default False, so each early exit below reports
    ''' failure to the caller; only reaching the final Return gives True.
    ''' </summary>
    Private Function Save() As Boolean
        Try
            ' Commits any value still being edited in the grid cell, so the loops below read it
            ' from the underlying table.
            gvStockTake.PostEditor()

            ' One header object and one detail object are created here; the insert path refills
            ' this single detail object for every row, while the update path creates a new one per
            ' row.
            Dim oStockTakeTable As clsStockTake.StockTakeTable = New clsStockTake.StockTakeTable
            Dim oStockTakeDetailTable As clsStockTake.StockTakeDetailTable = New clsStockTake.StockTakeDetailTable

            For j As Integer = 0 To tblStockTake.Table.Rows.Count - 1
                ' A row whose serial, item code, location and quantity are all blank is treated as
                ' not counted. If its verify serial isn't already CONST_NO_DATA, its item code and
                ' description become CONST_NO_DATA and its quantity-verified flag becomes False.
                If tblStockTake.Table.Rows(j).Item(COL_SERIAL_NO).ToString.Trim = String.Empty AndAlso tblStockTake.Table.Rows(j).Item(COL_ITEM_CODE).ToString.Trim = String.Empty AndAlso tblStockTake.Table.Rows(j).Item(COL_LOCATION_CODE).ToString.Trim = String.Empty AndAlso tblStockTake.Table.Rows(j).Item(COL_QTY).ToString.Trim = String.Empty Then
                    If tblStockTake.Table.Rows(j).Item(COL_VERIFY_SERIAL_NO).ToString.Trim <> CONST_NO_DATA Then
                        tblStockTake.Table.Rows(j).Item(COL_ITEM_CODE) = CONST_NO_DATA
                        tblStockTake.Table.Rows(j).Item(COL_ITEM_DESC) = CONST_NO_DATA
                        tblStockTake.Table.Rows(j).Item(COL_QTY_IS_VERIFY) = False
                        ' The same index j is used in tblStockTake and dsStockTakeDetail, so both tables must
                        ' list the same rows in the same order.
                        dsStockTakeDetail.Tables(0).Rows(j).Item(COL_ITEM_CODE) = CONST_NO_DATA
                        dsStockTakeDetail.Tables(0).Rows(j).Item(COL_ITEM_DESC) = CONST_NO_DATA
                        dsStockTakeDetail.Tables(0).Rows(j).Item(COL_QTY_IS_VERIFY) = False
                        gvStockTake.UpdateCurrentRow()
                    End If
                Else
                    ' rowHasError starts True, and each of the four checks below sets it to False
                    ' when that field is filled and differs from its verify column. It therefore
                    ' stays True only when nothing differs. Example: item code "A1" against verify
                    ' "a1 " matches after ToUpper and Trim, so if the description, quantity and
                    ' UOM also match or are blank, the row is rejected.
                    Dim rowHasError As Boolean = True
                    If rowHasError = True AndAlso tblStockTake.Table.Rows(j).Item(COL_ITEM_CODE).ToString.Trim <> String.Empty AndAlso tblStockTake.Table.Rows(j).Item(COL_ITEM_CODE).ToString.ToUpper.Trim <> tblStockTake.Table.Rows(j).Item(COL_VERIFY_ITEM_CODE).ToString.ToUpper.Trim Then
                        rowHasError = False
                    End If
                    If rowHasError = True AndAlso tblStockTake.Table.Rows(j).Item(COL_ITEM_DESC).ToString.Trim <> String.Empty AndAlso tblStockTake.Table.Rows(j).Item(COL_ITEM_DESC).ToString.ToUpper.Trim <> tblStockTake.Table.Rows(j).Item(COL_VERIFY_ITEM_DESC).ToString.ToUpper.Trim Then
                        rowHasError = False
                    End If
                    ' Quantities are compared as numbers, so "5" and "5.00" count as equal. A
                    ' value that CDbl can't parse raises an exception, which the Catch block turns
                    ' into an error message and a False result.
                    If rowHasError = True AndAlso tblStockTake.Table.Rows(j).Item(COL_QTY).ToString.Trim <> String.Empty AndAlso CDbl(tblStockTake.Table.Rows(j).Item(COL_QTY).ToString.Trim) <> CDbl(tblStockTake.Table.Rows(j).Item(COL_VERIFY_QTY).ToString.Trim) Then
                        rowHasError = False
                    End If
                    If rowHasError = True AndAlso tblStockTake.Table.Rows(j).Item(COL_UOM).ToString.Trim <> String.Empty AndAlso tblStockTake.Table.Rows(j).Item(COL_UOM).ToString.ToUpper.Trim <> tblStockTake.Table.Rows(j).Item(COL_VERIFY_UOM).ToString.ToUpper.Trim Then
                        rowHasError = False
                    End If
                    'check diff
                    If rowHasError = True Then
                        ' Restores the normal pointer before the modal message, as before every
                        ' message below. The first row with no difference stops the whole save,
                        ' and rows before it keep the changes already written into both tables.
                        Cursor = Cursors.Default
                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_CYCLE_COUNT_ERROR_NO_DIFFER + vbNewLine + COL_SERIAL_NO + " " + tblStockTake.Table.Rows(j).Item(COL_SERIAL_NO).ToString.Trim + vbNewLine + COL_ITEM_CODE + " " + tblStockTake.Table.Rows(j).Item(COL_ITEM_CODE).ToString.Trim + vbNewLine + COL_LOCATION_CODE + " " + tblStockTake.Table.Rows(j).Item(COL_LOCATION_CODE).ToString.Trim + vbNewLine + COL_QTY + " " + tblStockTake.Table.Rows(j).Item(COL_QTY).ToString.Trim, My.Resources.Msg_Title_Alert, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                        Exit Function
                    Else
                        ' A row with a difference takes its item code and description from the
                        ' verify columns and is marked quantity-verified. The same values go into
                        ' dsStockTakeDetail at index j.
                        tblStockTake.Table.Rows(j).Item(COL_ITEM_CODE) = tblStockTake.Table.Rows(j).Item(COL_VERIFY_ITEM_CODE)
                        tblStockTake.Table.Rows(j).Item(COL_ITEM_DESC) = tblStockTake.Table.Rows(j).Item(COL_VERIFY_ITEM_DESC)
                        tblStockTake.Table.Rows(j).Item(COL_QTY_IS_VERIFY) = True
                        dsStockTakeDetail.Tables(0).Rows(j).Item(COL_ITEM_CODE) = tblStockTake.Table.Rows(j).Item(COL_ITEM_CODE)
                        dsStockTakeDetail.Tables(0).Rows(j).Item(COL_ITEM_DESC) = tblStockTake.Table.Rows(j).Item(COL_ITEM_DESC)
                        dsStockTakeDetail.Tables(0).Rows(j).Item(COL_QTY_IS_VERIFY) = True
                        gvStockTake.UpdateCurrentRow()
                    End If
                End If
            Next
            ' An empty status label is treated as a grid that holds no saved transaction yet, so
            ' this branch inserts a new one.
            If lblStatusText.Text = "" Then
                'check detail for distinct serial
                For i As Integer = 0 To tblStockTake.Table.Rows.Count - 1
                    ' The verify serial is looked up in preference to the serial. When both are
                    ' blank, SerDt stays a new DataSet with no tables and the row skips the serial
                    ' checks.
                    Dim SerDt As DataSet = New DataSet
                    If tblStockTake.Table.Rows(i).Item(COL_VERIFY_SERIAL_NO).ToString.Trim <> String.Empty Then
                        SerDt = SearchSerialNo(_session.Connection, tblStockTake.Table.Rows(i).Item(COL_VERIFY_SERIAL_NO).ToString.Trim, _session.CompanyID)
                    ElseIf tblStockTake.Table.Rows(i).Item(COL_SERIAL_NO).ToString.Trim <> String.Empty Then
                        SerDt = SearchSerialNo(_session.Connection, tblStockTake.Table.Rows(i).Item(COL_SERIAL_NO).ToString.Trim, _session.CompanyID)
                    End If
                    If SerDt.Tables.Count > 0 Then
                        If SerDt.Tables(0).Rows.Count > 0 Then
                            ' The item stored for the serial must equal the row's item code,
                            ' compared case-insensitively after trimming; a blank item code
                            ' passes.
                            If tblStockTake.Table.Rows(i).Item(COL_ITEM_CODE).ToString.Trim <> String.Empty AndAlso SerDt.Tables(0).Rows(0).Item("ItemCode").ToString.ToUpper.Trim <> tblStockTake.Table.Rows(i).Item(COL_ITEM_CODE).ToString.ToUpper.Trim Then
                                Cursor = Cursors.Default
                                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_CYCLE_COUNT_ADJ_ITEM_MUST_SAME_SERIAL_ITEM + tblStockTake.Table.Rows(i).Item(COL_SERIAL_NO).ToString.Trim, My.Resources.Msg_Title_Alert, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                                Exit Function
                            End If
                            ' A blank UOM, or one equal to the uom stored for the serial, passes;
                            ' the empty Then block simply lets the loop continue.
                            If tblStockTake.Table.Rows(i).Item(COL_UOM).ToString.Trim = String.Empty OrElse SerDt.Tables(0).Rows(0).Item("uom").ToString.ToUpper.Trim = tblStockTake.Table.Rows(i).Item(COL_UOM).ToString.ToUpper.Trim Then
                                'ok
                            Else
                                Cursor = Cursors.Default
                                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_CYCLE_COUNT_ADJ_UOM_MUST_SAME_SERIAL_UOM + tblStockTake.Table.Rows(i).Item(COL_SERIAL_NO).ToString.Trim, My.Resources.Msg_Title_Alert, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                                Exit Function
                            End If
                        Else
                            Cursor = Cursors.Default
                            ' A lookup that returns a table with no rows is reported as an invalid
                            ' serial, and the message shows the Verify_serial value from
                            ' dsStockTakeDetail at the same index.
                            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_CYCLE_COUNT_INVALID_SERIAL_NO + dsStockTakeDetail.Tables(0).Rows(i).Item("Verify_serial").ToString, My.Resources.Msg_Title_Alert, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                            Exit Function
                        End If
                    End If
                Next

                ' Called before AddMasterRow and AddDetailRow, so both start from an emptied
                ' oStockTake.
                oStockTake.ClearAllRow()

                ' The new transaction number comes from the "StockTake" sequence and is stored in
                ' strTxnNo before Save runs, so strTxnNo holds it even if Save then returns False.
                Dim intSeq As Integer = CInt(Common.GetSeqByName(_session.Connection, "StockTake", _session.CompanyID, Nothing))
                strTxnNo = intSeq.ToString
                oStockTakeTable.intTxnNo = intSeq
                oStockTakeTable.strCreatorUserID = _session.UserAccount.UserID
                oStockTakeTable.strCreatorDatetime = ConstantClass.DB_SYSDATE
                ' The insert path always sets header status 1, and after a successful Save it
                ' shows the Active label.
                oStockTakeTable.strTxnStatusID = 1
                oStockTakeTable.strRemark = txtRemark.Text

                oStockTakeTable.intCompanyID = _session.CompanyID
                oStockTake.AddMasterRow(oStockTakeTable)

                'detail row
                For k As Integer = 0 To tblStockTake.Table.Rows.Count - 1
                    ' The same detail object is refilled for each row k before AddDetailRow, and
                    ' each field set below gets a new value on every pass.
                    oStockTakeDetailTable.intTxnNo = intSeq
                    oStockTakeDetailTable.strLocationCode = tblStockTake.Table.Rows(k).Item(COL_LOCATION_CODE).ToString.Trim
                    oStockTakeDetailTable.strSerialNo = tblStockTake.Table.Rows(k).Item(COL_SERIAL_NO).ToString.Trim
                    oStockTakeDetailTable.strItemCode = tblStockTake.Table.Rows(k).Item(COL_ITEM_CODE).ToString.Trim
                    oStockTakeDetailTable.strItemDesc = tblStockTake.Table.Rows(k).Item(COL_ITEM_DESC).ToString.Trim

                    ' A blank quantity is saved as 0.
                    If tblStockTake.Table.Rows(k).Item(COL_QTY).ToString.Trim = String.Empty Then
                        oStockTakeDetailTable.dblQty = 0
                    Else
                        ' Rounds to _session.DecimalPlace places. Math.Round rounds halves to even by
                        ' default, so with 0 places 2.5 becomes 2.
                        oStockTakeDetailTable.dblQty = Math.Round(CDbl(tblStockTake.Table.Rows(k).Item(COL_QTY).ToString.Trim), _session.DecimalPlace)
                    End If

                    oStockTakeDetailTable.strUOM = tblStockTake.Table.Rows(k).Item(COL_UOM).ToString.Trim
                    oStockTakeDetailTable.strVerifySerialNo = tblStockTake.Table.Rows(k).Item(COL_VERIFY_SERIAL_NO).ToString.Trim
                    oStockTakeDetailTable.strVerifyItemCode = tblStockTake.Table.Rows(k).Item(COL_VERIFY_ITEM_CODE).ToString.Trim
                    oStockTakeDetailTable.strVerifyItemDesc = tblStockTake.Table.Rows(k).Item(COL_VERIFY_ITEM_DESC).ToString.Trim

                    ' A blank or DBNull verify quantity is stored as an empty string; otherwise
                    ' the trimmed text is stored in dblVerifyQty as it stands.
                    If tblStockTake.Table.Rows(k).Item(COL_VERIFY_QTY).ToString <> "" AndAlso Not IsDBNull(tblStockTake.Table.Rows(k).Item(COL_VERIFY_QTY)) Then
                        oStockTakeDetailTable.dblVerifyQty = tblStockTake.Table.Rows(k).Item(COL_VERIFY_QTY).ToString.Trim
                    Else
                        oStockTakeDetailTable.dblVerifyQty = ""
                    End If
                    oStockTakeDetailTable.strVerifyUOM = tblStockTake.Table.Rows(k).Item(COL_VERIFY_UOM).ToString.Trim

                    ' CInt requires every row to have a numeric item status; a blank or
                    ' non-numeric status raises an exception that the Catch block handles.
                    oStockTakeDetailTable.strItemStatusID = CInt(tblStockTake.Table.Rows(k).Item(COL_ITEM_STATUS_ID).ToString.Trim)
                    oStockTakeDetailTable.strItemRemark = tblStockTake.Table.Rows(k).Item(COL_ITEM_REMARK).ToString.Trim
                    oStockTakeDetailTable.intCompanyID = _session.CompanyID
                    oStockTake.AddDetailRow(oStockTakeDetailTable)
                Next

                gvStockTake.PostEditor()
                ' A False result from Save ends the function with no message from this code, and
                ' the combo box, status label and grid updates below are skipped.
                If Not oStockTake.Save(_session.Connection, _session.CompanyID) Then
                    Exit Function
                End If
                ' Shows the new number in cboRTxnNo. EditValue is cleared and NullText carries the
                ' number, so the combo box displays it even with no selected value.
                cboRTxnNo.Text = CStr(intSeq)
                cboRTxnNo.EditValue = Nothing
                cboRTxnNo.Properties.NullText = CStr(intSeq)
                ' Marks the detail rows as unchanged, so at the next save the update path's
                ' RowState check treats only later edits as Modified.
                dsStockTakeDetail.Tables(0).AcceptChanges()
                ' A non-empty label sends the next save down the update path.
                lblStatusText.Text = My.Resources.String_FrmStockTake_lblStatusText_Active_Text
                Call CancelTran()
            ElseIf strTxnNo = "" Then
                ' The label shows a status but no transaction number is loaded, so there is
                ' nothing to update.
                Cursor = Cursors.Default
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_CYCLE_COUNT_TXN_NO_IS_EMPTY, My.Resources.Msg_Title_Alert, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                Exit Function
            Else
                'check update serial No valid
                For i As Integer = 0 To tblStockTake.Table.Rows.Count - 1
                    ' Same serial checks as on the insert path, except that the UOM message takes
                    ' the serial from the Serialnocur column of tblStockTake.
                    Dim SerDt As DataSet = New DataSet
                    If tblStockTake.Table.Rows(i).Item(COL_VERIFY_SERIAL_NO).ToString.Trim <> String.Empty Then
                        SerDt = SearchSerialNo(_session.Connection, tblStockTake.Table.Rows(i).Item(COL_VERIFY_SERIAL_NO).ToString.Trim, _session.CompanyID)
                    ElseIf tblStockTake.Table.Rows(i).Item(COL_SERIAL_NO).ToString.Trim <> String.Empty Then
                        SerDt = SearchSerialNo(_session.Connection, tblStockTake.Table.Rows(i).Item(COL_SERIAL_NO).ToString.Trim, _session.CompanyID)
                    End If
                    If SerDt.Tables.Count > 0 Then
                        If SerDt.Tables(0).Rows.Count > 0 Then
                            If tblStockTake.Table.Rows(i).Item(COL_ITEM_CODE).ToString.Trim <> String.Empty AndAlso SerDt.Tables(0).Rows(0).Item("ItemCode").ToString.ToUpper.Trim <> tblStockTake.Table.Rows(i).Item(COL_ITEM_CODE).ToString.ToUpper.Trim Then
                                Cursor = Cursors.Default
                                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_CYCLE_COUNT_ADJ_ITEM_MUST_SAME_SERIAL_ITEM + tblStockTake.Table.Rows(i).Item(COL_SERIAL_NO).ToString.Trim, My.Resources.Msg_Title_Alert, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                                Exit Function
                            End If
                            If tblStockTake.Table.Rows(i).Item(COL_UOM).ToString.Trim = String.Empty OrElse SerDt.Tables(0).Rows(0).Item("uom").ToString.ToUpper.Trim = tblStockTake.Table.Rows(i).Item(COL_UOM).ToString.ToUpper.Trim Then
                            Else
                                Cursor = Cursors.Default
                                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_CYCLE_COUNT_ADJ_UOM_MUST_SAME_SERIAL_UOM + tblStockTake.Table.Rows(i).Item("Serialnocur").ToString.Trim, My.Resources.Msg_Title_Alert, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                                Exit Function
                            End If
                        Else
                            Cursor = Cursors.Default
                            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_CYCLE_COUNT_INVALID_SERIAL_NO + dsStockTakeDetail.Tables(0).Rows(i).Item("Verify_serial").ToString, My.Resources.Msg_Title_Alert, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                            Exit Function
                        End If
                    End If
                Next

                ' Selects the detail rows to re-check. A row marked Modified always goes to
                ' ChkErr0. Any other row goes there only when its item code, description, quantity
                ' or UOM differs from the verify value, and rows with no difference move on to the
                ' next index.
                For i As Integer = 0 To dsStockTakeDetail.Tables(0).Rows.Count - 1
                    If dsStockTakeDetail.Tables(0).Rows(i).RowState <> DataRowState.Modified Then
                        If tblStockTake.Table.Rows(i).Item(COL_ITEM_CODE).ToString.Trim <> String.Empty AndAlso tblStockTake.Table.Rows(i).Item(COL_ITEM_CODE).ToString.ToUpper.Trim <> tblStockTake.Table.Rows(i).Item(COL_VERIFY_ITEM_CODE).ToString.ToUpper.Trim Then
                            GoTo ChkErr0
                        End If
                        If tblStockTake.Table.Rows(i).Item(COL_ITEM_DESC).ToString.Trim <> String.Empty AndAlso tblStockTake.Table.Rows(i).Item(COL_ITEM_DESC).ToString.ToUpper.Trim <> tblStockTake.Table.Rows(i).Item(COL_VERIFY_ITEM_DESC).ToString.ToUpper.Trim Then
                            GoTo ChkErr0
                        End If
                        ' Unlike the first pass, quantity is compared here as trimmed text, so "5"
                        ' and "5.00" count as a difference.
                        If tblStockTake.Table.Rows(i).Item(COL_QTY).ToString.Trim <> String.Empty AndAlso tblStockTake.Table.Rows(i).Item(COL_QTY).ToString.ToUpper.Trim <> tblStockTake.Table.Rows(i).Item(COL_VERIFY_QTY).ToString.ToUpper.Trim Then
                            GoTo ChkErr0
                        End If
                        ' A blank or matching UOM ends the checks for this row through Continue
                        ' For; a differing UOM falls through to ChkErr0.
                        If tblStockTake.Table.Rows(i).Item(COL_UOM).ToString.Trim = String.Empty OrElse tblStockTake.Table.Rows(i).Item(COL_UOM).ToString.ToUpper.Trim = tblStockTake.Table.Rows(i).Item(COL_VERIFY_UOM).ToString.ToUpper.Trim Then
                            Continue For
                        End If
                    End If
' Reached by each GoTo above and directly by any Modified row.
ChkErr0:

                    ' Only rows that have an item code in dsStockTakeDetail are re-checked against their serial.
                    If dsStockTakeDetail.Tables(0).Rows(i).Item("itemcode").ToString.Trim <> String.Empty Then
                        Dim tmpDt As DataSet
                        ' Rows that have a verify serial are looked up by the SerialNoCur column
                        ' of dsStockTakeDetail, and all other rows by its SerialNo column.
                        If tblStockTake.Table.Rows(i).Item(COL_VERIFY_SERIAL_NO).ToString.Trim <> String.Empty Then
                            tmpDt = SearchSerialNo(_session.Connection, dsStockTakeDetail.Tables(0).Rows(i).Item("SerialNoCur").ToString, _session.CompanyID)
                        Else
                            tmpDt = SearchSerialNo(_session.Connection, dsStockTakeDetail.Tables(0).Rows(i).Item("SerialNo").ToString, _session.CompanyID)
                        End If
                        ' Reads Tables(0) directly, so SearchSerialNo must return at least one
                        ' table here; a table with no rows is reported as an invalid serial.
                        If tmpDt.Tables(0).Rows.Count > 0 Then
                            If dsStockTakeDetail.Tables(0).Rows(i).Item("itemcode").ToString.Trim <> String.Empty AndAlso tmpDt.Tables(0).Rows(0).Item("ItemCode").ToString.ToUpper.Trim <> dsStockTakeDetail.Tables(0).Rows(i).Item("Itemcode").ToString.ToUpper.Trim Then
                                Cursor = Cursors.Default
                                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_CYCLE_COUNT_ADJ_ITEM_MUST_SAME_SERIAL_ITEM + dsStockTakeDetail.Tables(0).Rows(i).Item("Serialnocur").ToString.Trim, My.Resources.Msg_Title_Alert, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                                Exit Function
                            End If
                            If dsStockTakeDetail.Tables(0).Rows(i).Item("UOM").ToString.Trim = String.Empty OrElse tmpDt.Tables(0).Rows(0).Item("uom").ToString.ToUpper.Trim = dsStockTakeDetail.Tables(0).Rows(i).Item("UOM").ToString.ToUpper.Trim Then
                                'ok
                            Else
                                Cursor = Cursors.Default
                                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_CYCLE_COUNT_ADJ_UOM_MUST_SAME_SERIAL_UOM + dsStockTakeDetail.Tables(0).Rows(i).Item("Serialnocur").ToString.Trim, My.Resources.Msg_Title_Alert, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                                Exit Function
                            End If
                        Else
                            Cursor = Cursors.Default
                            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_CYCLE_COUNT_INVALID_SERIAL_NO + dsStockTakeDetail.Tables(0).Rows(i).Item("Serialnocur").ToString.Trim, My.Resources.Msg_Title_Alert, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                            Exit Function
                        End If
                    End If
                Next
                ' oStockTake is emptied here and again after PostEditor, so the AddDetailRow and
                ' AddMasterRow calls below start from an empty object.
                oStockTake.ClearAllRow()
                ' strTxnNo is non-empty here because the ElseIf above exits on an empty value;
                ' CInt still needs it to be numeric.
                oStockTakeTable.intTxnNo = CInt(strTxnNo)
                oStockTakeTable.strUpdateUserID = _session.UserAccount.UserID
                ' The update time comes from _session.ServerDateTime, while the insert path uses
                ' ConstantClass.DB_SYSDATE.
                oStockTakeTable.strUpdateDatetime = _session.ServerDateTime

                ' The header status is derived from the item statuses in dsStockTakeDetail. Status 1 is later
                ' shown as Active and any other value as Adjusted.
                oStockTakeTable.strTxnStatusID = CheckAllItemStatusID(dsStockTakeDetail)
                oStockTakeTable.strRemark = txtRemark.Text
                oStockTakeTable.intCompanyID = _session.CompanyID
                gvStockTake.PostEditor()
                oStockTake.ClearAllRow()

                ' The header lookup uses cboRTxnNo.Text passed through _session.FormatSQL, not
                ' strTxnNo.
                Dim dsHeader As DataSet = GetStockTakeHeader(_session.Connection, _session.CompanyID, " AND T1.TxnNo = " + _session.FormatSQL(cboRTxnNo.Text.Trim), "")
                ' Rows(0) requires the header query to return a row; otherwise the exception
                ' reaches the Catch block.
                Dim drHeader As DataRow = dsHeader.Tables(0).Rows(0)

                ' On this path the creator fields are filled with the update user and time.
                oStockTakeTable.strCreatorUserID = oStockTakeTable.strUpdateUserID
                oStockTakeTable.strCreatorDatetime = oStockTakeTable.strUpdateDatetime

                'detail row
                Dim drDetail As DataRow

                For Each drDetail In dsStockTakeDetail.Tables(0).Rows
                    ' A new detail object is created for each row and filled from
                    ' dsStockTakeDetail rather than tblStockTake.
                    oStockTakeDetailTable = New clsStockTake.StockTakeDetailTable
                    oStockTakeDetailTable.intTxnNo = oStockTakeTable.intTxnNo
                    oStockTakeDetailTable.intCompanyID = _session.CompanyID
                    oStockTakeDetailTable.strLocationCode = drDetail.Item(COL_LOCATION_CODE).ToString
                    oStockTakeDetailTable.strSerialNo = drDetail.Item(COL_SERIAL_NO).ToString
                    oStockTakeDetailTable.strItemCode = drDetail.Item(COL_ITEM_CODE).ToString
                    oStockTakeDetailTable.strItemDesc = drDetail.Item(COL_ITEM_DESC).ToString
                    ' There is no blank check here, so every detail row needs a numeric quantity;
                    ' it is rounded to _session.DecimalPlace places, as on the insert path.
                    oStockTakeDetailTable.dblQty = Math.Round(CDbl(drDetail.Item(COL_QTY).ToString.Trim), _session.DecimalPlace)
                    oStockTakeDetailTable.strUOM = drDetail.Item(COL_UOM).ToString
                    oStockTakeDetailTable.strVerifySerialNo = drDetail.Item(COL_VERIFY_SERIAL_NO).ToString
                    oStockTakeDetailTable.strVerifyItemCode = drDetail.Item(COL_VERIFY_ITEM_CODE).ToString
                    oStockTakeDetailTable.strVerifyItemDesc = drDetail.Item(COL_VERIFY_ITEM_DESC).ToString
                    ' The verify quantity is passed as trimmed text, and a DBNull becomes an empty
                    ' string through ToString.
                    oStockTakeDetailTable.dblVerifyQty = drDetail.Item(COL_VERIFY_QTY).ToString.Trim
                    oStockTakeDetailTable.strVerifyUOM = drDetail.Item(COL_VERIFY_UOM).ToString.Trim
                    oStockTakeDetailTable.strItemStatusID = CInt(drDetail.Item(COL_ITEM_STATUS_ID).ToString.Trim)
                    oStockTakeDetailTable.strItemRemark = drDetail.Item(COL_ITEM_REMARK).ToString.Trim
                    oStockTake.AddDetailRow(oStockTakeDetailTable)
                Next

                ' On this path the master row is added after the details, the reverse of the order
                ' on the insert path.
                oStockTake.AddMasterRow(oStockTakeTable)

                ' dsStockTakeDetail is passed along with the master, and its changes are accepted only after
                ' Update succeeds.
                If oStockTake.Update(_session.Connection, oStockTakeTable, dsStockTakeDetail) Then
                    ' The status label changes only after Update has succeeded.
                    If oStockTakeTable.strTxnStatusID = 1 Then
                        lblStatusText.Text = My.Resources.String_FrmStockTake_lblStatusText_Active_Text
                    Else
                        lblStatusText.Text = My.Resources.String_FrmStockTake_lblStatusText_Adjusted_Text
                    End If
                    ' Accepting changes clears Modified on every row, so the next save re-checks
                    ' only rows edited after this one.
                    dsStockTakeDetail.Tables(0).AcceptChanges()
                Else
                    Exit Function
                End If
            End If
        Catch ex As Exception
            ' Any exception in the checks, lookups or writes, including a failed CDbl or CInt
            ' conversion, is shown as an error and ends the function with False.
            Cursor = Cursors.Default
            XtraMessageBox.Show(LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            Exit Function
        End Try
        ' Reached only after a successful Save on the insert path or a successful Update on the
        ' update path.
        Return True

    End Function

End Class

' Validates each cell edit in the location grid and then does one of three things: accepts the
' edit, marks the column through the grid's error provider, or copies the row's Original value
' back over it. The handler commits the edit with UpdateCurrentRow before any check. After that,
' the bound DataRow's Current version holds the new value and its Original version holds the last
' accepted value. Every restore below copies Original over Current. Every rebuild of the composite
' names also reads Original for the parts not being edited, so each restore depends on the row
' having an Original version. Checks tied to stock use call Common.IsLocationInUsed with SqlConn
' and the row's original location name, and duplicate shelf/floor positions are looked up in the
' first table of mulFilter.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base

''' <summary>
''' 位置維護對話窗體
''' </summary>
Partial Public Class XtraFrmLocationMaintenance
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Grid格資料異動事件
    ''' </summary>
    Private Sub GridViewLocation_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridViewLocation.CellValueChanged

        'Grid資料更新
        GridViewLocation.UpdateCurrentRow()

        '判斷修改欄位
        If e.Column Is GridViewLocation.Columns(COL_LOC_MOD) Then
            '修改欄位為"位置有效性" ; 更新至實體DataTable內
            '將輸入內容取大寫
            If e.Value.ToString.ToUpper = ONLINE_TO_INTEGER Then

                ' Input that matches ONLINE_TO_INTEGER after upper-casing stores
                ' ONLINE_VALUE_INTERGER in COL_LOC_ONLINE, not in the edited COL_LOC_MOD cell, so
                ' the typed text stays while the stored flag is normalised.
                GridViewLocation.GetDataRow(e.RowHandle).Item(COL_LOC_ONLINE) = ONLINE_VALUE_INTERGER
                ' Removes any error mark left on this column by an earlier rejected entry.
                GridViewLocation.SetColumnError(e.Column, Nothing)

            ElseIf e.Value.ToString.ToUpper = ONLINE_TO_ENGLISH Then
                '修改欄位為"位置有效性" ; 更新至實體DataTable內
                '將輸入內容取大寫
                GridViewLocation.GetDataRow(e.RowHandle).Item(COL_LOC_ONLINE) = ONLINE_VALUE_ENGLISH
                ' Same clearing for the second accepted spelling; only these two inputs ever write
                ' COL_LOC_ONLINE in this handler.
                GridViewLocation.SetColumnError(e.Column, Nothing)

            Else
                '若值不符合,顯示違約rawaring message,將值數值過原row上
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SET_LOCATION_ONLY_OVERFLOW_INTEGER, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Rejected input: the column is marked critical and the typed COL_LOC_MOD text is
                ' then replaced by its Original version, while COL_LOC_ONLINE keeps whatever it
                ' held before.
                GridViewLocation.SetColumnError(e.Column, My.Resources.Msg_SET_LOCATION_ONLY_OVERFLOW_INTEGER, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                GridViewLocation.GetDataRow(e.RowHandle).Item(COL_LOC_MOD) = GridViewLocation.GetDataRow(e.RowHandle).Item(COL_LOC_MOD, DataRowVersion.Original)
                ' The mark is cleared once the value is back, so this branch ends with the
                ' original text shown and no error icon, leaving only the message box as feedback.
                GridViewLocation.SetColumnError(e.Column, Nothing)
            End If
        ElseIf e.Column Is GridViewLocation.Columns(COL_AREA_NAME) Then
            '檢查違約事項
            If GridViewLocation.IsEditing Then
                ' Area names are never accepted from the grid: the warning appears only while the
                ' view is still in edit mode, but the restore below runs in both cases.
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_GRID_CANNOT_EDIT_AREA_IN_GRID, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            '還原原值
            GridViewLocation.GetDataRow(e.RowHandle).Item(COL_AREA_NAME) = GridViewLocation.GetDataRow(e.RowHandle).Item(COL_AREA_NAME, DataRowVersion.Original)

        ElseIf e.Column Is GridViewLocation.Columns(COL_STOCK_SHELF) Then
            '整數檢查
            If Not e.Value Is Nothing AndAlso Not e.Value.ToString.Trim = String.Empty Then
                ' Blank or Nothing values go to the empty-value branch; any other text must pass
                ' Common.IsInteger before the duplicate lookup runs.
                If Common.IsInteger(e.Value.ToString) Then
                    '整數檢查 - 正數整數檢查
                    If mulFilter IsNot Nothing AndAlso mulFilter.Tables.Count > 0 Then
                        Dim raCheck As DataRow() = Nothing
                        ' Builds a DataTable.Select filter on four columns: the new shelf, the
                        ' row's current stock floor, the warehouse id from the Current row version
                        ' and the warehouse code. The two numeric values are inserted unquoted,
                        ' while the id and code pass through SQL._SqlCpmmd first. For shelf 4 on
                        ' floor 2 the filter starts COL_STOCK_SHELF = 4 And COL_STOCK_FLOOR = 2.
                        Dim strSyntaxsomeProcess() As String = {COL_STOCK_SHELF, " = ", e.Value.ToString, " And ", COL_STOCK_FLOOR, " = ", _
                      Me.GridViewLocation.GetRowCellValue(e.RowHandle, COL_STOCK_FLOOR).ToString, " And ", _
                      COL_WH_ID, " = ", SQL._SqlCpmmd(GridViewLocation.GetDataRow(e.RowHandle).Item(COL_WH_ID, DataRowVersion.Current).ToString), " And ", _
                      WH_CODE_COL, " = ", SQL._SqlCpmmd(Me.GridViewLocation.GetRowCellValue(e.RowHandle, WH_CODE_COL).ToString)}

                        ' Only the first table of mulFilter is searched; when mulFilter is Nothing
                        ' or holds no tables, the whole lookup is skipped and the column's error
                        ' mark is left as it was.
                        raCheck = mulFilter.Tables.Item(0).Select(String.Concat(strSyntaxsomeProcess))

                        ' A match means another location already occupies this shelf and floor in
                        ' the same warehouse; the message appends the location name of the first
                        ' matching row.
                        If raCheck.Length > 0 Then
                            '若找到相同的資料,顯示違約rawaring message,將值數值過原row上
                            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SET_LOCATION_SAME_LOC_EXIST & raCheck(0).Item(COL_LOCATION_NAME).ToString, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' A duplicate is undone by restoring the Original shelf, and no column
                            ' error is set here, unlike the non-integer and empty cases.
                            GridViewLocation.GetDataRow(e.RowHandle).Item(e.Column.FieldName) = GridViewLocation.GetDataRow(e.RowHandle).Item(e.Column.FieldName, DataRowVersion.Original)
                        Else
                            ' The error mark is cleared only when the lookup finds no matching
                            ' row.
                            GridViewLocation.SetColumnError(e.Column, Nothing)
                        End If
                    End If
                Else
                    '整數檢查 - 正數整數檢查
                    '若非true,顯示違約rawaring message,將值數值過原row上
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_INTEGER, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Text that fails Common.IsInteger is marked critical and then replaced by the
                    ' Original value.
                    GridViewLocation.SetColumnError(e.Column, My.Resources.Msg_COM_MUST_POSITIVE_INTEGER, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                    GridViewLocation.GetDataRow(e.RowHandle).Item(e.Column.FieldName) = GridViewLocation.GetDataRow(e.RowHandle).Item(e.Column.FieldName, DataRowVersion.Original)
                End If
            Else
                '空值檢查
                '若非True,顯示違約rawaring message,將值數值過原row上
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_NOT_ALLOWED_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Blank input is marked critical and reverted, so the stock shelf can never be
                ' saved empty from the grid.
                GridViewLocation.SetColumnError(e.Column, My.Resources.Msg_COM_NOT_ALLOWED_EMPTY, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                GridViewLocation.GetDataRow(e.RowHandle).Item(e.Column.FieldName) = GridViewLocation.GetDataRow(e.RowHandle).Item(e.Column.FieldName, DataRowVersion.Original)
            End If
        ElseIf e.Column Is GridViewLocation.Columns(COL_STOCK_FLOOR) Then
            '整數檢查
            '空檢查,Grid限制輸入的檢查
            If Not e.Value Is Nothing AndAlso Not e.Value.ToString.Trim = String.Empty Then
                ' Mirror of the shelf branch with the roles swapped: the edited floor is checked
                ' against the row's current shelf.
                If Common.IsInteger(e.Value.ToString) Then
                    '整數檢查 - 正數整數檢查
                    If mulFilter IsNot Nothing AndAlso mulFilter.Tables.Count > 0 Then
                        Dim raCheck As DataRow() = Nothing
                        ' Filter for the floor edit: for floor 3 on shelf 6 it starts
                        ' COL_STOCK_FLOOR = 3 And COL_STOCK_SHELF = 6, followed by the same
                        ' warehouse id and code clauses.
                        Dim strSyntaxsomeProcess() As [String] = {COL_STOCK_FLOOR, " = ", e.Value.ToString, " And ", COL_STOCK_SHELF, " = ", _
                       Me.GridViewLocation.GetRowCellValue(e.RowHandle, COL_STOCK_SHELF).ToString, " And ", _
                       COL_WH_ID, " = ", SQL._SqlCpmmd(Me.GridViewLocation.GetDataRow(e.RowHandle).Item(COL_WH_ID, DataRowVersion.Current).ToString), " And ", _
                       WH_CODE_COL, " = ", SQL._SqlCpmmd(Me.GridViewLocation.GetRowCellValue(e.RowHandle, WH_CODE_COL).ToString)}

                        ' As with the shelf, no lookup happens when mulFilter is missing or empty.
                        raCheck = mulFilter.Tables.Item(0).Select(String.Concat(strSyntaxsomeProcess))

                        If raCheck.Length > 0 Then
                            '若找到相同的資料,顯示違約rawaring message,將值數值過原row上
                            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SET_LOCATION_SAME_LOC_EXIST & raCheck(0).Item(COL_LOCATION_NAME).ToString, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' The clashing floor value is put back to Original with only the
                            ' message box as feedback.
                            GridViewLocation.GetDataRow(e.RowHandle).Item(e.Column.FieldName) = GridViewLocation.GetDataRow(e.RowHandle).Item(e.Column.FieldName, DataRowVersion.Original)
                        Else
                            GridViewLocation.SetColumnError(e.Column, Nothing)
                        End If
                    End If

                Else
                    '整數檢查 - 正數整數檢查
                    '若非true,顯示違約rawaring message,將值數值過原row上
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_INTEGER, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Non-integer floor input is marked critical before the revert.
                    GridViewLocation.SetColumnError(e.Column, My.Resources.Msg_COM_MUST_POSITIVE_INTEGER, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                    GridViewLocation.GetDataRow(e.RowHandle).Item(e.Column.FieldName) = GridViewLocation.GetDataRow(e.RowHandle).Item(e.Column.FieldName, DataRowVersion.Original)
                End If
            Else
                '空值檢查
                '若非True,顯示違約rawaring message,將值數值過原row上
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_NOT_ALLOWED_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' An empty floor is rejected the same way as an empty shelf.
                GridViewLocation.SetColumnError(e.Column, My.Resources.Msg_COM_NOT_ALLOWED_EMPTY, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                GridViewLocation.GetDataRow(e.RowHandle).Item(e.Column.FieldName) = GridViewLocation.GetDataRow(e.RowHandle).Item(e.Column.FieldName, DataRowVersion.Original)
            End If
        ElseIf e.Column Is GridViewLocation.Columns(COL_LOCATION_NAME) Then
            '已使用位置不能修改
            If Not e.Value Is Nothing AndAlso Not e.Value.ToString.Trim = String.Empty Then
                ' The in-use test uses the Original name, the name before this edit, because
                ' Current already holds the newly typed text.
                If Common.IsLocationInUsed(SqlConn, GridViewLocation.GetDataRow(e.RowHandle).Item(COL_LOCATION_NAME, DataRowVersion.Original).ToString) Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SET_LOCATION_LOCATION_STILL_USE, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ' A location still in use keeps its old name: the value is reverted after the
                    ' warning and no column error is set.
                    GridViewLocation.GetDataRow(e.RowHandle).Item(e.Column.FieldName) = GridViewLocation.GetDataRow(e.RowHandle).Item(e.Column.FieldName, DataRowVersion.Original)
                Else
                    ' A rename of an unused location is accepted and any earlier mark is cleared.
                    GridViewLocation.SetColumnError(e.Column, Nothing)
                End If
            Else
                '空值檢查
                '若非True,顯示違約rawaring message,將值數值過原row上
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_NOT_ALLOWED_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' An empty location name is marked critical and reverted.
                GridViewLocation.SetColumnError(e.Column, My.Resources.Msg_COM_NOT_ALLOWED_EMPTY, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                GridViewLocation.GetDataRow(e.RowHandle).Item(e.Column.FieldName) = GridViewLocation.GetDataRow(e.RowHandle).Item(e.Column.FieldName, DataRowVersion.Original)
            End If
        ElseIf e.Column Is GridViewLocation.Columns(COL_LOCITEM_LIMIT) Then
            '若新增的內容可使用LIMIT_NOTALLOWE,則不需做任何檢查

            '數值檢查,必須為INTEGER,不能輸入其他
            If Not e.Value Is Nothing AndAlso Not e.Value.ToString.Trim = String.Empty Then
                ' Accepts either LOCATION_ITEM_IS_OK, compared trimmed and upper-cased, or text
                ' that Common.IsInteger approves on the untrimmed string. An integer that differs
                ' from Original on an in-use location gets a critical mark but keeps its value. An
                ' unchanged integer, an integer on an unused location, or the keyword only clears
                ' the mark.
                If e.Value.ToString.Trim.ToUpper <> LOCATION_ITEM_IS_OK AndAlso Not Common.IsInteger(e.Value.ToString) Then
                    '若非True,顯示違約rawaring message,將值數值過原row上
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_ADDLOCATION_LOCATION_ITEM_LIMIT_ACCEPT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    GridViewLocation.SetColumnError(e.Column, My.Resources.Msg_ADDLOCATION_LOCATION_ITEM_LIMIT_ACCEPT, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                    ' Input that is neither the keyword nor an integer is reverted to Original
                    ' after the critical mark.
                    GridViewLocation.GetDataRow(e.RowHandle).Item(e.Column.FieldName) = GridViewLocation.GetDataRow(e.RowHandle).Item(e.Column.FieldName, DataRowVersion.Original)
                ElseIf e.Value.ToString.Trim.ToUpper <> LOCATION_ITEM_IS_OK AndAlso Common.IsInteger(e.Value.ToString) AndAlso GridViewLocation.GetDataRow(e.RowHandle).Item(e.Column.FieldName, DataRowVersion.Original).ToString <> GridViewLocation.GetDataRow(e.RowHandle).Item(e.Column.FieldName, DataRowVersion.Current).ToString Then
                    '數值已修改時,需檢查修改的項目是否會影響暫存位置
                    If Common.IsLocationInUsed(SqlConn, GridViewLocation.GetDataRow(e.RowHandle).Item(COL_LOCATION_NAME, DataRowVersion.Original).ToString) Then
                        '位置已使用-不可修改已影響暫存的位置
                        GridViewLocation.SetColumnError(e.Column, My.Resources.Msg_SET_LOCATION_MODIFY_AFFECT_IN, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                    Else
                        '清除警示訊號
                        GridViewLocation.SetColumnError(e.Column, Nothing)
                    End If
                Else
                    '清除警示訊號
                    GridViewLocation.SetColumnError(e.Column, Nothing)
                End If

            Else
                '空值檢查
                '若非True,顯示違約rawaring message,將值數值過原row上
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_NOT_ALLOWED_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' An empty limit is rejected and reverted like the other required columns.
                GridViewLocation.SetColumnError(e.Column, My.Resources.Msg_COM_NOT_ALLOWED_EMPTY, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                GridViewLocation.GetDataRow(e.RowHandle).Item(e.Column.FieldName) = GridViewLocation.GetDataRow(e.RowHandle).Item(e.Column.FieldName, DataRowVersion.Original)
            End If
        ElseIf e.Column Is GridViewLocation.Columns(COL_LOC_DEFAULT) Then
            '選擇勾選時,需檢查原Row對象是否有被使用的位置.
            If CBool(GridViewLocation.GetDataRow(e.RowHandle).Item(e.Column.FieldName, DataRowVersion.Original)) <> CBool(GridViewLocation.GetDataRow(e.RowHandle).Item(e.Column.FieldName, DataRowVersion.Current)) Then
                ' Reached only when the checkbox differs from Original as a Boolean, so toggling
                ' it back clears the mark. An in-use location gets a Warning-level error, and the
                ' new value is kept either way.
                If Common.IsLocationInUsed(SqlConn, GridViewLocation.GetDataRow(e.RowHandle).Item(COL_LOCATION_NAME, DataRowVersion.Original).ToString) Then
                    '位置已使用-警示使用者含有已使用的位置
                    GridViewLocation.SetColumnError(e.Column, My.Resources.Msg_SET_LOCATION_MODIFY_AFFECT_IN, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Warning)
                Else
                    '清除警示訊號
                    GridViewLocation.SetColumnError(e.Column, Nothing)
                End If
            Else
                '清除警示訊號
                GridViewLocation.SetColumnError(e.Column, Nothing)
            End If
        ElseIf e.Column Is GridViewLocation.Columns(COL_AISLE) Then
            '通道
            '檢查是否為空
            If e.Value Is Nothing OrElse e.Value.ToString.Trim = String.Empty Then
                '若為空,顯示違約rawaring message,將值數值過原row上
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_NOT_ALLOWED_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' The aisle is required: a blank entry is marked critical and reverted before the
                ' names are rebuilt.
                GridViewLocation.SetColumnError(e.Column, My.Resources.Msg_COM_NOT_ALLOWED_EMPTY, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                ' The aisle must be restored first, because the rebuilds below read it back from
                ' the Original version.
                GridViewLocation.GetDataRow(e.RowHandle).Item(e.Column.FieldName) = GridViewLocation.GetDataRow(e.RowHandle).Item(e.Column.FieldName, DataRowVersion.Original)

                '以原值重組位置名稱
                Dim raGridLocOri As String = GridViewLocation.GetDataRow(e.RowHandle).Item(COL_LOCATION_NAME).ToString
                ' COL_SHELF is read after the restore and may be blank, which its rebuild below
                ' checks for.
                Dim raGridShelfOri As String = GridViewLocation.GetDataRow(e.RowHandle).Item(COL_SHELF).ToString

                ' Only location names that split on LOCATION_SPA into exactly three parts are
                ' rebuilt; names of any other shape are left unchanged.
                If raGridLocOri.Split(LOCATION_SPA).Length = 3 Then
                    ' The middle part becomes the Original aisle followed by the Original stock
                    ' shelf, while the first and third parts are kept. For example, aisle B and
                    ' shelf 3 give the middle part B3.
                    GridViewLocation.GetDataRow(e.RowHandle).Item(COL_LOCATION_NAME) = String.Concat(raGridLocOri.Split(LOCATION_SPA)(0), LOCATION_SPA, _
                                                                                  GridViewLocation.GetDataRow(e.RowHandle).Item(COL_AISLE, DataRowVersion.Original).ToString, _
                                                                                  GridViewLocation.GetDataRow(e.RowHandle).Item(COL_STOCK_SHELF, DataRowVersion.Original).ToString, LOCATION_SPA, _
                                                                                  raGridLocOri.Split(LOCATION_SPA)(2))
                End If

                ' COL_SHELF gets the same rebuild, but only when it is non-blank and also has
                ' three parts.
                If raGridShelfOri.Trim <> String.Empty AndAlso raGridShelfOri.Split(LOCATION_SPA).Length = 3 Then
                    GridViewLocation.GetDataRow(e.RowHandle).Item(COL_SHELF) = String.Concat(raGridShelfOri.Split(LOCATION_SPA)(0), LOCATION_SPA, _
                                                                                  GridViewLocation.GetDataRow(e.RowHandle).Item(COL_AISLE, DataRowVersion.Original).ToString, _
                                                                                  GridViewLocation.GetDataRow(e.RowHandle).Item(COL_STOCK_SHELF, DataRowVersion.Original).ToString, LOCATION_SPA, _
                                                                                  raGridShelfOri.Split(LOCATION_SPA)(2))
                End If

            ElseIf Common.IsLocationInUsed(SqlConn, GridViewLocation.GetDataRow(e.RowHandle).Item(COL_LOCATION_NAME, DataRowVersion.Original).ToString) Then
                '位置已使用-警示使用者位置已使用不能進行修改
                GridViewLocation.SetColumnError(e.Column, My.Resources.Msg_SET_LOCATION_LOCATION_STILL_USE, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Warning)
                'GridView警示還原原值
                GridViewLocation.GetDataRow(e.RowHandle).Item(e.Column.FieldName) = GridViewLocation.GetDataRow(e.RowHandle).Item(e.Column.FieldName, DataRowVersion.Original)
            Else
                '清除位置已使用-警示使用者位置已使用不能進行修改
                GridViewLocation.SetColumnError(e.Column, Nothing)
                '以新輸入的通道重組位置名稱
                Dim raGridLoc As String = GridViewLocation.GetDataRow(e.RowHandle).Item(COL_LOCATION_NAME).ToString
                ' Reached only for a non-blank aisle on a location that is not in use; an in-use
                ' location instead gets a Warning mark and its aisle reverted above.
                Dim raGridShelf As String = GridViewLocation.GetDataRow(e.RowHandle).Item(COL_SHELF).ToString

                ' As in the restore case, a name without exactly three parts keeps its current
                ' text.
                If raGridLoc.Split(LOCATION_SPA).Length = 3 Then
                    ' For parts P0, P1 and P2, a new aisle C and an Original stock shelf 7 produce
                    ' P0, C7 and P2. The shelf always comes from Original, so a shelf edit not yet
                    ' accepted is not reflected here.
                    GridViewLocation.GetDataRow(e.RowHandle).Item(COL_LOCATION_NAME) = String.Concat(raGridLoc.Split(LOCATION_SPA)(0), LOCATION_SPA, _
                                                                                  e.Value.ToString, _
                                                                                  GridViewLocation.GetDataRow(e.RowHandle).Item(COL_STOCK_SHELF, DataRowVersion.Original).ToString, LOCATION_SPA, _
                                                                                  raGridLoc.Split(LOCATION_SPA)(2))
                End If

                ' COL_SHELF follows the same new aisle only when it is non-blank and three-part.
                If raGridShelf.Trim <> String.Empty AndAlso raGridShelf.Split(LOCATION_SPA).Length = 3 Then
                    GridViewLocation.GetDataRow(e.RowHandle).Item(COL_SHELF) = String.Concat(raGridShelf.Split(LOCATION_SPA)(0), LOCATION_SPA, _
                                                                                  e.Value.ToString, _
                                                                                  GridViewLocation.GetDataRow(e.RowHandle).Item(COL_STOCK_SHELF, DataRowVersion.Original).ToString, LOCATION_SPA, _
                                                                                  raGridShelf.Split(LOCATION_SPA)(2))
                End If
            End If

        ElseIf e.Column Is GridViewLocation.Columns(COL_FLOOR) Then
            '樓層格
            '檢查是否為空
            If e.Value Is Nothing OrElse e.Value.ToString.Trim = String.Empty Then
                '若為空,顯示違約rawaring message,將值數值過原row上
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_NOT_ALLOWED_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' The floor cell is required: a blank entry is marked critical and reverted before
                ' the names are rebuilt.
                GridViewLocation.SetColumnError(e.Column, My.Resources.Msg_COM_NOT_ALLOWED_EMPTY, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                ' Restoring first matters because the rebuild below reads the floor from the
                ' Original version.
                GridViewLocation.GetDataRow(e.RowHandle).Item(e.Column.FieldName) = GridViewLocation.GetDataRow(e.RowHandle).Item(e.Column.FieldName, DataRowVersion.Original)

                '以原值重組位置名稱
                Dim raGridLocOri As String = GridViewLocation.GetDataRow(e.RowHandle).Item(COL_LOCATION_NAME).ToString
                Dim raGridShelfOri As String = GridViewLocation.GetDataRow(e.RowHandle).Item(COL_SHELF).ToString

                ' The floor rebuild replaces only the third part, keeping the first two parts of a
                ' three-part name.
                If raGridLocOri.Split(LOCATION_SPA).Length = 3 Then
                    ' The third part becomes the Original floor followed by the Original stock
                    ' floor; for floor 2 and stock floor 5 it reads 25.
                    GridViewLocation.GetDataRow(e.RowHandle).Item(COL_LOCATION_NAME) = String.Concat(raGridLocOri.Split(LOCATION_SPA)(0), LOCATION_SPA, _
                                                                                  raGridLocOri.Split(LOCATION_SPA)(1), LOCATION_SPA, _
                                                                                  GridViewLocation.GetDataRow(e.RowHandle).Item(COL_FLOOR, DataRowVersion.Original).ToString, _
                                                                                  GridViewLocation.GetDataRow(e.RowHandle).Item(COL_STOCK_FLOOR, DataRowVersion.Original).ToString)
                End If

                ' COL_SHELF is rebuilt likewise, only when non-blank and three-part.
                If raGridShelfOri.Trim <> String.Empty AndAlso raGridShelfOri.Split(LOCATION_SPA).Length = 3 Then
                    GridViewLocation.GetDataRow(e.RowHandle).Item(COL_SHELF) = String.Concat(raGridShelfOri.Split(LOCATION_SPA)(0), LOCATION_SPA, _
                                                                                  raGridShelfOri.Split(LOCATION_SPA)(1), LOCATION_SPA, _
                                                                                  GridViewLocation.GetDataRow(e.RowHandle).Item(COL_FLOOR, DataRowVersion.Original).ToString, _
                                                                                  GridViewLocation.GetDataRow(e.RowHandle).Item(COL_STOCK_FLOOR, DataRowVersion.Original).ToString)
                End If
            ElseIf Common.IsLocationInUsed(SqlConn, GridViewLocation.GetDataRow(e.RowHandle).Item(COL_LOCATION_NAME, DataRowVersion.Original).ToString) Then
                '位置已使用-警示使用者樓層，通道，條纜，位置已使用不能進行修改
                GridViewLocation.SetColumnError(e.Column, My.Resources.Msg_SET_LOCATION_LOCATION_STILL_USE, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Warning)
                'GridView警示還原原值
                GridViewLocation.GetDataRow(e.RowHandle).Item(e.Column.FieldName) = GridViewLocation.GetDataRow(e.RowHandle).Item(e.Column.FieldName, DataRowVersion.Original)
            Else
                '清除樓層，通道，條纜，位置已使用不能進行修改
                GridViewLocation.SetColumnError(e.Column, Nothing)
                ' Reached only for a non-blank floor on a location that is not in use; an in-use
                ' location gets a Warning mark and its floor reverted instead.
                Dim raGridLoc As String = GridViewLocation.GetDataRow(e.RowHandle).Item(COL_LOCATION_NAME).ToString
                Dim raGridShelf As String = GridViewLocation.GetDataRow(e.RowHandle).Item(COL_SHELF).ToString

                ' Names that do not split into three parts are left as they are.
                If raGridLoc.Split(LOCATION_SPA).Length = 3 Then
                    ' The new floor text is joined to the Original stock floor, so floor 4 with
                    ' stock floor 1 makes the third part 41.
                    GridViewLocation.GetDataRow(e.RowHandle).Item(COL_LOCATION_NAME) = String.Concat(raGridLoc.Split(LOCATION_SPA)(0), LOCATION_SPA, _
                                                                                  raGridLoc.Split(LOCATION_SPA)(1), LOCATION_SPA, _
                                                                                  e.Value.ToString, _
                                                                                  GridViewLocation.GetDataRow(e.RowHandle).Item(COL_STOCK_FLOOR, DataRowVersion.Original).ToString)
                End If

                ' COL_SHELF takes the same third part when it is non-blank and three-part.
                If raGridShelf.Trim <> String.Empty AndAlso raGridShelf.Split(LOCATION_SPA).Length = 3 Then
                    GridViewLocation.GetDataRow(e.RowHandle).Item(COL_SHELF) = String.Concat(raGridShelf.Split(LOCATION_SPA)(0), LOCATION_SPA, _
                                                                                  raGridShelf.Split(LOCATION_SPA)(1), LOCATION_SPA, _
                                                                                  e.Value.ToString, _
                                                                                  GridViewLocation.GetDataRow(e.RowHandle).Item(COL_STOCK_FLOOR, DataRowVersion.Original).ToString)
                End If
            End If

        End If

    End Sub

End Class

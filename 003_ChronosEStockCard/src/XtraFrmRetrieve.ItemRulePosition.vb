' Checks quantities typed into the stock result grid's two closing-quantity columns. When a
' picking rule is broken, it moves focus to the row that should be picked instead. The
' CellValueChanging handler converts the typed value to the row's base unit and compares it with
' the available base quantity, then runs a rule check. On any rejection it takes the row's
' AVAILABLE_QTY back out of the running total through QtyChangeTotalPickedOutOfP1P2, clears
' AVAILABLE_UOM and sends F2 so the user edits again. GoGridItemRulePosition is called only from
' the rule-rejection path, with the -1 or -2 marker left by the rule check.
Imports System.Data.SqlClient

Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.Utils


Partial Public Class XtraFrmRetrieve
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub GridViewStockResult_CellValueChanging(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridViewStockResult.CellValueChanging
        ' TryCast gives Nothing for a non-string value, and VB compares Nothing as equal to
        ' String.Empty, so non-string and empty values both skip all validation.
        If (e.Column.FieldName = CLOSING_QTY Or e.Column.FieldName = CLOSING_QTY_OTHER) And Not TryCast(e.Value, String) = String.Empty Then
            Dim outQty As String = String.Empty
            Dim stockUOM As String = String.Empty

            ' The quantity is the typed value. For CLOSING_QTY the unit is the row's ITEM_UOM;
            ' for CLOSING_QTY_OTHER it comes from AVAILABLE_QTY_OTHER.
            If e.Column.FieldName = CLOSING_QTY Then
                ' Rows without a TEMP_ITEM_CODE are not validated for CLOSING_QTY.
                If GetString(GridViewStockResult.GetRowCellValue(e.RowHandle, TEMP_ITEM_CODE)) = String.Empty Then
                    Exit Sub
                Else
                    outQty = e.Value.ToString
                    stockUOM = GetString(GridViewStockResult.GetRowCellValue(e.RowHandle, ITEM_UOM))
                End If

            ElseIf e.Column.FieldName = CLOSING_QTY_OTHER Then
                outQty = e.Value.ToString
                stockUOM = GetString(GridViewStockResult.GetRowCellValue(e.RowHandle, AVAILABLE_QTY_OTHER))
            End If

            ' Non-numeric text goes to the Else branch at the end, which rejects it the same way
            ' as a failed check.
            If IsNumeric(outQty) Then
                ' Rounding to sysDecLength comes first, so every later comparison uses the rounded
                ' figure; with sysDecLength 2, typing 3.456 is treated as 3.46.
                Dim dblOutQty As Double = Math.Round(CDbl(outQty), sysDecLength)
                If dblOutQty < 0 Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_OUT_REQUIRED_QTY_MUST_POSITIVE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Every rejection path repeats this undo: the row's current AVAILABLE_QTY is
                    ' subtracted from the total, but only when ITEM_UOM is filled in.
                    If CStr(Me.GridViewStockResult.GetDataRow(e.RowHandle).Item(ITEM_UOM, DataRowVersion.Current).ToString) <> String.Empty Then
                        Dim dblQtyDiff As Double = -CDbl(Me.GridViewStockResult.GetDataRow(e.RowHandle).Item(AVAILABLE_QTY, DataRowVersion.Current))
                        QtyChangeTotalPickedOutOfP1P2(dblQtyDiff)
                    End If
                    ' Clearing AVAILABLE_UOM and posting the row comes before the column error and
                    ' F2, which reopen the editor on the rejected cell.
                    Me.GridViewStockResult.SetRowCellValue(e.RowHandle, AVAILABLE_UOM, String.Empty)
                    Me.GridViewStockResult.UpdateCurrentRow()
                    Me.GridViewStockResult.SetColumnError(e.Column, My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, ErrorType.Critical)
                    SendKeys.Send("{F2}")
                    Exit Sub
                End If

                Dim strStockUOM As String = Me.GridViewStockResult.GetRowCellValue(e.RowHandle, BASE_UOM).ToString

                ' A quantity typed in a unit other than BASE_UOM is divided by the ratio from
                ' GetItemUOMRatio; with a ratio of 12, typing 24 gives 2 in the base unit.
                If stockUOM <> strStockUOM Then 'convert to stockUOM 
                    Dim strItemCode As String = Me.GridViewStockResult.GetRowCellValue(e.RowHandle, ITEM_CODE).ToString
                    Dim dblItemUOMRatio As Double
                    dblItemUOMRatio = GetItemUOMRatio(cnDbFunction.DBConnection, strItemCode, stockUOM, strStockUOM, sysStockUOMConversion, True)
                    dblOutQty = dblOutQty / dblItemUOMRatio
                End If

                ' Both sides are rounded to sysDecLength, so equal values pass; with 2 decimals, 2
                ' against an available 1.999 compares 2.00 with 2.00 and is accepted.
                If Math.Round(dblOutQty, sysDecLength) > Math.Round(CDbl(Me.GridViewStockResult.GetRowCellValue(e.RowHandle, AVAILABLE_BASE_QTY)), sysDecLength) Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_OUT_REQUIRED_QTY_MUST_LESS_AVAI_QTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    If CStr(Me.GridViewStockResult.GetDataRow(e.RowHandle).Item(ITEM_UOM, DataRowVersion.Current).ToString) <> String.Empty Then
                        Dim dblQtyDiff As Double = -CDbl(Me.GridViewStockResult.GetDataRow(e.RowHandle).Item(AVAILABLE_QTY, DataRowVersion.Current))
                        QtyChangeTotalPickedOutOfP1P2(dblQtyDiff)
                    End If
                    Me.GridViewStockResult.SetRowCellValue(e.RowHandle, AVAILABLE_UOM, String.Empty)
                    Me.GridViewStockResult.UpdateCurrentRow()
                    SendKeys.Send("{F2}")
                    Exit Sub
                End If

                ' The value -1 is only a starting value; the tests below read whatever
                ' intRowHandle holds after CheckGridCanWarningRuleOrNot.
                Dim intRowHandle As Integer = -1


                ' A zero quantity skips the rule check. A rule hit is rejected only when both
                ' sysBlockOrWarningNotFollowRule and sysOutBlockIfNotFollowRule are True;
                ' otherwise the value is kept.
                If dblOutQty > 0 AndAlso CheckGridCanWarningRuleOrNot(Me.GridViewStockResult.GetDataRow(e.RowHandle), intRowHandle) Then
                    If sysBlockOrWarningNotFollowRule AndAlso sysOutBlockIfNotFollowRule Then
                        ' The value -1 selects the plain block messages, and -2 selects the _LIFO
                        ' ones; the same value then sets the search direction in
                        ' GoGridItemRulePosition.
                        If intRowHandle = -1 Then
                            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_OUT_BLOCK_IF_NOT_FOLLOW_RULE_P1 & vbCrLf & My.Resources.Msg_OUT_BLOCK_IF_NOT_FOLLOW_RULE_P2, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ElseIf intRowHandle = -2 Then
                            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_OUT_BLOCK_IF_NOT_FOLLOW_RULE_P1_LIFO & vbCrLf & My.Resources.Msg_OUT_BLOCK_IF_NOT_FOLLOW_RULE_P2_LIFO, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If

                        If CStr(Me.GridViewStockResult.GetDataRow(e.RowHandle).Item(ITEM_UOM, DataRowVersion.Current).ToString) <> String.Empty Then
                            Dim dblQtyDiff As Double = -CDbl(Me.GridViewStockResult.GetDataRow(e.RowHandle).Item(AVAILABLE_QTY, DataRowVersion.Current))
                            QtyChangeTotalPickedOutOfP1P2(dblQtyDiff)
                        End If
                        Me.GridViewStockResult.SetRowCellValue(e.RowHandle, AVAILABLE_UOM, String.Empty)
                        ' On this path the row is only redrawn, not posted, before
                        ' GoGridItemRulePosition moves focus away from it.
                        Me.GridViewStockResult.RefreshRow(e.RowHandle)

                        ' The search key is this row's TEMP_ITEM_CODE_LOC, trimmed.
                        GoGridItemRulePosition(intRowHandle, Me.GridViewStockResult.GetDataRow(e.RowHandle).Item(TEMP_ITEM_CODE_LOC).ToString.Trim)
                        SendKeys.Send("{F2}")
                        Exit Sub
                    End If
                End If
            Else
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                If CStr(Me.GridViewStockResult.GetDataRow(e.RowHandle).Item(ITEM_UOM, DataRowVersion.Current).ToString) <> String.Empty Then
                    Dim dblQtyDiff As Double = -CDbl(Me.GridViewStockResult.GetDataRow(e.RowHandle).Item(AVAILABLE_QTY, DataRowVersion.Current))
                    QtyChangeTotalPickedOutOfP1P2(dblQtyDiff)
                End If
                Me.GridViewStockResult.SetRowCellValue(e.RowHandle, AVAILABLE_UOM, String.Empty)
                Me.GridViewStockResult.UpdateCurrentRow()
                SendKeys.Send("{F2}")
                Exit Sub
            End If

        End If

    End Sub

    ''' <summary>
    ''' Returns the index of the focused match. If nothing matches, or the marker is neither -1 nor
    ''' -2, the function ends without Return and yields the Integer default 0; the caller does not
    ''' use the result.
    ''' </summary>
    Private Function GoGridItemRulePosition(ByVal intRowHandle As Integer, ByVal strTempItemCodeLoc As String) As Integer
        If intRowHandle.Equals(-1) Then
            ' For -1 the scan runs from the top and stops at the first qualifying row. A row
            ' qualifies when TEMP_OTHER_QTY_UOM is blank, or when its rounded CLOSING_DUE_QTY
            ' minus CLOSING_QTY is below zero; for example, due 5 and closing 6 gives -1.
            For i As Integer = 0 To Me.GridViewStockResult.RowCount - 1
                ' The Nothing check keeps ToString from failing on rows that have no
                ' TEMP_ITEM_CODE_LOC value.
                If Not Me.GridViewStockResult.GetRowCellValue(i, TEMP_ITEM_CODE_LOC) Is Nothing Then
                    ' Equals is an exact, case-sensitive match against the already trimmed key.
                    If Me.GridViewStockResult.GetRowCellValue(i, TEMP_ITEM_CODE_LOC).ToString.Equals(strTempItemCodeLoc) Then
                        If Me.GridViewStockResult.GetRowCellValue(i, TEMP_OTHER_QTY_UOM).ToString.Trim = String.Empty OrElse Math.Round(CDbl(Me.GridViewStockResult.GetRowCellValue(i, CLOSING_DUE_QTY)), sysDecLength) - Math.Round(CDbl(Me.GridViewStockResult.GetRowCellValue(i, CLOSING_QTY)), sysDecLength) < 0 Then
                            Me.GridViewStockResult.FocusedRowHandle = i
                            Me.GridViewStockResult.FocusedColumn = Me.GridViewStockResult.Columns(CLOSING_QTY)
                            Return i
                        End If
                    End If
                End If
            Next i
        ElseIf intRowHandle.Equals(-2) Then
            ' For -2 the same test runs from the last row upward, so the bottom-most qualifying
            ' row is chosen.
            For i As Integer = Me.GridViewStockResult.RowCount - 1 To 0 Step -1
                If Not Me.GridViewStockResult.GetRowCellValue(i, TEMP_ITEM_CODE_LOC) Is Nothing Then
                    If Me.GridViewStockResult.GetRowCellValue(i, TEMP_ITEM_CODE_LOC).ToString.Equals(strTempItemCodeLoc) Then
                        If Me.GridViewStockResult.GetRowCellValue(i, TEMP_OTHER_QTY_UOM).ToString.Trim = String.Empty OrElse Math.Round(CDbl(Me.GridViewStockResult.GetRowCellValue(i, CLOSING_DUE_QTY)), sysDecLength) - Math.Round(CDbl(Me.GridViewStockResult.GetRowCellValue(i, CLOSING_QTY)), sysDecLength) < 0 Then
                            Me.GridViewStockResult.FocusedRowHandle = i
                            ' This direction focuses CLOSING_QTY_OTHER, while the forward scan
                            ' focuses CLOSING_QTY.
                            Me.GridViewStockResult.FocusedColumn = Me.GridViewStockResult.Columns(CLOSING_QTY_OTHER)
                            Return i
                        End If
                    End If
                End If
            Next i
        End If

    End Function

End Class

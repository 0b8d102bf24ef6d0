' Handles grid editor and focus events on the reserve form. Edits in the task combo and check
' column are committed to the row at once. Check changes, the check-all box and ReservedQtyB edits
' all lead into colReservedQtyB_Calculation. Choosing a LINK task shows a PDF viewer, then clears
' the row's task ID and calls ReserveGrid.
Imports Chronos.EStockCard.GlobalFn

Partial Public Class XtraFrmStkReserve
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub RepcboTxnTask_EditValueChanged(ByVal c As Object, ByVal e As System.EventArgs) Handles RepcboTxnTask.EditValueChanged
        ' Commits the combo's value so GetRowCellValue below reads the newly chosen task rather
        ' than the old one.
        gv.PostEditor()

        If gv Is Nothing Then
            Exit Sub
        End If

        ' A negative handle means no data row is focused, so there is no TaskType to read.
        If gv.FocusedRowHandle < 0 Then
            Exit Sub
        Else

            Dim TaskType As String = gv.GetRowCellValue(gv.FocusedRowHandle, "TaskType").ToString

            If TaskType = "LINK" Then


                Using GLinkDoc As XtraFrmGeneralViewer = New XtraFrmGeneralViewer("DOC\PDF\Order.pdf")
                    GLinkDoc.StartPosition = FormStartPosition.CenterScreen
                    GLinkDoc.ShowDialog()
                End Using


                ' Runs only after the modal viewer closes.
                gv.SetRowCellValue(gv.FocusedRowHandle, "ResvTaskRowID", "")

                Call ReserveGrid()


            End If

        End If
    End Sub

    Private Sub Repcheck_EditValueChanged(ByVal c As Object, ByVal e As System.EventArgs) Handles Repcheck.EditValueChanged
        gv.PostEditor()
    End Sub

    Private Sub Repcheck_CheckedChanged(ByVal c As Object, ByVal e As System.EventArgs) Handles Repcheck.CheckedChanged
        Call colReservedQtyB_Calculation()
    End Sub

    Private Sub chkAll_CheckedChanged(ByVal c As Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        ' With no rows the box is forced back to unchecked, so the check-all state never shows as
        ' on for an empty grid.
        If gv.RowCount = 0 Then
            chkAll.Checked = False
        Else
            For intA As Integer = 0 To gv.RowCount - 1
                gv.SetRowCellValue(intA, COM_FieldName_Checked, chkAll.Checked)
            Next
            Call colReservedQtyB_Calculation()
        End If
    End Sub

    Private Sub gv_CellValueChanged(ByVal c As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gv.CellValueChanged
        ' IsNumeric keeps CDbl below from failing on non-numeric input.
        If (e.Column.FieldName = "ReservedQtyB" And Not e.Value Is Nothing) AndAlso IsNumeric(e.Value) Then
            colReservedQtyB_Calculation()
            ' Stores the value rounded to f.intQtyDecimal places, e.g. 1.2345 with 2 decimals
            ' becomes "1.23".
            gv.GetDataRow(e.RowHandle)("ReservedQtyB") = CStr(Math.Round(CDbl(e.Value), f.intQtyDecimal))
            gv.RefreshRow(e.RowHandle)
        End If
    End Sub

    Private Sub gv_FocusedColumnChanged(ByVal c As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles gv.FocusedColumnChanged
        If e.FocusedColumn.FieldName = "PackQtyEdit" Or e.FocusedColumn.FieldName = "ReservedQtyEdit" Or e.FocusedColumn.FieldName = "UOM" Then
            ' Sends Enter when focus lands on these editable columns.
            SendKeys.Send("{Enter}")
        End If
    End Sub

    Private Sub gv_FocusedRowChanged(ByVal c As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gv.FocusedRowChanged
        ' Sends Enter when the row changes while one of these columns has focus.
        If gv.FocusedColumn.FieldName = "PackQtyEdit" Or gv.FocusedColumn.FieldName = "ReservedQtyEdit" Or gv.FocusedColumn.FieldName = "UOM" Then
            SendKeys.Send("{Enter}")
        End If
    End Sub

    Private Sub dm_Load(ByVal c As Object, ByVal e As System.EventArgs) Handles dm.Load
        ' Panel size is keyed by form name, user ID and app description, so each user keeps their
        ' own layout.
        f.RestoreDockPanelSize(dpnlReserve, Me.Name, f.LoginUser.UserID, f.AppDesc)
    End Sub
End Class

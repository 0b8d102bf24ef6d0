' These event handlers drive a stock-release grid. One prints a label for each ticked row whose
' quantity is not zero. Others tick every row at once, commit check-box and combo edits to the
' row, and recompute totals through SumTotal. Edits to a quantity column also write a rounded text
' copy of the value into another column. Handlers also send keys on column focus, call GetRelTxnNo
' when the transaction combo is entered, and apply a dock layout. Check-box edits go through
' PostEditor and then SumTotal.
Option Explicit On
Option Strict On

Imports DevExpress.XtraEditors

Partial Public Class XtraFrmStockRelease
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Prints labels in grid row order. Each label is built from eleven cell values of its row,
    ''' plus today's date, the transaction number text and the current user ID, all keyed in a
    ''' NameValueCollection. The first failing status shows its message and ends the run, so earlier
    ''' rows have already printed and later rows are never tried.
    ''' </summary>
    Private Sub cmdPrintLbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintLbl.Click

        Try

            Dim intRow As Integer
            Dim objLblPrintingEngine As clsLabelPrintingEngine
            Dim eReturnPrint As clsLabelPrintingEngine.PrintStatus
            Dim objPrintInfo As clsPrintLabelInfo
            Dim oParam As Specialized.NameValueCollection


            ' Each way out of this handler puts the default cursor back: a status exit, the normal
            ' end or the Catch.
            Me.Cursor = Cursors.WaitCursor



            ' The loop walks row handles 0 to RowCount - 1. With an empty grid nothing prints and
            ' only the cursor is reset.
            For intRow = 0 To gv.RowCount - 1

                ' AndAlso converts the quantity cell only on ticked rows. A blank or non-numeric
                ' quantity on a ticked row throws, and the Catch below
                ' ends the whole run.
                If CBool(gv.GetRowCellValue(intRow, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3470890))) = True AndAlso Not CDbl(gv.GetRowCellValue(intRow, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3470904))) = 0 Then

                    ' A new collection is made for each row, so no value from the previous label
                    ' carries over. Set replaces any value already stored under a key.
                    oParam = New Specialized.NameValueCollection
                    ' If a cell comes back as Nothing, ToString throws, and the outer Catch shows
                    ' the message and stops the remaining rows.
                    oParam.Set(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3470928), (gv.GetRowCellValue(intRow, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3470950))).ToString.Trim)
                    oParam.Set(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3470972), (gv.GetRowCellValue(intRow, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3470994))).ToString.Trim)
                    oParam.Set(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3471016), (gv.GetRowCellValue(intRow, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3471036))).ToString.Trim)
                    oParam.Set(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3471056), (gv.GetRowCellValue(intRow, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3471078))).ToString.Trim)
                    oParam.Set(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3471100), (gv.GetRowCellValue(intRow, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3471110))).ToString.Trim)
                    oParam.Set(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3471120), (gv.GetRowCellValue(intRow, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3471130))).ToString.Trim)
                    oParam.Set(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3471154), (gv.GetRowCellValue(intRow, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3471170))).ToString.Trim)
                    oParam.Set(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3471186), (gv.GetRowCellValue(intRow, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3471206))).ToString.Trim)
                    oParam.Set(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3471226), (gv.GetRowCellValue(intRow, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3471242))).ToString.Trim)
                    oParam.Set(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3471258), (gv.GetRowCellValue(intRow, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3471288))).ToString.Trim)
                    oParam.Set(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3471310), (gv.GetRowCellValue(intRow, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3471330))).ToString.Trim)

                    ' The date is Today formatted with the form's DateFormat pattern, not a value
                    ' taken from the row.
                    oParam.Set(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3471350), Format(Today, DateFormat))
                    oParam.Set(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3471378), txtTxnNo.Text.Trim)


                    oParam.Set(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3471394), CurrentUser.UserID)

                    ' Both objects are created again for each row, so nothing from a previous
                    ' label's call is reused.
                    objPrintInfo = New clsPrintLabelInfo
                    objLblPrintingEngine = New clsLabelPrintingEngine

                    objPrintInfo.intCompanyID = CompanyID
                    objPrintInfo.strOperation = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3471414)
                    objPrintInfo.PreviewOnly = False
                    objPrintInfo.PrintValue = oParam

                    ' The connection is opened for each label and closed again once the print
                    ' call returns or throws.
                    adcAuditTrail.OpenDB()
                    Try
                        eReturnPrint = objLblPrintingEngine.PrintLabelByName(adcAuditTrail, objPrintInfo)
                    Finally
                        adcAuditTrail.CloseDB()
                    End Try

                    ' Only the failure statuses listed here are handled, each with its own
                    ' resource message. Any other returned value falls through, and the loop goes
                    ' on to the next row.
                    Select Case eReturnPrint
                        Case clsLabelPrintingEngine.PrintStatus.DefaultPrinterNotFound
                            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_DEFAULT_PRINTER_NOT_FOUND, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        Case clsLabelPrintingEngine.PrintStatus.InvalidLabelName
                            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_INVALID_LABEL_NAME, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        Case clsLabelPrintingEngine.PrintStatus.InvalidPrinter
                            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_INVALID_PRINTER, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        Case clsLabelPrintingEngine.PrintStatus.LabelFormatRecordEmpty
                            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_LABEL_INFO_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        Case clsLabelPrintingEngine.PrintStatus.NoRelationForLabel
                            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_NO_LABEL_FOR_OPERATION, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        Case clsLabelPrintingEngine.PrintStatus.PrinterNotFound
                            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_PRINTER_NOT_FOUND, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        Case clsLabelPrintingEngine.PrintStatus.PrintLabelInfoIsEmpty
                            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_PRINT_LABEL_INFO_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        Case clsLabelPrintingEngine.PrintStatus.PrintValueListIsEmpty
                            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_NO_INFO_FOR_PRINT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        Case clsLabelPrintingEngine.PrintStatus.RPCServerNotOn
                            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_TOOLS_REMOTE_PRINT_DOWN, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Me.Cursor = Cursors.Default
                            Exit Sub
                    End Select

                End If


            Next

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            XtraMessageBox.Show(LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the header box's state into the check column of every row, then recomputes the total.
    ''' With no rows the box is forced back to unticked. That raises CheckedChanged once more, which
    ''' takes this same branch with Checked already False and so does not fire again.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        If gv.RowCount = 0 Then
            chkAll.Checked = False
        Else
            For intRow As Integer = 0 To gv.RowCount - 1
                gv.SetRowCellValue(intRow, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3471430), chkAll.Checked)
            Next
            SumTotal()
        End If
    End Sub

    ''' <summary>
    ''' PostEditor pushes the in-place check box value into the row at once, so the row holds the
    ''' new tick before the cell loses focus.
    ''' </summary>
    Private Sub Repcheck_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Repcheck.EditValueChanged
        gv.PostEditor()
    End Sub

    ''' <summary>
    ''' Recomputes the total after each change to a row's tick.
    ''' </summary>
    Private Sub Repcheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Repcheck.CheckedChanged
        SumTotal()
    End Sub


    ''' <summary>
    ''' Commits the combo box choice to the row as soon as the selection changes.
    ''' </summary>
    Private Sub RepcboReleaseUOM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        gv.PostEditor()
    End Sub


    ''' <summary>
    ''' Reacts to only one column, and only when the new value is not Nothing and is numeric. A
    ''' non-numeric entry changes neither the total nor the rounded copy.
    ''' </summary>
    Private Sub gv_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gv.CellValueChanged
        If e.Column.FieldName = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3471444) And e.Value IsNot Nothing Then
            If IsNumeric(e.Value) Then
                SumTotal()
                ' The rounded value is written to another column as text. Math.Round uses banker's
                ' rounding, so with g_DecimalPlace = 0 an entry of 2.5 is stored as "2".
                gv.GetDataRow(e.RowHandle)(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3471468)) = CStr(Math.Round(CDbl(e.Value), g_DecimalPlace))
                ' Redraws the row so the rounded value written through the DataRow shows at once.
                gv.RefreshRow(e.RowHandle)
            End If
        End If
    End Sub

    ''' <summary>
    ''' When focus moves onto a certain column, SendKeys queues keystrokes to the active window.
    ''' </summary>
    Private Sub gv_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles gv.FocusedColumnChanged
        If e.FocusedColumn.FieldName = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3471492) Then
            SendKeys.Send(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3471516))
        End If
    End Sub

    Private Sub gv_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gv.FocusedRowChanged
        ' Sends keys the same way when the row changes while a certain column has focus, so
        ' reaching that column by moving rows also triggers the keystrokes.
        If gv.FocusedColumn.FieldName = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3471528) Then
            SendKeys.Send(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3471552))
        End If
    End Sub

    Private Sub cboRItemCode_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRItemCode.Enter

    End Sub

    ''' <summary>
    ''' GetRelTxnNo runs every time the combo gets focus, not only once when the form loads.
    ''' </summary>
    Private Sub cboRTxnNo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRTxnNo.Enter
        GetRelTxnNo()
    End Sub


    ''' <summary>
    ''' When the dock manager loads, SetDockinLayout receives the release panel together with the
    ''' form name, user ID and company ID.
    ''' </summary>
    Private Sub dm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dm.Load
        SetDockinLayout(dpnlRelease, Me.Name, CurrentUser.UserID, CompanyID)


    End Sub
End Class

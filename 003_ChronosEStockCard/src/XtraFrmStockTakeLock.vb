' A modal dialog lets the user spread a stock-take re-lock quantity over the rows of a dataset's
' first table by entering a ReLock amount for each row in a grid. The shared StockTakeRelock entry
' point gives a new form the dataset and target quantity, blocks on ShowDialog, and returns the
' ReLockResult the form filled in. A check box can fill ReLock automatically in row order. The
' grid's ReLock footer total is compared with the target when focus moves between rows and when
' the form closes. A close is refused until every ReLock is a non-negative number and the total
' does not exceed the target.
Imports System.Math
Partial Public Class XtraFrmStockTakeLock
    Public m_ReLockResult As New ReLockResult
    Public dsRelock As New DataSet
    ''' <summary>
    ''' The result is read before Dispose so that it outlives the form. dsReLockIn is the DataSet
    ''' the grid is bound to, so ReLock edits land in its first table.
    ''' </summary>
    Public Shared Function StockTakeRelock(ByRef dsReLockIn As DataSet, ByVal sReLockQty As String) As ReLockResult
        Dim LockFrm As New XtraFrmStockTakeLock
        LockFrm.dsRelock = dsReLockIn
        LockFrm.lblReLockQty.Text = sReLockQty
        LockFrm.ShowDialog()

        Dim result As ReLockResult = LockFrm.m_ReLockResult
        LockFrm.Dispose()
        Return result

    End Function

    Private Sub XtraFrmStockTakeLock_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' This runs only after FormClosing allowed the close, so the returned result carries the
        ' edited dataset.
        m_ReLockResult.dsReLock = dsRelock
    End Sub

    Private Sub XtraFrmStockTakeLock_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Every way of closing, including cmdClose and the window's close box, goes through these
        ' checks, so an invalid grid keeps the dialog open.
        If Not ValidateQty() Then
            e.Cancel = True
            Exit Sub
        ElseIf Round(CDbl(gvStockTakeLock.Columns("ReLock").SummaryItem.SummaryValue), ctn_Qty_DecPlc) > Round(CDbl(lblReLockQty.Text.Trim()), ctn_Qty_DecPlc) Then
            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_CYCLE_COUNT_TOTAL_QTY_RULE + lblReLockQty.Text, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            e.Cancel = True
            Exit Sub
        Else
            m_ReLockResult.bStatus = True
        End If
    End Sub
    Private Sub XtraFrmStockTakeLock_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim mydataview As DataView
        ' The grid is bound through a DataView on table 0. The footer is shown because FormClosing
        ' and FocusedRowChanged read the ReLock column's summary value.
        Dim mydataviewmanager As New DataViewManager(dsRelock)

        mydataview = mydataviewmanager.CreateDataView(dsRelock.Tables(0))
        gdLockControl.DataSource = mydataview
        gvStockTakeLock.OptionsView.ShowFooter = True


        Common.ApplyDefaultSkin(Me)
        Common.ApplyDefaultSkinGridView(Me.gvStockTakeLock, Me.gdLockControl, False, False)
        Common.setActiveBackColor(Me)

        Dim Local As New clsChronosLocalization(Me, False)
        Local.Localize()

    End Sub

    Private Sub chkRelock_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRelock.CheckedChanged

        ' Unchecking does nothing, and a non-numeric label quantity skips the fill entirely.
        If Not IsNumeric(lblReLockQty.Text) Then Exit Sub

        Dim dblReLockQty As Double = lblReLockQty.Text

        If chkRelock.Checked = True Then 'lock all
            ' ReLock is filled greedily in table order, using the table row index as the grid row
            ' handle. Each row takes its whole Qty while the remainder covers it, the first row it
            ' doesn't cover takes what is left, and later rows get 0. Example: a target of 10 with
            ' Qty 4, 5, 3 gives ReLock 4, 5, 1, as the remainder goes 10, 6, 1, 0.
            For iRow As Integer = 0 To dsRelock.Tables(0).Rows.Count - 1 'lock qty is less than relock qty
                If dsRelock.Tables(0).Rows(iRow).Item("Qty").ToString.Trim <= dblReLockQty Then
                    gvStockTakeLock.SetRowCellValue(iRow, "ReLock", Round(CDbl(dsRelock.Tables(0).Rows(iRow).Item("Qty").ToString.Trim), ctn_Qty_DecPlc))
                    dblReLockQty -= dsRelock.Tables(0).Rows(iRow).Item("Qty").ToString.Trim 'lock qty from grid
                    gvStockTakeLock.UpdateCurrentRow()
                ElseIf dblReLockQty = 0 Then
                    gvStockTakeLock.SetRowCellValue(iRow, "ReLock", 0)
                    gvStockTakeLock.UpdateCurrentRow()
                Else
                    gvStockTakeLock.SetRowCellValue(iRow, "ReLock", Round(dblReLockQty, ctn_Qty_DecPlc))
                    gvStockTakeLock.UpdateCurrentRow()
                    dblReLockQty = 0
                End If
            Next
            gvStockTakeLock.PostEditor()

        End If

    End Sub
    Private Sub gvStockTakeLock_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvStockTakeLock.CellValueChanged
        ' A non-numeric or negative entry is reported with the row's SerialNo and set back to 0.
        If Not IsNumeric(e.Value) OrElse CDbl(e.Value) < 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_CYCLE_COUNT_LOCK_INVALID_QTY + vbNewLine + gvStockTakeLock.GetRowCellValue(e.RowHandle, "SerialNo").ToString.Trim + My.Resources.Msg_CYCLE_COUNT_LOCK_RESET_TO_ZERO, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            gvStockTakeLock.SetRowCellValue(e.RowHandle, e.Column, 0)
            Exit Sub
        End If

        ' Catches more decimals than ctn_Qty_DecPlc allows, e.g. with 2 places 1.234 rounds to
        ' 1.23, so the changed cell is replaced with its rounded value.
        If Round(CDbl(e.Value), ctn_Qty_DecPlc) <> CDbl(e.Value) Then
            gvStockTakeLock.SetRowCellValue(e.RowHandle, e.Column, Round(CDbl(e.Value), ctn_Qty_DecPlc))
            gvStockTakeLock.UpdateCurrentRow()
            gvStockTakeLock.PostEditor()
        End If

    End Sub
    Private Sub gvStockTakeLock_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvStockTakeLock.FocusedRowChanged

        ' This keeps chkRelock showing whether the rounded ReLock total exactly matches the target
        ' quantity.
        If Round(CDbl(gvStockTakeLock.Columns("ReLock").SummaryItem.SummaryValue), ctn_Qty_DecPlc) = Round(CDbl(lblReLockQty.Text.Trim()), ctn_Qty_DecPlc) Then
            chkRelock.Checked = True
        Else
            chkRelock.Checked = False
        End If
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub
    Private Function ValidateQty() As Boolean

        ' The loop returns False at the first row whose ReLock is non-numeric or negative, after
        ' naming its SerialNo. An empty table passes.
        For iRow As Integer = 0 To dsRelock.Tables(0).Rows.Count - 1
            If Not IsNumeric(CStr(gvStockTakeLock.GetRowCellValue(iRow, "ReLock"))) OrElse gvStockTakeLock.GetRowCellValue(iRow, "ReLock").ToString < 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_CYCLE_COUNT_LOCK_INVALID_QTY + vbNewLine + gvStockTakeLock.GetRowCellValue(iRow, "SerialNo").ToString.Trim + My.Resources.Msg_CYCLE_COUNT_LOCK_QTY_CAN_NOT_BE_NEGATIVE, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
        Next

        Return True

    End Function

    ''' <summary>Decimal places the lock quantities are compared at.</summary>
    Private ReadOnly Property ctn_Qty_DecPlc As Integer
        Get
            ' g_DecimalPlace is read on every use, so all rounding in the form follows its current
            ' value.
            Return g_DecimalPlace
        End Get
    End Property

End Class

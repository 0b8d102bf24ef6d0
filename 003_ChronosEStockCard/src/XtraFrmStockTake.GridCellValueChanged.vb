' Validates and fills in a stock-take grid row whenever one of its cells is edited. The one
' CellValueChanged handler picks a branch by the edited column's field name. It reads other cells
' of the focused row and checks them against rows returned by the Common lookup methods, called
' with gl_CONN and gl_USR_ABBR, and against the form's dsStockTakeDetail for repeated entries. A
' mismatch shows an XtraMessageBox and returns early. A match copies looked-up values straight
' into the row's DataRow and refreshes it. The active editor is posted at the end only when no
' branch has returned early.
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraPrinting.Exports
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Columns.GridColumn
Partial Public Class XtraFrmStockTake
    Inherits XtraForm

    ''' <summary>
    ''' Its first table is searched by the first branch's duplicate check, so it must already hold
    ''' at least one table before that branch runs.
    ''' </summary>
    Private dsStockTakeDetail As DataSet

    'Cycle Count Problems on Serial Item
    Private Sub gvStockTake_CellValueChanged(ByVal sender As Object, ByVal e As CellValueChangedEventArgs) Handles gvStockTake.CellValueChanged


        ' Every read and write in this handler goes through FocusedRowHandle, not e.RowHandle, so
        ' it assumes the edited row is the focused one. This first branch runs only when the
        ' edited column matches and a second cell of the row is not blank. If that cell is blank,
        ' control falls past all ElseIf branches straight to PostEditor.
        If e.Column.FieldName = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3522518) AndAlso Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3522554)).ToString().Trim() <> String.Empty Then
            ' Assigning the Object cell value to a String relies on implicit conversion. The value
            ' is trimmed only when it is handed to the lookup.
            Dim m_Df As String = Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3522590))
            Dim ds As DataSet : ds = New DataSet
            ' Only the first row of the first returned table is used as the reference for the
            ' case-insensitive comparisons below. Any further matching rows are ignored.
            ds = Common.LookupItemBySerialNo(gl_CONN, m_Df.Trim(), gl_USR_ABBR)
            If ds IsNot Nothing AndAlso ds.Tables(0) IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
                'get item description
                If Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3522626)).ToString().Trim() <> String.Empty AndAlso Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3522662)).ToString().ToUpper().Trim() <> ds.Tables(0).Rows(0).Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3522698)).ToString().ToUpper().Trim() Then
                    ' The message is built as start resource, a cell value, end resource, another
                    ' cell value. Exiting here skips PostEditor.
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_CYCLE_COUNT_ITEM_CODE_START & Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3522720)).ToString().Trim() & My.Resources.Msg_CYCLE_COUNT_ITEM_CODE_END & Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3522756)).ToString().Trim(), My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                'get uomcode
                If Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3522792)).ToString().Trim() <> String.Empty AndAlso Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3522816)).ToString().ToUpper().Trim() <> ds.Tables(0).Rows(0).Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3522840)).ToString().ToUpper().Trim() Then
                    ' Same pattern as the item check above, but with the UOM resources. The
                    ' mismatch check is skipped when the row's cell is blank.
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_CYCLE_COUNT_UOM_START & Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3522850)).ToString().Trim() + My.Resources.Msg_CYCLE_COUNT_UOM_END & Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3522874)).ToString().Trim(), My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                'check quantity is existed in memory table
                If Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3522910)).ToString().Trim() <> String.Empty Then
                    ' The warning needs more than one matching row in the first table of dsStockTakeDetail, so a
                    ' single match passes. The trimmed cell text is passed through Parse before it
                    ' goes into the filter expression.
                    If dsStockTakeDetail.Tables(0).Select(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3522946) & Parse(Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3522988)).ToString().Trim()) & Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523024)).Length > 1 Then
                        ' Returning here leaves the duplicate value in the cell and skips
                        ' PostEditor.
                        XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_0067, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                End If
            Else
                ' Reached when the lookup returns Nothing or no rows. There is no Exit Sub on this
                ' path, so after the warning the handler still falls through to PostEditor.
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_CYCLE_COUNT_INVALID_SERIAL_NO & Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523030)).ToString().Trim(), My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        ElseIf e.Column.FieldName = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523066) Then
            ' A non-blank value drives the item-detail lookup. A blank value is handled in the
            ' Else branch, which clears a related cell.
            If Me.gvStockTake.GetFocusedRowCellValue(e.Column).ToString().Trim() <> String.Empty Then
                Dim m_Get_Item_Code As String = Me.gvStockTake.GetFocusedRowCellValue(e.Column)

                Dim ds As DataSet : ds = New DataSet
                ds = Common.LookupItemDetailByItemCode(gl_CONN, m_Get_Item_Code.Trim(), gl_USR_ABBR)
                If ds IsNot Nothing AndAlso ds.Tables(0) IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then

                    ' dsS starts as a DataSet with no tables and sers starts empty. If the nested
                    ' lookup is skipped, the Tables.Count check below stops any indexing into it.
                    Dim dsS As DataSet : Dim sers As String = "" : dsS = New DataSet
                    ' The per-serial lookup runs only when both of these cells are non-blank.
                    If Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523102)).ToString.Trim <> String.Empty Then
                        If Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523138)).ToString.Trim <> String.Empty Then
                            dsS = LookupItemBySerialNoItemCodeLocation(gl_CONN, Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523174)).ToString, gl_USR_ABBR)
                        End If
                        If dsS.Tables.Count > 0 AndAlso dsS.Tables(0).Rows.Count > 0 Then
                            ' The first row's value becomes the reference for the case-insensitive
                            ' comparison that follows.
                            sers = dsS.Tables(0).Rows(0).Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523210)).ToString.Trim
                            If Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523232)).ToString.Trim <> String.Empty AndAlso _
                                                      sers.ToUpper <> Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523268)).ToString.ToUpper.Trim Then
                                ' The conflicting cell is cleared through the DataRow, and
                                ' RefreshRow repaints the grid before the warning appears. The
                                ' message then shows the row's current cell text.
                                Me.gvStockTake.GetDataRow(Me.gvStockTake.FocusedRowHandle).Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523304)) = ""
                                Me.gvStockTake.RefreshRow(Me.gvStockTake.FocusedRowHandle)
                                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_CYCLE_COUNT_ADJ_ITEM_MUST_SAME_SERIAL_ITEM & Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523340)).ToString, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If

                        End If
                    End If
                    ' This comparison is trimmed but case-sensitive, unlike the ToUpper checks
                    ' elsewhere. The cell is only overwritten when the text actually differs.
                    If Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523376)).ToString.Trim <> ds.Tables(0).Rows(0).Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523412)).ToString.Trim Then
                        Me.gvStockTake.GetDataRow(Me.gvStockTake.FocusedRowHandle).Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523434)) = ds.Tables(0).Rows(0).Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523470)).ToString.Trim
                    End If
                    ' This copy is unconditional and not trimmed, so the lookup value is written
                    ' as stored. One RefreshRow after both writes repaints them together.
                    Me.gvStockTake.GetDataRow(Me.gvStockTake.FocusedRowHandle).Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523492)) = ds.Tables(0).Rows(0).Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523528)).ToString
                    Me.gvStockTake.RefreshRow(Me.gvStockTake.FocusedRowHandle)
                Else
                    ' Item code not found: the related cell is cleared before the warning. The
                    ' message appends the untrimmed code the user entered.
                    Me.gvStockTake.GetDataRow(Me.gvStockTake.FocusedRowHandle).Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523550)) = ""
                    Me.gvStockTake.RefreshRow(Me.gvStockTake.FocusedRowHandle)
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_CYCLE_COUNT_ITEM_CODE_START & Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523586)).ToString().Trim() & My.Resources.Msg_CYCLE_COUNT_ITEM_CODE_END + m_Get_Item_Code, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            Else
                ' SetRowCellValue goes through the view rather than the DataRow. UpdateCurrentRow
                ' then commits the focused row's edits to the data source.
                Me.gvStockTake.SetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523622), "")
                Me.gvStockTake.UpdateCurrentRow()
            End If


        ElseIf e.Column.FieldName = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523658) AndAlso Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523682)).ToString().Trim <> String.Empty Then
            ' Item path: the row's value is looked up with LookupItemDetailByItemCode. If nothing
            ' is found, nothing is changed and PostEditor still runs.
            If Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523706)).ToString().Trim <> String.Empty Then
                Dim m_Get_Item_Code As String = Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523742))
                Dim ds As DataSet : ds = New DataSet
                ds = Common.LookupItemDetailByItemCode(gl_CONN, m_Get_Item_Code.Trim(), gl_USR_ABBR)
                If ds IsNot Nothing AndAlso ds.Tables(0) IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
                    'get uomcode
                    If Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523778)).ToString().ToUpper().Trim() <> ds.Tables(0).Rows(0).Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523802)).ToString().ToUpper().Trim() Then
                        ' The UOM comparison ignores case and surrounding spaces. On a mismatch
                        ' the row is left unchanged and the handler returns.
                        XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_CYCLE_COUNT_UOM_START & Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523812)).ToString().Trim() & My.Resources.Msg_CYCLE_COUNT_UOM_ITEM_END & Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523836)).ToString().Trim(), My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                    ' When the UOM matches, this second column is synced from the lookup using a
                    ' trimmed but case-sensitive comparison.
                    If Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523872)).ToString().Trim() <> ds.Tables(0).Rows(0).Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523896)).ToString().Trim() Then
                        Me.gvStockTake.GetDataRow(Me.gvStockTake.FocusedRowHandle).Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523906)) = ds.Tables(0).Rows(0).Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523930)).ToString().Trim()
                        Me.gvStockTake.RefreshRow(Me.gvStockTake.FocusedRowHandle)
                    End If
                End If
            ElseIf Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523940)).ToString().Trim() <> String.Empty Then
                Dim ds As DataSet
                Dim m_Get_Serial_No As String = ""
                ds = New DataSet
                ' Both inner calls pass the same kind of argument. The cell chosen depends on
                ' whether the nested cell is filled.
                If Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3523976)).ToString().Trim() <> String.Empty Then
                    If Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3524012)).ToString().Trim() <> String.Empty Then
                        ds = LookupItemBySerialNoItemCodeLocation(gl_CONN, Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3524048)).ToString, gl_USR_ABBR)
                    Else
                        ds = LookupItemBySerialNoItemCodeLocation(gl_CONN, Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3524084)).ToString, gl_USR_ABBR)
                    End If

                    ' Indexes Tables(0) directly, so the lookup must return a DataSet with at
                    ' least one table. An empty table skips every check below.
                    If ds.Tables(0).Rows.Count > 0 Then
                        m_Get_Serial_No = ds.Tables(0).Rows(0).Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3524106)).ToString.Trim

                        If Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3524116)).ToString.Trim <> String.Empty AndAlso _
                            m_Get_Serial_No.ToUpper <> Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3524140)).ToString.ToUpper.Trim Then
                            ' A mismatch between a non-blank row value and the looked-up value is
                            ' treated as an error and leaves the row unchanged.
                            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_CYCLE_COUNT_ADJ_UOM_MUST_SAME_SERIAL_UOM & Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3524164)).ToString, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        Else
                            'record match serial -> update uomcode
                            If Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3524200)).ToString.Trim <> m_Get_Serial_No.Trim Then
                                ' The looked-up value is written back trimmed, and only when it
                                ' differs, so an unchanged row is not refreshed.
                                Me.gvStockTake.GetDataRow(Me.gvStockTake.FocusedRowHandle).Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3524224)) = m_Get_Serial_No.Trim
                                Me.gvStockTake.RefreshRow(Me.gvStockTake.FocusedRowHandle)
                            End If
                        End If
                    End If
                End If
            End If

        ElseIf e.Column.FieldName = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3524248) AndAlso Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3524272)).ToString().Trim <> String.Empty Then
            ' IsNumeric uses the current culture's number format. Text that fails it gets the same
            ' Msg_0061 warning as a negative number.
            If IsNumeric(Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3524296)).ToString().Trim) Then
                ' Zero passes; only values below zero are refused.
                If CType(Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3524320)).ToString().Trim, Double) < 0 Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_0061, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                ' Multiplying by 10 ^ gl_DECI shifts the allowed decimals left of the point. Any
                ' remainder Mod 1 means there are too many digits. For example, with gl_DECI = 1,
                ' the value 1.25 becomes 12.5, the remainder 0.5 is not zero, and the value is
                ' rounded.
                If ((CType(Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3524344)).ToString().Trim, Double) * (10 ^ gl_DECI)) Mod 1 <> 0) Then
                    ' Math.Round on a Double rounds midpoints to even. So 1.25 with gl_DECI = 1
                    ' becomes 1.2, and 1.35 would become 1.4.
                    Me.gvStockTake.GetDataRow(Me.gvStockTake.FocusedRowHandle).Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3524368)) = System.Math.Round(CType(Me.gvStockTake.GetRowCellValue(Me.gvStockTake.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3524392)).ToString().Trim, Double), gl_DECI)
                    Me.gvStockTake.RefreshRow(Me.gvStockTake.FocusedRowHandle)
                End If
            Else
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_0061, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        ' Reached only when no branch exited early. It pushes the active editor's value into the
        ' grid's data source.
        Me.gvStockTake.PostEditor()
    End Sub
End Class

' Validates in-cell edits and controls label editing in the available-field and selected-field
' grids of the storage setup form, and defines a plain holder for layout changes. A rejected edit
' to the description or label column shows an error and puts back the row's original value. Each
' grid switches AllowEdit on its strLabelName column from the focused row's btMandatoryField flag,
' and it does this on both column and row focus changes, since either can bring a new row and
' column pair into focus.
Imports Chronos.EStockCard._General
Imports Chronos.EStockCard._General.XtraFormStyle

Partial Public Class XtraFrmStorageAddInfoSetupScreen
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub GridViewAvailableField_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridViewAvailableField.CellValueChanged
        ' The description must be unique: if chkExist returns True for the new text, the edit is
        ' refused.
        If e.Column.FieldName = "strDisplayDesc" Then
            If chkExist(e.Value.ToString, True) Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_STORAGE_LBL_NAME_MUST_UNIQUE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' This restores the value kept in the row's Original version, so the grid shows
                ' the text as it was before the rejected edit.
                GridViewAvailableField.GetDataRow(e.RowHandle).Item("strDisplayDesc") = GridViewAvailableField.GetDataRow(e.RowHandle).Item("strDisplayDesc", DataRowVersion.Original)
                Exit Sub
            End If
        End If
        ' A label that is Nothing or only whitespace counts as blank; for example "  " trims to
        ' String.Empty and is rejected.
        If e.Column.FieldName = "strLabelName" AndAlso (e.Value Is Nothing OrElse e.Value.ToString.Trim = String.Empty) Then
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_STORAGE_LBL_NAME_CNT_BLANK, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            GridViewAvailableField.GetDataRow(e.RowHandle).Item("strLabelName") = GridViewAvailableField.GetDataRow(e.RowHandle).Item("strLabelName", DataRowVersion.Original)
        End If
    End Sub

    Private Sub GridViewAvailableField_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridViewAvailableField.FocusedColumnChanged
        ' The label cell is editable only when the focused row has btMandatoryField True. Any
        ' other focused column is made editable, and strLabelName keeps its last setting until it
        ' takes focus again.
        If e.FocusedColumn Is DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView).Columns.Item("strLabelName") AndAlso _
           CBool(DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView).GetDataRow( _
                     DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView).FocusedRowHandle).Item("btMandatoryField")) = False Then
            e.FocusedColumn.OptionsColumn.AllowEdit = False
        Else
            e.FocusedColumn.OptionsColumn.AllowEdit = True
        End If
    End Sub
    ''' <summary>
    ''' Moving to another row while the label column stays focused never fires FocusedColumnChanged,
    ''' so the flag of the new row is checked here.
    ''' </summary>
    Private Sub GridViewAvailableField_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridViewAvailableField.FocusedRowChanged
        If DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView).FocusedColumn IsNot Nothing Then
            If DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView).FocusedColumn Is DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView).Columns.Item("strLabelName") Then
                Try
                    ' An IndexOutOfRangeException from this lookup is caught and ignored, which
                    ' leaves AllowEdit as it was.
                    If CBool(DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView).GetDataRow(e.FocusedRowHandle).Item("btMandatoryField")) = False Then
                        DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView).Columns.Item("strLabelName").OptionsColumn.AllowEdit = False
                    Else
                        DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView).Columns.Item("strLabelName").OptionsColumn.AllowEdit = True
                    End If
                Catch ex As System.IndexOutOfRangeException

                End Try

            End If
        End If
    End Sub

    Private Sub GridViewSelectedField_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridViewSelectedField.FocusedColumnChanged
        ' This is the same label rule as in the available-field grid, applied to the
        ' selected-field grid.
        If e.FocusedColumn Is DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView).Columns.Item("strLabelName") AndAlso _
           CBool(DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView).GetDataRow( _
                     DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView).FocusedRowHandle).Item("btMandatoryField")) = False Then
            e.FocusedColumn.OptionsColumn.AllowEdit = False
        Else
            e.FocusedColumn.OptionsColumn.AllowEdit = True
        End If
    End Sub
    Private Sub GridViewSelectedField_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridViewSelectedField.FocusedRowChanged
        If DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView).FocusedColumn IsNot Nothing Then
            ' Negative row handles do not refer to data rows, so they are skipped before
            ' GetDataRow is read.
            If e.FocusedRowHandle >= 0 Then
                If DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView).FocusedColumn Is DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView).Columns.Item("strLabelName") Then
                    Try
                        ' The flag of the newly focused row decides whether the label column can
                        ' be edited; a caught IndexOutOfRangeException leaves AllowEdit unchanged.
                        If CBool(DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView).GetDataRow(e.FocusedRowHandle).Item("btMandatoryField")) = False Then
                            DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView).Columns.Item("strLabelName").OptionsColumn.AllowEdit = False
                        Else
                            DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView).Columns.Item("strLabelName").OptionsColumn.AllowEdit = True
                        End If
                    Catch ex As System.IndexOutOfRangeException

                    End Try

                End If
            End If
        End If
    End Sub
End Class

''' <summary>
''' Layout Changes Data Structure
''' </summary>
Public Class LayoutChangesDataStruc
    ''' <summary>
    ''' Public fields with no validation; any code that holds an instance can set them directly.
    ''' </summary>
    Public strFieldName, strFieldDataTypes, strLabelName, strOperation As String
    Public bCompulsary As Boolean

    ''' <summary>
    ''' Starts every string at String.Empty and the flag at False, so a new instance never holds
    ''' Nothing in its string fields.
    ''' </summary>
    Public Sub New()
        strFieldName = String.Empty
        strFieldDataTypes = String.Empty
        strLabelName = String.Empty
        strOperation = String.Empty
        bCompulsary = False
    End Sub
End Class

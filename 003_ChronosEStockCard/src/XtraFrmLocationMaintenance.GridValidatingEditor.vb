' Validates in-grid edits of a location's stock limit before they are committed to the row. An
' empty value, a value not above zero, or a limit that the location's current stock would exceed
' is rejected, and the error text is shown on the editor.
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class XtraFrmLocationMaintenance
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Grid "

    Private Sub GridViewLocation_ValidatingEditor(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles GridViewLocation.ValidatingEditor

        ' Only the LimitStock column is checked, so edits in every other column pass through
        ' unchanged.
        If GridViewLocation.FocusedColumn IsNot Nothing AndAlso GridViewLocation.FocusedColumn.FieldName = LOCATION.Columns.LimitStock Then

            ' Returning here is needed because CInt below would fail on a Nothing or DBNull value.
            If e.Value Is Nothing OrElse IsDBNull(e.Value) Then
                e.ErrorText = My.Resources.Msg_COM_MUST_POSITIVE_AND_GREATER_ZERO_INTEGER
                e.Valid = False
                Return
            End If

            If CInt(e.Value) <= 0 Then
                e.ErrorText = My.Resources.Msg_COM_MUST_POSITIVE_AND_GREATER_ZERO_INTEGER
                e.Valid = False
            End If

            ' The location code comes from the focused row, so the new limit is checked against
            ' that location's current stock over the central database connection.
            If New clsLocation().IsNewLimitOverCurrentStoreSerialNo(gCentralDB.DBConnection, GetString(GridViewLocation.GetRowCellValue(GridViewLocation.FocusedRowHandle, LOCATION.Columns.LocationCode)), CInt(e.Value), True) Then
                e.ErrorText = "สินค้าปัจจุบัน มี SerialNo. มากกว่า" + e.Value.ToString + " ชิ้น" + vbCrLf + "หาก Update จะทำให้ระบบ Reject"
                e.Valid = False
            End If
        End If

    End Sub

#End Region

End Class

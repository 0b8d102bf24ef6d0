' Keeps the task chosen in RGtaskSelect in rdselected and, on load, puts that choice back before
' localizing and skinning the control.
Imports DevExpress.XtraEditors

Partial Public Class XtraUserCtrlDataTaskStep1
    Public rdselected As String = String.Empty

    Private Sub RGtaskSelect_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RGtaskSelect.EditValueChanged
        rdselected = RGtaskSelect.EditValue.ToString
    End Sub

    Private Sub DataConversionTaskStep1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A blank rdselected leaves the radio group at its designer default.
        If Not rdselected.Trim = String.Empty Then
            RGtaskSelect.EditValue = rdselected
        End If

        Dim lc As clsChronosLocalization = New clsChronosLocalization(Me, False)
        lc.Localize()

        Call ApplyDefaultSkin(Me)
    End Sub
End Class

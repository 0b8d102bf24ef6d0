' Blocks a new cmbItemRetrieve value before it is applied when the NoRuleOnly edition lock is
' active and ShowEditionLockMsg returns True.
#Region "Imports"

Imports DevExpress.XtraEditors.Controls
#End Region
Partial Public Class XtraFrmProduct
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub cmbItemRetrieve_EditValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles cmbItemRetrieve.EditValueChanging
        ' Nothing, blank and clsGlobal.strStandard values are never blocked.
        If Not e.NewValue Is Nothing AndAlso e.NewValue.ToString.Trim <> String.Empty AndAlso e.NewValue.ToString <> clsGlobal.strStandard Then
            If f.fj.IsEditionLockFeatures(ProductEditionLimitControl.LockFeatures.NoRuleOnly) Then
                If f.fj.ShowEditionLockMsg(Me.LookAndFeel) Then
                    ' Cancelling keeps the editor's previous value.
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If
    End Sub

End Class

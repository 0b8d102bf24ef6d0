' Partial form class that passes itself to ApplyDefaultSkin when it loads and closes itself when
' cmdClose is clicked.
Partial Public Class XtraFrmItemMovDef

#Region "Form event"
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub XtraFrmItemMovDef_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ApplyDefaultSkin(Me)
    End Sub
#End Region

End Class

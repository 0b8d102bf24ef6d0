' Styles the form through the Common skin and back-colour helpers, then localizes it on load;
' CheckandCallUpgradeDialog always returns True.
Partial Public Class XtraFrmAddCustomInfo

    Private Sub XtraFrmAddCustomInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objLoc As clsChronosLocalization

        Call Common.ApplyDefaultSkin(Me)
        Call Common.setActiveBackColor(Me)

        ' Localization runs only after both styling calls have finished.
        objLoc = New clsChronosLocalization(Me, False)
        objLoc.Localize()

    End Sub


    Public Function CheckandCallUpgradeDialog() As Boolean
        Return True
    End Function

End Class

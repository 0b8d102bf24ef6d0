' Activates a licensed module from a dialog. On a successful activation it rebuilds the edition
' limits, reloads the database listing, clears m_canceled and closes, so callers read m_canceled
' afterwards.
Imports DevExpress.XtraEditors
Imports Chronos.EStockCard.Licensing

Partial Public Class XtraFrmUpgrade

    ''' <summary>
    ''' Starts True, so closing by Cancel or the window frame reports cancellation.
    ''' </summary>
    Public m_canceled As Boolean = True

    Private Sub XtraFrmUpgrade_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call New clsChronosLocalization(Me, False).Localize()
        Call Common.ApplyDefaultSkin(Me)
    End Sub

    Private Sub cmdActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdActivate.Click
        Activation.ActivateModule = My.Settings.package_module
        Activation.DONewActivation()
        ' On failure the form stays open and m_canceled remains True.
        If Activation.ActivatedSuccess = True Then
            fRefSecondPlugin = New ProductEditionLimitControl(Activation.ActivateModule)
            fRefSecondPlugin.ReadValueAfterLoginForms()

            Call Common.ApplyDefaultSkin(Me)
            Call Database.GetDatabaseListing()
            m_canceled = False
            Me.Close()
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdBuy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuy.Click
        ' The form stays open while the link opens.
        System.Diagnostics.Process.Start(eStockCardWebLink)
    End Sub
End Class

' Asks the user whether to upgrade now or later, and ShowUpgrade opens it modally and returns
' Canceled, which stays True unless the upgrade dialog reports it was not canceled. Choosing to
' upgrade opens a second modal dialog; on success with no trial limit, it reloads the main skin
' and rebuilds the product edition object before closing. On Shown, the remark label gets the
' limit messages when the edition object asks for them.
Partial Public Class XtraFrmQuestion
    ''' <summary>
    ''' Defaults to True, so closing through Later or the window's close box reports a cancel.
    ''' </summary>
    Public Canceled As Boolean = True
    Private Sub cmdLater_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLater.Click
        Me.Close()
    End Sub
    Public Shared Function ShowUpgrade() As Boolean
        Dim objF As XtraFrmQuestion = New XtraFrmQuestion()
        objF.WindowState = FormWindowState.Normal
        objF.StartPosition = FormStartPosition.CenterScreen
        objF.ShowDialog()
        Return objF.Canceled
    End Function
    Private Sub cmdUpgrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpgrade.Click
        Dim objUpgrade As XtraFrmUpgrade = New XtraFrmUpgrade()
        objUpgrade.WindowState = FormWindowState.Normal
        objUpgrade.StartPosition = FormStartPosition.CenterScreen
        objUpgrade.BringToFront()
        objUpgrade.Activate()
        objUpgrade.ShowDialog()
        ' Copied before Dispose so the result survives releasing the dialog.
        Dim cancelled As Boolean = objUpgrade.m_canceled
        objUpgrade.Dispose()
        objUpgrade = Nothing
        If cancelled = False Then
            If gobjMain.g_bTrialLimit = False Then
                gobjMain.mgr.ReloadSkinOnMain()
                Canceled = cancelled
                ' Replaces the edition object, built from the package_module setting, and rereads
                ' its values.
                gobjMain.objProductEdition = New ProductEditionLimitControl(My.Settings.package_module)
                gobjMain.objProductEdition.ReadValueAfterLoginForms()
                Me.Close()
            Else

                Canceled = cancelled
                Me.Close()
            End If
        Else
            Canceled = cancelled
            Me.Close()
        End If
    End Sub

    Private Sub XtraFrmQuestion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim localizationControl As New clsChronosLocalization(Me, False)
        localizationControl.Localize()
        ApplyDefaultSkin(Me)
    End Sub
    Private Sub XtraFrmQuestion_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Skipped under a trial limit; otherwise the remark text is replaced with the three
        ' resource messages.
        If gobjMain.g_bTrialLimit = False Then
            If gobjMain.objProductEdition.PromptLimitMessageDuringUpgradeForms = True Then
                lblRemark.Text = "**" & My.Resources.Resources.Msg_COM_Exceed_WarehouseExpress & My.Resources.Resources.Msg_COM_Exceed_WarehouseExpress_1 & vbCrLf & My.Resources.Resources.Msg_COM_Exceed_WarehouseExpress_2
            End If
        End If
    End Sub
End Class

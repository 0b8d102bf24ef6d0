' Hosts the sample-database install control: showing the form starts the install, and a user
' close, including the Close button, is cancelled while the control reports the restore step.
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmSampleDatabaseContainer

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub XtraFrmSampleDatabaseContainer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If e.CloseReason = CloseReason.UserClosing Then
            ' Exact text match; any other state, or a close not started by the user, lets the form
            ' close.
            If ctrlInstallSample.ProcessState = "Restore Sample Data" Then
                XtraMessageBox.Show(LookAndFeel, "Sample database installation is still in progress. Please let it finish.", My.Resources.Msg_Title_Alert, MessageBoxButtons.OK)
                e.Cancel = True
            End If
        End If


    End Sub

    Private Sub XtraFrmSampleDatabaseContainer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call Common.ApplyDefaultSkin(Me)
    End Sub

    ''' <summary>
    ''' Shown fires after Load, so installing begins once the skin is applied.
    ''' </summary>
    Private Sub XtraFrmSampleDatabaseContainer_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ctrlInstallSample.StartInstallSample()
    End Sub

End Class

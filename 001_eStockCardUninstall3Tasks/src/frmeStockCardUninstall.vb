Public Class frmeStockCardUninstall

    Private Const sSAVETO As String = "mailto:"

    Private gbChangesSaved As Boolean = False           'A flag variable used to know if the changes were saved or not

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        'close this screen
        Me.Close()
    End Sub

    'This event is executed when the form closing is being attempted.
    Private Sub frmeStockCardUninstall_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Other close reasons, such as Windows shutting down, close without asking.
        If e.CloseReason = CloseReason.UserClosing Then             'The close button of the form is clicked
            If gbChangesSaved = False Then                          'Ask for confirmation only if the changes were not saved
                Dim vbResult As DialogResult = MsgBox("If you close the screen now the code will be lost.   Are you sure you want to close now ? " + _
                                                      vbNewLine + _
                                                      "(Press NO to go back and use copy/email options.)", vbYesNo, "Please confirm action !")
                If vbResult = Windows.Forms.DialogResult.Yes Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            Else
                e.Cancel = False                                    'Prompt used the button so close the form without prompting for confirmation
            End If
        Else
            e.Cancel = False
        End If
    End Sub

    Private Sub frmInstallSuccess_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Get the command line arguments
        Dim args() As String = Environment.GetCommandLineArgs()
        If (args.Length > 1) Then
            ' The match is exact and case-sensitive; any other argument leaves the code box empty.
            If args(1) = "UnTask" Then
                Dim objLicenseManager As New clsLicenseManager(LicenseGuard.KeyVault.LicenseFilePattern, LicenseGuard.KeyVault.ProductKey)
                objLicenseManager.ReadLicenseFiles()
                ' The code is shown only while setup is not marked done; otherwise the box stays
                ' empty.
                If LicenseGuard.KeyVault.SetupDone = False Then
                    txtUninstallCode.Text = objLicenseManager.GetUninstallCode()
                End If
            End If
        End If
    End Sub


    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        ' Copy takes only the current selection, so the text must be selected first.
        txtUninstallCode.Focus()
        txtUninstallCode.SelectAll()
        txtUninstallCode.Copy()
        gbChangesSaved = True
    End Sub

    Private Sub btnMail_Click(sender As Object, e As EventArgs) Handles btnMail.Click
        ' The code follows "mailto:" as the address part, so the default mail program opens with
        ' it as the recipient.
        System.Diagnostics.Process.Start(sSAVETO & txtUninstallCode.Text)
        gbChangesSaved = True
    End Sub
End Class

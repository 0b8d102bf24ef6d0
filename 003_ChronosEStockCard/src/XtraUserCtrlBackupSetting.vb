' Lets the user pick a backup folder through a folder dialog seeded from the text box, and writes
' the choice back only when the dialog returns OK with a non-blank path; the control's text is
' localized when it loads.
Imports DevExpress.XtraEditors

Partial Public Class XtraUserCtrlBackupSetting

    Private Sub txtBackupDirectory_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtBackupDirectory.ButtonClick
        Dim objResult As DialogResult
        ' A blank box skips validation, so the dialog opens at whatever path it already holds.
        If txtBackupDirectory.Text.Trim <> String.Empty Then
            Dim flag2 As Boolean = My.Computer.FileSystem.DirectoryExists(Me.txtBackupDirectory.Text)
            ' A folder that doesn't exist gets an error message, but the dialog still opens, just
            ' not seeded with that path.
            If Not flag2 Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_DATA_MAIN_INVALID_FOLDER_PATH, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Me.BackupFolderDialog.SelectedPath = Me.txtBackupDirectory.Text.Trim
            End If
        End If
        objResult = Me.BackupFolderDialog.ShowDialog
        ' Cancel leaves the text box unchanged.
        If (DialogResult.OK = objResult) Then
            If (Me.BackupFolderDialog.SelectedPath.Trim <> String.Empty) Then
                Me.txtBackupDirectory.Text = Me.BackupFolderDialog.SelectedPath.ToString
            Else
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_DATA_MAIN_DIR_CANNOT_EMPTY, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        End If

    End Sub

    Private Sub MigrationToolBackupSettingUserControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Localization runs once, when the control loads.
        Dim ochange As clsChronosLocalization = New clsChronosLocalization(Me, False)
        ochange.Localize()
    End Sub
End Class

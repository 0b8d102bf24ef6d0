' Lets the user pick a backup destination folder: the path box's button checks the typed folder,
' offers to create it if missing, then opens a folder browser starting at that path and writes the
' chosen folder back. On load the control localizes its text and applies the default skin.
Partial Public Class XtraUserCtrlBackupNow

    ''' <summary>
    ''' The typed text is the handler's only input, and the text box is its only output.
    ''' </summary>
    Private Sub txtDestDirectory_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtDestDirectory.ButtonClick
        Dim DRes As DialogResult
        Dim IsDExisted As Boolean
        ' An empty or blank box skips the folder check and goes straight to the picker.
        If Me.txtDestDirectory.Text.Trim <> String.Empty Then
            'If the directory does not exist, create it
            IsDExisted = My.Computer.FileSystem.DirectoryExists(Me.txtDestDirectory.Text)
            If Not IsDExisted Then
                DRes = DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_DATA_MAIN_BACKUP_CREATE_FOLDER, My.Resources.Msg_Title_ERR, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If DRes = Windows.Forms.DialogResult.Yes Then
                    My.Computer.FileSystem.CreateDirectory(Me.txtDestDirectory.Text)
                Else
                    ' Declining to create the folder ends the handler, so the picker never opens
                    ' for a missing path.
                    Return
                End If
            End If
        End If
        'Select Directory
        Me.BackupFolderDialog.SelectedPath = Me.txtDestDirectory.Text.Trim
        DRes = Me.BackupFolderDialog.ShowDialog
        ' Cancelling the picker leaves the box's text unchanged.
        If DRes = Windows.Forms.DialogResult.OK Then
            If Me.BackupFolderDialog.SelectedPath.Trim <> String.Empty Then
                Me.txtDestDirectory.Text = Me.BackupFolderDialog.SelectedPath.ToString
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_DATA_MAIN_DIR_CANNOT_EMPTY, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

    End Sub

    Private Sub XtraUserCtrlBackupNow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ''Localize
        Dim l As New clsChronosLocalization(Me, False)
        l.Localize()

        Call ApplyDefaultSkin(Me)
    End Sub

End Class

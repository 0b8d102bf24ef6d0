' Lists the ".bak" files in a chosen backup folder, showing each file's name, last write time and
' size in megabytes. Clicking the folder box's button checks the typed path and opens a folder
' dialog starting there. A confirmed, non-empty choice is written back to the box and then
' refreshes the list through ReadBackupFileList. On load the control localizes its text and
' applies the default skin.
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Partial Public Class XtraUserCtrlRestoreDatabase

    Public Sub ReadBackupFileList()
        Dim isValid As Boolean

        ' If the folder does not exist, the current list is left as it is rather than cleared.
        isValid = My.Computer.FileSystem.DirectoryExists(Me.txtBackupDirectory.Text)
        If isValid = True Then
            lvFileBackup.Items.Clear()

            Dim StrDirMediaFile() As String = System.IO.Directory.GetFiles(Me.txtBackupDirectory.Text)
            Dim intFormFile As Integer = 0
            Dim ListViewBackup As ListViewItem

            While intFormFile <= (StrDirMediaFile.Length - 1)
                ' The match is case-sensitive, so a file ending in ".BAK" is not listed.
                If StrDirMediaFile(intFormFile).EndsWith(".bak") Then

                    ' Keeps only the text after the last backslash (or slash), so the first column
                    ' holds the bare file name.
                    ListViewBackup = New ListViewItem(StrDirMediaFile(intFormFile).Split("\/".ToCharArray)(StrDirMediaFile(intFormFile).Split("\/".ToCharArray).Length - 1).ToString())
                    ListViewBackup.SubItems.Add(Format(System.IO.File.GetLastWriteTime(StrDirMediaFile(intFormFile).ToString), DateTimeFormatString))
                    ' CType rounds to the nearest whole number, with halves going to even, so a
                    ' 1,572,864-byte file (1.5 MB) shows as 2 Mb and any file of 0.5 MB or less
                    ' shows 0 Mb.
                    Dim FileSize As Int64 = CType((My.Computer.FileSystem.GetFileInfo(StrDirMediaFile(intFormFile).ToString).Length / (1024 * 1024)), Int64)
                    ListViewBackup.SubItems.Add(FileSize & " Mb")

                    lvFileBackup.Items.Add(ListViewBackup)


                End If
                intFormFile += 1
            End While
        End If
    End Sub

    Private Sub txtBackupDirectory_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles txtBackupDirectory.ButtonClick

        ' A blank box makes the button do nothing, and a path that is not an existing folder stops
        ' with an error before the dialog opens.
        If Me.txtBackupDirectory.Text.Trim <> String.Empty Then

            Dim isValid As Boolean = My.Computer.FileSystem.DirectoryExists(Me.txtBackupDirectory.Text)
            If isValid = False Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_DATA_MAIN_INVALID_FOLDER_PATH, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            BackupFolderDialog.SelectedPath = Me.txtBackupDirectory.Text.Trim
            Dim Ret As DialogResult = BackupFolderDialog.ShowDialog()
            If Ret = Windows.Forms.DialogResult.OK Then
                If BackupFolderDialog.SelectedPath.Trim <> String.Empty Then
                    txtBackupDirectory.Text = BackupFolderDialog.SelectedPath.ToString
                    ReadBackupFileList()
                Else
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_DATA_MAIN_DIR_CANNOT_EMPTY, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            End If
        End If
    End Sub

    Private Sub XtraUserCtrlRestoreDatabase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim MyLocalization As New clsChronosLocalization(Me, False)
        MyLocalization.Localize()
        Common.ApplyDefaultSkin(Me)
    End Sub
End Class

' Lets the user-manager form clear or set the picture of the selected user. Clearing empties the
' picture editor and writes PictureID 0. Setting asks for an image file, stores the image through
' CPMModulelib.InsertPicture and writes the returned ID. Both write to the focused row and to the
' rows in GrantUser's TABLE_USER table whose UserId equals the trimmed user-id box. A separate
' routine adds count footers to the group and user grids and disables both password boxes.
Imports System.IO

Imports DevExpress.XtraEditors


Partial Public Class XtraFrmUserManager
    Inherits XtraForm

    ''' <summary>The user row the grid's focus is on.</summary>
    Private ReadOnly Property UserRowView As DataRow
        Get
            Return SelectedUser
        End Get
    End Property
    ''' <summary>
    ''' Holds the TABLE_USER table searched by UserId. Both button handlers read it with no null
    ''' check, so it has to be filled before either runs.
    ''' </summary>
    Private GrantUser As DataSet

    Private Sub SetDefaultActive(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRemovePic.Click
        ' With no focused user row, the click does nothing.
        If Not UserRowView Is Nothing Then
            With UserRowView

                UserPic.EditValue = Nothing
                UserPic.Image = Nothing
                ' Both the bound row and each matching row in the User table get PictureID 0 (no picture).
                UserRowView.Item("PictureID") = 0L
                Dim UserSearch As String
                UserSearch = String.Empty
                If txtUserId.Text.Trim <> String.Empty Then
                    UserSearch = txtUserId.Text.Trim
                End If
                ' Doubling quotes keeps a name inside the filter literal, so O'Neil becomes UserId
                ' = 'O''Neil'. An empty box searches for an empty UserId.
                Dim dset() As DataRow = GrantUser.Tables(TABLE_USER).Select("UserId  = '" & UserSearch.Replace("'", "''") & "'")
                If dset.Length > 0 Then
                    For Each DRR As DataRow In dset
                        DRR.Item("PictureID") = 0L
                    Next
                End If

            End With
        End If
    End Sub

    ''' <summary>
    ''' Returns Nothing when the dialog is cancelled, no file name comes back, the file can't be
    ''' opened or its data isn't an image. Each failure to open or decode shows a warning first.
    ''' </summary>
    Private Function opengetpic() As Image
        Dim fstream As FileStream
        Dim od As New OpenFileDialog
        od.Multiselect = False

        od.Filter = "All Images File (*.jpg;*.png;*.gif;*.tiff;*.bmp)|*.jpg;*.png;*.gif;*.tiff;*.bmp"
        od.Title = "Open Pictures"
        Dim r As DialogResult
        r = od.ShowDialog
        If r = Windows.Forms.DialogResult.Cancel Then
            od.Dispose()
            Exit Function
        End If
        If od.FileName = "" Then
            od.Dispose()
            Exit Function
        End If
        Try
            ' Opened read-only. Access denial shows the resource message followed by the file
            ' name, and other IO errors show the exception text.
            fstream = New FileStream(od.FileName, FileMode.Open, FileAccess.Read)
        Catch ex As UnauthorizedAccessException
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_ACCESS_DENIED & od.FileName _
                                , "Warning", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            od.Dispose()
            fstream = Nothing
            od = Nothing

            Exit Function
        Catch ex As IOException
            XtraMessageBox.Show(Me.LookAndFeel, ex.Message _
                                , "Warning", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            od.Dispose()
            fstream = Nothing
            od = Nothing

            Exit Function
        End Try
        od.Dispose()
        od = Nothing
        ' Image.FromStream needs its stream to stay open for as long as the image is used, so the
        ' image is copied into a new bitmap and the stream is then closed.
        Dim img As Image
        Try
            Using src As Image = Image.FromStream(fstream)
                img = New Bitmap(src)
            End Using
        Catch ex As ArgumentException
            XtraMessageBox.Show(Me.LookAndFeel, ex.Message _
                                , "Warning", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            img = Nothing
        Finally
            fstream.Dispose()
        End Try
        fstream = Nothing
        Return img
    End Function
    Private Sub setPic(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSetPic.Click
        Dim img As Image
        img = opengetpic()
        If Not img Is Nothing Then
            Dim PicID As Long
            PicID = CPMModulelib.InsertPicture(img)
            ' A returned ID of -1 leaves the editor and every row unchanged.
            If PicID <> -1 Then
                UserPic.EditValue = Nothing
                UserPic.Image = Nothing
                UserPic.Image = img


                Dim UserSearch As String
                UserSearch = String.Empty
                If txtUserId.Text.Trim <> String.Empty Then
                    UserSearch = txtUserId.Text.Trim
                End If
                Dim dset() As DataRow = GrantUser.Tables(TABLE_USER).Select("UserId  = '" & UserSearch.Replace("'", "''") & "'")
                If dset.Length > 0 Then
                    For Each DRR As DataRow In dset
                        DRR.Item("PictureID") = PicID
                        ' Unlike clearing, the focused row gets the new ID only when at least one
                        ' TABLE_USER row matches.
                        UserRowView.Item("PictureID") = PicID
                    Next
                End If

            End If

        End If


    End Sub

    ''' <summary>
    ''' Each footer shows the row count of its grid, for example "Count = 5" under UserId for five
    ''' users.
    ''' </summary>
    Private Sub GridViewGroup_Load(ByVal sender As Object, ByVal e As EventArgs)
        GridViewGroup.Columns("GroupName").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
        GridViewGroup.Columns("GroupName").SummaryItem.DisplayFormat = "Count = {0}"
        GridViewGroup.OptionsView.ShowFooter = True

        GridViewUser.Columns("UserId").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
        GridViewUser.Columns("UserId").SummaryItem.DisplayFormat = "Count = {0}"
        GridViewUser.OptionsView.ShowFooter = True

        txtPassword.Enabled = False
        txtUserRetypePassword.Enabled = False
    End Sub

End Class

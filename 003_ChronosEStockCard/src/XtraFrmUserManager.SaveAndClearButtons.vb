' Saves the user manager form's pending edits and handles its buttons for saving, closing,
' clearing, adding and removing users and groups. The shared DataSet mdsUserManager is the working
' copy. The remove handlers only mark rows as deleted in it. SaveUserManager later reads the
' Deleted, Modified and Added rows of each table, wraps each one as a ClsUserManager row object
' tagged with the company ID and the operation, and passes them all to one Save call. Only a
' result of "0" commits the DataSet with AcceptChanges, so until then every edit stays pending and
' can be saved again.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmUserManager
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Local Variable"

    ''' <summary>
    ''' Holds the user, group, group access and group privileges tables. The row states that edits
    ''' and deletes set here are what SaveUserManager turns into operations, and they are cleared
    ''' only after a save returns "0".
    ''' </summary>
    Private mdsUserManager As DataSet

    ''' <summary>
    ''' The count check in cmdRemoveUser_Click compares mstrTempUserID with trimmed userID values
    ''' and mstrCurrentUserID with trimmed Group values.
    ''' </summary>
    Private mstrTempUserID As String
    Private mstrCurrentUserID As String

#End Region

    'func save user manager
    Private Function SaveUserManager() As Boolean

        ' Nothing is collected or saved when VerifyInput returns -1. In that case control drops to
        ' the final Return False, and this function shows no message of its own.
        If VerifyInput() <> -1 Then
            Dim objUserManager As New ClsUserManager(AppSession.DBConnection)

            'user deleted
            If mdsUserManager.Tables(TABLE_USER).GetChanges(DataRowState.Deleted) IsNot Nothing AndAlso mdsUserManager.Tables(TABLE_USER).GetChanges(DataRowState.Deleted).Rows.Count > 0 Then
                ' GetChanges returns Nothing when the table has no rows in that state, which is
                ' why the check above tests for Nothing first. Deleted rows have no current
                ' version, so the key is read from DataRowVersion.Original, because reading the
                ' current value of a deleted row throws.
                For Each x As DataRow In mdsUserManager.Tables(TABLE_USER).GetChanges(DataRowState.Deleted).Rows
                    Dim UserRow As New ClsUserManager.UserTable
                    UserRow.IntCompanyID = AppSession.CompanyID
                    UserRow.StrUserID = x("userID", DataRowVersion.Original).ToString
                    UserRow.strType = DataSetOperation.Delete
                    objUserManager.AddUserRow(UserRow)
                Next
            End If

            'user modified
            If mdsUserManager.Tables(TABLE_USER).GetChanges(DataRowState.Modified) IsNot Nothing AndAlso mdsUserManager.Tables(TABLE_USER).GetChanges(DataRowState.Modified).Rows.Count > 0 Then
                For Each x As DataRow In mdsUserManager.Tables(TABLE_USER).GetChanges(DataRowState.Modified).Rows
                    Dim UserRow As New ClsUserManager.UserTable
                    UserRow.IntCompanyID = AppSession.CompanyID
                    ' A modified user is identified by the userID it had when loaded, while
                    ' department, real name, password and picture take their current values.
                    UserRow.StrUserID = x("userID", DataRowVersion.Original).ToString
                    ' A null PictureID is sent as 0. Any other value goes through its string form
                    ' into CLng, which throws if that string is not a whole number in Long range.
                    If IsDBNull(x("PictureID")) Then
                        UserRow.lngPictureID = 0
                    Else
                        UserRow.lngPictureID = CLng(x("PictureID").ToString)
                    End If
                    UserRow.strDepartment = x("Department").ToString
                    UserRow.strRealName = x("RealName").ToString
                    UserRow.strUserPasswd = x("Password").ToString
                    UserRow.strType = DataSetOperation.Modified
                    objUserManager.AddUserRow(UserRow)
                Next
            End If

            'user added
            If mdsUserManager.Tables(TABLE_USER).GetChanges(DataRowState.Added) IsNot Nothing AndAlso mdsUserManager.Tables(TABLE_USER).GetChanges(DataRowState.Added).Rows.Count > 0 Then
                For Each x As DataRow In mdsUserManager.Tables(TABLE_USER).GetChanges(DataRowState.Added).Rows
                    Dim UserRow As New ClsUserManager.UserTable
                    UserRow.IntCompanyID = AppSession.CompanyID
                    ' Added rows have no original version, so the key and all fields come from the
                    ' current values.
                    UserRow.StrUserID = x("userID").ToString
                    If IsDBNull(x("PictureID")) Then
                        UserRow.lngPictureID = 0
                    Else
                        UserRow.lngPictureID = CLng(x("PictureID").ToString)
                    End If
                    UserRow.strDepartment = x("Department").ToString
                    UserRow.strRealName = x("RealName").ToString
                    UserRow.strUserPasswd = x("Password").ToString
                    UserRow.strType = DataSetOperation.Added
                    objUserManager.AddUserRow(UserRow)
                Next
            End If

            'group deleted
            If mdsUserManager.Tables(TABLE_GROUP).GetChanges(DataRowState.Deleted) IsNot Nothing AndAlso mdsUserManager.Tables(TABLE_GROUP).GetChanges(DataRowState.Deleted).Rows.Count > 0 Then
                For Each x As DataRow In mdsUserManager.Tables(TABLE_GROUP).GetChanges(DataRowState.Deleted).Rows
                    Dim GroupRow As New ClsUserManager.GroupTable
                    GroupRow.intCompanyID = AppSession.CompanyID
                    ' As with users, a deleted group is identified only by its original GroupName.
                    GroupRow.strGroupName = x("GroupName", DataRowVersion.Original).ToString
                    GroupRow.strType = DataSetOperation.Delete
                    objUserManager.AddGroupRow(GroupRow)
                Next
            End If

            'group modified
            If mdsUserManager.Tables(TABLE_GROUP).GetChanges(DataRowState.Modified) IsNot Nothing AndAlso mdsUserManager.Tables(TABLE_GROUP).GetChanges(DataRowState.Modified).Rows.Count > 0 Then
                For Each x As DataRow In mdsUserManager.Tables(TABLE_GROUP).GetChanges(DataRowState.Modified).Rows
                    Dim GroupRow As New ClsUserManager.GroupTable
                    GroupRow.intCompanyID = AppSession.CompanyID
                    ' A modified group is targeted by its original GroupName, and only the
                    ' description is sent as a changed field.
                    GroupRow.strGroupName = x("GroupName", DataRowVersion.Original).ToString
                    GroupRow.strGroupDesc = x("GroupDesc").ToString
                    GroupRow.strType = DataSetOperation.Modified
                    objUserManager.AddGroupRow(GroupRow)
                Next
            End If

            'group added
            If mdsUserManager.Tables(TABLE_GROUP).GetChanges(DataRowState.Added) IsNot Nothing AndAlso mdsUserManager.Tables(TABLE_GROUP).GetChanges(DataRowState.Added).Rows.Count > 0 Then
                For Each x As DataRow In mdsUserManager.Tables(TABLE_GROUP).GetChanges(DataRowState.Added).Rows
                    Dim GroupRow As New ClsUserManager.GroupTable
                    GroupRow.intCompanyID = AppSession.CompanyID
                    GroupRow.strGroupName = x("GroupName").ToString
                    GroupRow.strGroupDesc = x("GroupDesc").ToString
                    GroupRow.strType = DataSetOperation.Added
                    objUserManager.AddGroupRow(GroupRow)
                Next
            End If

            'user group deleted
            If mdsUserManager.Tables(TABLE_GROUPACCESS).GetChanges(DataRowState.Deleted) IsNot Nothing AndAlso mdsUserManager.Tables(TABLE_GROUPACCESS).GetChanges(DataRowState.Deleted).Rows.Count > 0 Then
                ' Group access rows, like group privilege rows below, are only sent as deletions
                ' or additions. Rows of these two tables in Modified state are not read at all.
                For Each x As DataRow In mdsUserManager.Tables(TABLE_GROUPACCESS).GetChanges(DataRowState.Deleted).Rows
                    Dim UserGroupRow As New ClsUserManager.UserGroupTable
                    UserGroupRow.intCompanyID = AppSession.CompanyID
                    ' A membership is identified by the pair of original userId and GroupName
                    ' values.
                    UserGroupRow.strUserID = x("userId", DataRowVersion.Original).ToString
                    UserGroupRow.srtGroupName = x("GroupName", DataRowVersion.Original).ToString
                    UserGroupRow.strType = DataSetOperation.Delete
                    objUserManager.AddUserGroup(UserGroupRow)
                Next
            End If

            'user group added
            If mdsUserManager.Tables(TABLE_GROUPACCESS).GetChanges(DataRowState.Added) IsNot Nothing AndAlso mdsUserManager.Tables(TABLE_GROUPACCESS).GetChanges(DataRowState.Added).Rows.Count > 0 Then
                For Each x As DataRow In mdsUserManager.Tables(TABLE_GROUPACCESS).GetChanges(DataRowState.Added).Rows
                    Dim UserGroupRow As New ClsUserManager.UserGroupTable
                    UserGroupRow.intCompanyID = AppSession.CompanyID
                    UserGroupRow.strUserID = x("userId").ToString
                    UserGroupRow.srtGroupName = x("GroupName").ToString
                    UserGroupRow.strType = DataSetOperation.Added
                    objUserManager.AddUserGroup(UserGroupRow)
                Next
            End If

            'group privileges deleted
            If mdsUserManager.Tables(TABLE_GROUPPRIVILEGES).GetChanges(DataRowState.Deleted) IsNot Nothing AndAlso mdsUserManager.Tables(TABLE_GROUPPRIVILEGES).GetChanges(DataRowState.Deleted).Rows.Count > 0 Then
                For Each x As DataRow In mdsUserManager.Tables(TABLE_GROUPPRIVILEGES).GetChanges(DataRowState.Deleted).Rows
                    Dim PrivilegesRow As New ClsUserManager.GroupPrivilegesTable
                    PrivilegesRow.IntCompanyID = AppSession.CompanyID
                    PrivilegesRow.strGroupName = x("GroupName", DataRowVersion.Original).ToString
                    ' A privilege row is identified by both its original GroupName and its
                    ' original Privileges value.
                    PrivilegesRow.strPrivileges = x("Privileges", DataRowVersion.Original).ToString
                    PrivilegesRow.strType = DataSetOperation.Delete
                    objUserManager.AddGroupPrivileges(PrivilegesRow)
                Next
            End If

            'group privileges added
            If mdsUserManager.Tables(TABLE_GROUPPRIVILEGES).GetChanges(DataRowState.Added) IsNot Nothing AndAlso mdsUserManager.Tables(TABLE_GROUPPRIVILEGES).GetChanges(DataRowState.Added).Rows.Count > 0 Then
                For Each x As DataRow In mdsUserManager.Tables(TABLE_GROUPPRIVILEGES).GetChanges(DataRowState.Added).Rows
                    Dim PrivilegesRow As New ClsUserManager.GroupPrivilegesTable
                    PrivilegesRow.IntCompanyID = AppSession.CompanyID
                    PrivilegesRow.strGroupName = x("GroupName").ToString
                    PrivilegesRow.strPrivileges = x("Privileges").ToString
                    PrivilegesRow.strType = DataSetOperation.Added
                    objUserManager.AddGroupPrivileges(PrivilegesRow)
                Next
            End If

            ' Save receives every collected row in a single call and reports its outcome as a
            ' string code.
            Dim strResult As String = objUserManager.Save()

            ' The codes "1", "2" and "3" each show the same save-failed message and return False.
            ' The DataSet keeps its row states, so the same changes are collected again on the
            ' next save.
            If strResult = "1" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            If strResult = "2" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            If strResult = "3" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            If strResult = "0" Then
                ' AcceptChanges turns deleted rows into removed rows and every other row into
                ' Unchanged. Because of this, the next call to GetChanges finds nothing that was
                ' already saved.
                mdsUserManager.AcceptChanges()
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return True
            End If
        End If

        ' Reached when VerifyInput returned -1, or when Save returned a code other than "0" to
        ' "3". An unknown code shows no message.
        Return False

    End Function

#Region "Form Contorl Event"

    'func save 
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        ' The button's caption selects its action. The save caption saves, the close caption asks
        ' the main form to close this form's tab, and any other caption does nothing. The return
        ' value of SaveUserManager is not used here.
        If Me.cmdSave.Text = My.Resources.String_COM_cmdSave2_Text Then
            SaveUserManager()
        ElseIf Me.cmdSave.Text = My.Resources.String_COM_cmdClose2_Text Then
            AppSession.MainForm.XtraTabControlMain_CloseButtonClick(Me, e)
        Else
            Exit Sub
        End If

    End Sub

    Private Sub cmdNewUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClearUserInfo()
    End Sub

    'func add new user 
    Private Sub cmdAddUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddUser.Click
        AddNewUser()
    End Sub

    'clear user info
    Private Sub ClearUserInfo()
        ' Blanks every user entry box and the picture, makes the ID box editable, re-enables both
        ' password boxes and then moves focus to the ID box.
        txtUserId.Text = String.Empty
        txtUserId.Properties.ReadOnly = False
        txtPassword.Text = String.Empty
        txtPassword.Enabled = True
        txtUserRetypePassword.Text = String.Empty
        txtUserRetypePassword.Enabled = True
        txtRealName.Text = String.Empty
        txtUserDepartment.Text = String.Empty
        UserPic.Image = Nothing
        txtUserId.Focus()
    End Sub

    'remove user
    Private Sub cmdRemoveUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveUser.Click

        Dim Row As DataRow
        Dim intRowHandle As Integer

        ' Runs only when SelectedUser is set and the grid has at least one selected row. Otherwise
        ' nothing changes and no message appears.
        If Not IsNothing(SelectedUser) Then
            If GridViewUser.GetSelectedRows.Length > 0 Then
                For intRowHandle = 0 To GridViewUser.GetSelectedRows.Length - 1
                    ' GetSelectedRows returns grid row handles, and GetDataRow maps each handle
                    ' back to the DataRow bound to it.
                    Row = GridViewUser.GetDataRow(GridViewUser.GetSelectedRows(intRowHandle))
                    Dim UtxtUserID As String = Row("userID").ToString

                    'if remove itselft
                    Dim UserCount As Integer = 0
                    ' Live user rows whose userID equals mstrTempUserID each add one, and the
                    ' selected user's row subtracts one if its Group equals mstrCurrentUserID. For
                    ' example, one row matching mstrTempUserID plus a selected user whose Group
                    ' matches gives 1 - 1 = 0, which triggers the warning below.
                    For Each x As DataRow In mdsUserManager.Tables(TABLE_USER).Rows
                        If x.RowState <> DataRowState.Deleted Then
                            If x("userID").ToString.Trim = mstrTempUserID Then
                                UserCount += 1
                            End If
                            If x("userID").ToString.Trim = UtxtUserID AndAlso x("Group").ToString.Trim = mstrCurrentUserID Then
                                UserCount -= 1
                            End If
                        End If
                    Next

                    ' A count of zero or less shows a warning and leaves the whole handler. Any
                    ' later selected rows are skipped and the closing notice is not shown, but
                    ' users already marked deleted for earlier selections stay deleted.
                    If UserCount <= 0 Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_FIND_NO_DATA, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If

                    'user
                    For Each x As DataRow In mdsUserManager.Tables(TABLE_USER).Rows
                        ' Only the first live row with the matching trimmed ID is deleted. Leaving
                        ' the loop right after Delete matters: deleting a row in Added state
                        ' removes it from Rows, and that would break a For Each that kept running
                        ' over the same collection.
                        If x.RowState <> DataRowState.Deleted Then
                            If x("userID").ToString.Trim = UtxtUserID.Trim Then
                                ' For a row loaded from the database, Delete only marks it
                                ' Deleted, and SaveUserManager sends it later. A row added since
                                ' the last AcceptChanges is removed outright and never reaches
                                ' Save.
                                x.Delete()
                                Exit For
                            End If
                        End If
                    Next

                    ' Every live membership row for the user is deleted here; the loop runs over a
                    ' copy of the rows so deleting an added row does not break the enumeration.
                    For Each x As DataRow In mdsUserManager.Tables(TABLE_GROUPACCESS).Select()
                        If x.RowState <> DataRowState.Deleted Then
                            If x("userId").ToString.Trim = UtxtUserID.Trim Then
                                x.Delete()
                            End If
                        End If
                    Next
                Next

                'temp clear
                SelectedUser = GridViewUser.GetDataRow(GridViewUser.FocusedRowHandle)

                ' Every removal exists only in mdsUserManager until SaveUserManager gets a "0"
                ' result. Before that, closing without saving leaves the stored users unchanged.
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SET_USER_DELETE_CHANGES_AFFECT_AFTER_SAVE, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

    End Sub

    'cmdClearUser
    Private Sub cmdClearUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearUser.Click
        ClearUserInfo()
    End Sub


    Private Sub cmdAddGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddGroup.Click
        AddGroup()
    End Sub

    'clear group info
    Public Sub ClearGroupInfo()
        ' Resets the group panel by blanking its name and description, making the name box
        ' editable again and focusing it.
        txtGroupName.Text = String.Empty
        txtGroupName.Properties.ReadOnly = False
        txtGroupDesc.Text = String.Empty
        txtGroupName.Focus()
    End Sub

    Private Sub cmdClearGroupInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearGroupInfo.Click
        ClearGroupInfo()
    End Sub

    Private Sub cmdRemoveGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveGroup.Click
        RemoveGroup()
        ' The notice appears after RemoveGroup returns, no matter what RemoveGroup did.
        DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SET_GROUP_DELETE_CHANGES_AFFECT_AFTER_SAVE, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub XtraTabPageParticular_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XtraTabPageParticular.Leave
        ' Leaving the particulars page runs UpdateUserInfo each time focus moves off it.
        UpdateUserInfo()
    End Sub

    Private Sub XtraTabPageGroup_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XtraTabPageGroup.Leave, XtraTabPageGroupMain.Leave
        ' One handler serves both group tab pages, so leaving either of them runs UpdateGroupInfo.
        UpdateGroupInfo()
    End Sub

#End Region

End Class

' Keeps user, group, membership and group-privilege rows in the UserAndGroup DataSet in step with
' the form's text boxes; none of these methods writes to the database. New users and groups are
' checked, built from the typed fields and added as new rows. Removals also delete the rows that
' depend on the removed user or group. Most methods act on the user or group held in SelectedUser
' or SelectedGroup, and a removal resets that field to the grid's focused row. The two Update
' methods copy edited text back into existing rows, and the tab Leave handlers call them.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraPivotGrid.Data
Imports DevExpress.XtraLayout
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraTab.ViewInfo

Partial Public Class XtraFrmUserManager
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The user row that removals and FromUser membership edits act on; it must be set before those
    ''' calls, and RemoveSelectedUser resets it to the grid's focused row.
    ''' </summary>
    Private SelectedUser As DataRow
    ''' <summary>
    ''' The group row whose name is used by RemoveGroup, PopulateGroupDetail and the group-side
    ''' membership edits; RemoveGroup resets it to the group grid's focused row.
    ''' </summary>
    Private SelectedGroup As DataRow
    ''' <summary>
    ''' Holds the user, group, group-access and group-privilege tables that every method here reads
    ''' and edits in place.
    ''' </summary>
    Private UserAndGroup As DataSet

#Region "  Set Form Operation  "

    '---------------------------------------------------------------------------------
    '加新用户
    '---------------------------------------------------------------------------------
    Public Sub AddNewUser()

        '检查记录是否已经存在
        If UserAndGroup.Tables.Count > 0 AndAlso _
            Not UserAndGroup.Tables(TABLE_USER) Is Nothing Then

            Dim result() As DataRow
            ' The typed ID is passed through StockCardString.Encode before it goes into the quoted
            ' filter expression; any match blocks the add.
            result = UserAndGroup.Tables(TABLE_USER).Select("userID = '" & StockCardString.Encode(Me.txtUserId.Text) & "'")

            If result.Length > 0 Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SET_USER_DUPLICATE_USER_ID, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If

            Dim newData As DataRow
            ' NewRow only creates a detached row, so each early Exit Sub below throws it away
            ' without touching the table.
            newData = UserAndGroup.Tables(TABLE_USER).NewRow()

            '确认基本数据
            If Me.txtUserId.Text.Trim() <> String.Empty Then
                newData("userID") = Me.txtUserId.Text.Trim()
            Else
                ToolTipUser.ShowHint(My.Resources.Msg_SET_USER_USER_CANNOT_EMPTY, My.Resources.Msg_Title_ERR, Me.txtUserId, ToolTipLocation.RightBottom)
                Exit Sub
            End If

            If Me.txtPassword.Text.Trim() <> String.Empty Then
                newData("Password") = Me.txtPassword.Text.Trim()
            Else
                ToolTipUser.ShowHint(My.Resources.Msg_SET_USER_PASS_CANNOT_EMPTY, My.Resources.Msg_Title_ERR, Me.txtUserId, ToolTipLocation.RightBottom)
                Exit Sub
            End If

            If Me.txtUserRetypePassword.Text.Trim() = String.Empty Then
                ToolTipUser.ShowHint("Please enter password.", My.Resources.Msg_Title_ERR, Me.txtUserRetypePassword, ToolTipLocation.RightBottom)
                Exit Sub
            End If

            ' Both entries are trimmed and upper-cased before comparing, so "abc" and "ABC" count
            ' as matching.
            If Not (Me.txtUserRetypePassword.Text.Trim().ToUpper().Equals(Me.txtPassword.Text.Trim().ToUpper())) Then
                ToolTipUser.ShowHint("Password you type not same.", My.Resources.Msg_Title_ERR, Me.txtUserRetypePassword, ToolTipLocation.RightBottom)
                Exit Sub
            End If

            If Me.txtRealName.Text.Trim() <> String.Empty Then
                newData("RealName") = Me.txtRealName.Text.Trim()
            Else
                ToolTipUser.ShowHint(My.Resources.Msg_SET_USER_REALNAME_CANNOT_EMPTY, My.Resources.Msg_Title_ERR, Me.txtUserId, ToolTipLocation.RightBottom)
                Exit Sub
            End If


            ' Department is optional; a blank entry is stored as an empty string, not left null.
            If Me.txtUserDepartment.Text.Trim() <> String.Empty Then
                newData("Department") = Me.txtUserDepartment.Text.Trim()
            Else
                newData("Department") = String.Empty
            End If

            '更新图像数据
            If Not Me.UserPic.Image Is Nothing Then
                Dim imageID As Long = ImageBuffer.AddImage(Me.UserPic.Image)
                ' When AddImage returns -1, PictureID is not set on the new row.
                If imageID <> -1 Then
                    newData("PictureID") = imageID
                End If
            Else
                ' With no picture the row gets PictureID 0.
                newData("PictureID") = 0
            End If

            ' The row joins the table only after every required field has passed its check.
            UserAndGroup.Tables(TABLE_USER).Rows.Add(newData)

            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SET_USER_CHANGES_AFFECT_AFTER_SAVE, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)


        End If


    End Sub

    '---------------------------------------------------------------------------------
    '删除所选的用户
    '---------------------------------------------------------------------------------
    Public Sub RemoveSelectedUser()
        If Me.SelectedUser Is Nothing Then
            Exit Sub
        End If

        '删除用户的所属群属关系
        Dim result() As DataRow
        ' Finds the user's membership rows; each one is then matched in the table by both UserID
        ' and GroupName and deleted.
        result = UserAndGroup.Tables(TABLE_GROUPACCESS).Select("UserID = '" & StockCardString.Encode(Me.SelectedUser("userID").ToString()) & "'")
        Dim aRow As DataRow
        If result.Length > 0 Then
            For Each aRow In result
                For Each ggrow As DataRow In Me.UserAndGroup.Tables(TABLE_GROUPACCESS).Rows

                    If ggrow.RowState <> DataRowState.Deleted AndAlso ggrow("UserID").ToString() = aRow("UserID").ToString() AndAlso ggrow("GroupName").ToString() = aRow("GroupName").ToString() Then
                        ' Exit For right after Delete ends the enumeration before the row
                        ' collection is read again.
                        ggrow.Delete()
                        Exit For
                    End If
                Next
            Next
        End If

        '删除用户的信息
        If Not Me.SelectedUser Is Nothing _
            AndAlso Not Me.UserAndGroup.Tables(TABLE_USER) Is Nothing Then

            ' Memberships are deleted before the user row, while SelectedUser's userID is still
            ' read by both loops.
            For Each userrow As DataRow In Me.UserAndGroup.Tables(TABLE_USER).Rows
                If userrow.RowState <> DataRowState.Deleted AndAlso userrow("userID").ToString() = Me.SelectedUser("userID").ToString() Then
                    userrow.Delete()
                    Exit For
                End If
            Next


        End If

        Me.SelectedUser = Me.GridViewUser.GetDataRow(Me.GridViewUser.FocusedRowHandle())

    End Sub

    '---------------------------------------------------------------------------------
    '更新用户的组信息
    '---------------------------------------------------------------------------------
    Public Sub UpdateUserGroupInfo(ByVal Operation As String, Optional ByVal FromUser As Boolean = True, Optional ByVal GroupName As String = Nothing, Optional ByVal UserID As String = Nothing)

        ' Operation must be exactly "Insert" or "Delete"; any other string does nothing.
        If Operation = "Insert" Then

            Dim dRow As DataRow = Me.UserAndGroup.Tables(TABLE_GROUPACCESS).NewRow()
            ' With FromUser True the user comes from SelectedUser and GroupName is required; with
            ' False the group comes from SelectedGroup and UserID is required, since the missing
            ' argument is Nothing and calling Trim on it throws.
            If FromUser Then

                dRow("GroupName") = GroupName.Trim()
                dRow("UserID") = Me.SelectedUser("userID").ToString().Trim()

            Else

                dRow("GroupName") = Me.SelectedGroup("GroupName")
                dRow("UserID") = UserID.Trim()

            End If

            Me.UserAndGroup.Tables(TABLE_GROUPACCESS).Rows.Add(dRow)

        End If

        If Operation = "Delete" Then

            Dim results() As DataRow
            If FromUser Then
                results = Me.UserAndGroup.Tables(TABLE_GROUPACCESS).Select("UserID = '" & StockCardString.Encode(Me.SelectedUser("userID").ToString()) & "' AND GroupName = '" & StockCardString.Encode(GroupName.Trim()) & "'")
            Else
                ' The filter needs both names to match, so only this one user and group pair is
                ' picked.
                results = Me.UserAndGroup.Tables(TABLE_GROUPACCESS).Select("UserID = '" & StockCardString.Encode(UserID) & "' AND GroupName = '" & StockCardString.Encode(Me.SelectedGroup("GroupName").ToString()) & "'")
            End If

            If results.Length > 0 Then

                Dim aRow As DataRow
                For Each aRow In results

                    For Each ggrow As DataRow In Me.UserAndGroup.Tables(TABLE_GROUPACCESS).Rows

                        ' Each selected row is deleted once a live row with the same UserID and
                        ' GroupName is found in the table.
                        If ggrow.RowState <> DataRowState.Deleted AndAlso ggrow("UserID").ToString() = aRow("UserID").ToString() AndAlso ggrow("GroupName").ToString() = aRow("GroupName").ToString() Then
                            aRow.Delete()
                            Exit For
                        End If
                    Next
                Next

            End If

        End If

    End Sub

#End Region

#Region "  Set Group  "

    Public Sub PopulateGroupDetail()

        If Not Me.SelectedGroup Is Nothing Then

            ' A stored name makes the name box read-only, so the name that UpdateGroupInfo looks
            ' the row up by cannot be changed; a null or empty name clears the box and unlocks it.
            If Not Convert.IsDBNull(Me.SelectedGroup("GroupName")) AndAlso Me.SelectedGroup("GroupName").ToString() <> String.Empty Then
                Me.txtGroupName.Text = Me.SelectedGroup("GroupName").ToString().Trim()
                CType(Me.txtGroupName.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).ReadOnly = True
            Else
                Me.txtGroupName.Text = String.Empty
                CType(Me.txtGroupName.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).ReadOnly = False
            End If

            If Not Convert.IsDBNull(Me.SelectedGroup("GroupDesc")) AndAlso Me.SelectedGroup("GroupDesc").ToString() <> String.Empty Then
                Me.txtGroupDesc.Text = Me.SelectedGroup("GroupDesc").ToString().Trim()
            Else
                Me.txtGroupDesc.Text = String.Empty
            End If

        End If

    End Sub


    '---------------------------------------------------------------------------------
    '增加组
    '---------------------------------------------------------------------------------
    Public Sub AddGroup()

        '检查记录是否已经存在
        If UserAndGroup.Tables.Count > 0 AndAlso _
        Not UserAndGroup.Tables(TABLE_GROUP) Is Nothing Then

            Dim result() As DataRow
            result = UserAndGroup.Tables(TABLE_GROUP).Select("GroupName = '" & StockCardString.Encode(Me.txtGroupName.Text) & "'")

            ' Only a name with no existing match is added; otherwise a duplicate warning is shown
            ' and nothing changes.
            If result.Length = 0 Then

                Dim newData As DataRow
                newData = UserAndGroup.Tables(TABLE_GROUP).NewRow()

                newData("GroupName") = Me.txtGroupName.Text.Trim()
                newData("GroupDesc") = Me.txtGroupDesc.Text.Trim()

                UserAndGroup.Tables(TABLE_GROUP).Rows.Add(newData)

                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SET_GROUP_CHANGES_AFFECT_AFTER_SAVE, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)


            Else

                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SET_GROUP_DUPLICATE_GROUP_NAME, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)

            End If

        End If

    End Sub

    Public Sub RemoveGroup()

        ' Removal runs in three passes: memberships, then privileges, then the group row, each
        ' needing its table and SelectedGroup to be present.
        If Me.UserAndGroup.Tables.Count > 0 AndAlso Not Me.UserAndGroup.Tables(TABLE_GROUPACCESS) Is Nothing AndAlso Not Me.SelectedGroup Is Nothing Then
            Dim results() As DataRow
            results = UserAndGroup.Tables(TABLE_GROUPACCESS).Select("GroupName = '" & StockCardString.Encode(Me.SelectedGroup("GroupName").ToString()) & "'")
            Dim aRow As DataRow
            If results.Length > 0 Then
                For Each aRow In results
                    For Each ggrow As DataRow In Me.UserAndGroup.Tables(TABLE_GROUPACCESS).Rows

                        If ggrow.RowState <> DataRowState.Deleted AndAlso ggrow("UserID").ToString() = aRow("UserID").ToString() AndAlso ggrow("GroupName").ToString() = aRow("GroupName").ToString() Then
                            ggrow.Delete()
                            Exit For
                        End If
                    Next
                Next
            End If

        End If

        If Me.UserAndGroup.Tables.Count > 0 AndAlso Not Me.UserAndGroup.Tables(TABLE_GROUPPRIVILEGES) Is Nothing AndAlso Not Me.SelectedGroup Is Nothing Then

            Dim results() As DataRow
            results = Me.UserAndGroup.Tables(TABLE_GROUPPRIVILEGES).Select("GroupName = '" & StockCardString.Encode(Me.SelectedGroup("GroupName").ToString()) & "'")

            If results.Length > 0 Then

                Dim aRow As DataRow
                For Each aRow In results

                    For Each ggrow As DataRow In Me.UserAndGroup.Tables(TABLE_GROUPPRIVILEGES).Rows

                        ' Privilege rows are matched on GroupName and Privileges together, so each
                        ' selected privilege removes one live row.
                        If ggrow.RowState <> DataRowState.Deleted AndAlso ggrow("GroupName").ToString() = aRow("GroupName").ToString() AndAlso ggrow("Privileges").ToString() = aRow("Privileges").ToString() Then
                            ggrow.Delete()
                            Exit For
                        End If
                    Next
                Next

            End If
        End If

        ' If SelectedGroup is the row deleted here, its current GroupName can no longer be read,
        ' so this pass comes after the two that read it.
        If Me.UserAndGroup.Tables.Count > 0 AndAlso Not Me.UserAndGroup.Tables(TABLE_GROUP) Is Nothing AndAlso Not Me.SelectedGroup Is Nothing Then
            For Each ggrow As DataRow In Me.UserAndGroup.Tables(TABLE_GROUP).Rows

                If ggrow.RowState <> DataRowState.Deleted AndAlso ggrow("GroupName").ToString() = Me.SelectedGroup("GroupName").ToString() Then
                    ggrow.Delete()
                    Exit For
                End If
            Next
        End If

        Me.SelectedGroup = Me.GridViewGroup.GetDataRow(Me.GridViewGroup.FocusedRowHandle())

    End Sub

    Public Sub UpdateGroupInfo()

        Dim result() As DataRow
        Dim groupName As String = String.Empty
        If Me.txtGroupName.Text.Trim() <> String.Empty Then
            ' A blank name box makes the lookup search for an empty GroupName.
            groupName = Me.txtGroupName.Text
        End If
        result = Me.UserAndGroup.Tables(TABLE_GROUP).Select("GroupName = '" & StockCardString.Encode(groupName) & "'")

        If result.Length > 0 Then

            ' Only the first matching row gets the new description; the group name itself is never
            ' rewritten here.
            result(0)("GroupDesc") = Me.txtGroupDesc.Text.Trim()

        End If

    End Sub

#End Region

    Public Sub UpdateUserInfo()

        Dim result() As DataRow
        Dim user As String = String.Empty
        ' A blank ID box makes the lookup search for an empty userID, and the first match is the
        ' row that is updated.
        If Me.txtUserId.Text.Trim() <> String.Empty Then
            user = Me.txtUserId.Text.Trim()
        End If
        result = Me.UserAndGroup.Tables(TABLE_USER).Select("userID = '" & StockCardString.Encode(user) & "'")

        If result.Length > 0 Then

            result(0)("RealName") = Me.txtRealName.Text.Trim()

            ' The password comes from whichever detail tab is selected: the new-password box on
            ' the password tab, the password box on the particular tab, and no change on any other
            ' tab.
            If Me.XtraTabControlUserDetail.SelectedTabPage Is Me.XtraTabPagePassword Then
                result(0)("Password") = Me.txtNewPassword.Text.Trim()
            ElseIf Me.XtraTabControlUserDetail.SelectedTabPage Is Me.XtraTabPageParticular Then
                result(0)("Password") = Me.txtPassword.Text.Trim

            End If

            ' RealName and Department are written whatever tab is selected, so a blank box stores
            ' an empty string.
            result(0)("Department") = Me.txtUserDepartment.Text.Trim()

        End If


    End Sub


End Class

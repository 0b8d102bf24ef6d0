' Handles the user manager form's events: the save/close button, the password change, tab
' switches, clicks and focus changes in the user and group grids, moves between paired group and
' user lists, the privilege tree, and the check run before saving. The fields currentUserRow and
' currentGroupRow carry the selection between them. The grids set these fields first, and every
' Populate call and list move then works on whichever row they hold. Each tab handler refreshes
' only the page that is showing, and the outer tab handler repeats that refresh when the user
' comes back to a page. The administrator user and group are guarded by disabling buttons or the
' tree and by refusing moves.
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class XtraFrmUserManager
    Inherits XtraForm

#Region "Private Methods"

    Private Sub SetFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GridViewUser.Focus()
    End Sub

    ''' <summary>
    ''' The one button acts as Save or Close depending on its caption, compared with the two
    ''' resource strings; a caption matching neither does nothing. Closing goes through the main
    ''' form's tab close handler with this form as the sender.
    ''' </summary>
    Public Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        If cmdClose.Text = My.Resources.String_COM_cmdSave2_Text Then
            SaveUserManager()
        ElseIf cmdClose.Text = My.Resources.String_COM_cmdClose2_Text Then
            FrmMain.XtraTabControlMain_CloseButtonClick(Me, e)
        End If
    End Sub

    ''' <summary>
    ''' The checks run in a fixed order and stop at the first failure, showing a hint on the
    ''' offending box and focusing it. The current password is asked for only while its box is
    ''' editable. All comparisons use trimmed text, so typing "abc " where "abc" is stored passes
    ''' the current-password check.
    ''' </summary>
    Private Sub cmdApplyNewPass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApplyNewPass.Click
        ' Kung merong current password yung user dapat maglagay muna ng current password
        If txtCurrPassword.Properties.ReadOnly = False AndAlso txtCurrPassword.Text.Trim = String.Empty Then
            ToolTipUser.ShowHint(My.Resources.Msg_SET_USER_ENTER_CURR_PASS_TO_CONTINUE, My.Resources.Msg_Title_INFO, txtCurrPassword, ToolTipLocation.Default)
            txtCurrPassword.Focus()
            Exit Sub
        End If
        ' i-check kung yung kanyang current password yung nsa dating record or nagkamali ba yung user?
        If txtCurrPassword.Properties.ReadOnly = False AndAlso txtCurrPassword.Text.Trim <> String.Empty _
            AndAlso txtCurrPassword.Text.Trim <> Me.currentUserRow("Password").ToString Then
            ' The typed value is compared as plain text with the Password column of the focused
            ' user row.
            ToolTipUser.ShowHint(My.Resources.Msg_SET_USER_INVALID_CURRENT_PASS, My.Resources.Msg_Title_ERR, txtCurrPassword, ToolTipLocation.Default)
            txtCurrPassword.Focus()
            Exit Sub
        End If

        ' i-check kung yung new password ay hindi empty
        If txtNewPassword.Text.Trim = String.Empty Then
            ToolTipUser.ShowHint(My.Resources.Msg_SET_USER_NEW_PASS_CANNOT_EMPTY, My.Resources.Msg_Title_ERR, txtNewPassword, ToolTipLocation.Default)
            txtNewPassword.Focus()
            Exit Sub
        End If

        ' i-check kung yung retype password ay hindi empty
        If txtretypePassword.Text.Trim = String.Empty Then
            ToolTipUser.ShowHint(My.Resources.Msg_SET_USER_RETYPE_PASS_CANNOT_EMPTY, My.Resources.Msg_Title_ERR, txtretypePassword, ToolTipLocation.Default)
            txtretypePassword.Focus()
            Exit Sub
        End If

        ' i-check kung yung new password at retype password ay tugma
        If txtNewPassword.Text.Trim <> txtretypePassword.Text.Trim Then
            ' A mismatch is reported on the new-password box rather than the retype box, so the
            ' user starts again from the first field.
            ToolTipUser.ShowHint(My.Resources.Msg_SET_USER_RETYPE_PASS_CURR_NOT_MATCH, My.Resources.Msg_Title_ERR, txtNewPassword, ToolTipLocation.Default)
            txtNewPassword.Focus()
            Exit Sub
        End If
        ' Reached only after all five checks pass; UpdateUserInfo runs before the information
        ' message is shown.
        UpdateUserInfo()
        XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_USER_PASS_CHANGES_AFFECT_AFTER_SAVE, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Each user sub-page is rebuilt from currentUserRow when it becomes visible. On the group page
    ''' the administrator user gets both move buttons disabled and an error message, shown every
    ''' time that page is opened for it. The list is still filled, so its groups stay visible.
    ''' </summary>
    Private Sub XtraTabControlUserDetail_SelectedPageChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles XtraTabControlUserDetail.SelectedPageChanged
        If e.Page Is XtraTabPagePassword Then
            PopulatePasswordTabInfo()
        ElseIf e.Page Is XtraTabPageGroup Then
            ' Hindi dapat mapalitan ang password ng admin
            If Me.currentUserRow IsNot Nothing AndAlso Me.currentUserRow("UserAlias").ToString.Trim.Equals(adminUserName) Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_USER_NOT_ALLOW_CHANGE_ADMIN, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                cmdMoveRight.Enabled = False
                cmdMoveLeft.Enabled = False
            Else
                cmdMoveRight.Enabled = True
                cmdMoveLeft.Enabled = True
            End If
            PopulateGroupListFromUser()
        ElseIf e.Page Is XtraTabPageParticular Then
            PopulateUserInfo()
        End If

    End Sub
    ''' <summary>
    ''' The selected group is added to the user's list and recorded as an Insert for the current
    ''' user, with the True flag, the group name and no user name. Only then is it removed from the
    ''' available list. RemoveAt must come last because the two lines before it read SelectedItem,
    ''' which the removal changes. With nothing selected an error is shown and nothing moves.
    ''' </summary>
    Private Sub cmdMoveRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveRight.Click
        If lsAllGroup.SelectedItem IsNot Nothing AndAlso lsAllGroup.SelectedItem.ToString.Trim <> String.Empty Then
            lsSelectedGroup.Items.Add(lsAllGroup.SelectedItem.ToString)
            UpdateUserGroupInfo("Insert", True, lsAllGroup.SelectedItem.ToString, Nothing)
            lsAllGroup.Items.RemoveAt(lsAllGroup.SelectedIndex)
        Else
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_GROUP_SELECT_GROUP_TO_ADD, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Mirror of cmdMoveRight_Click, recording a Delete. For the administrator user only the
    ''' administrator group is refused; any other group can still be taken from it.
    ''' </summary>
    Private Sub cmdMoveLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveLeft.Click
        If lsSelectedGroup.SelectedItem IsNot Nothing AndAlso lsSelectedGroup.SelectedItem.ToString.Trim <> String.Empty Then
            ' Hindi mapapalitan ang group admin ng user na admin
            If Me.currentUserRow IsNot Nothing AndAlso Me.currentUserRow("UserAlias").ToString.Equals(adminUserName) _
                AndAlso lsSelectedGroup.SelectedItem.ToString.Equals(adminGroupName) Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_USER_NOT_ALLOW_CHANGE_ADMIN, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            lsAllGroup.Items.Add(lsSelectedGroup.SelectedItem.ToString)
            UpdateUserGroupInfo("Delete", True, lsSelectedGroup.SelectedItem.ToString, Nothing)
            lsSelectedGroup.Items.RemoveAt(lsSelectedGroup.SelectedIndex)
        Else
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_GROUP_SELECT_GROUP_TO_REMOVE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Group sub-pages refresh from currentGroupRow. For the administrator group the privilege tree
    ''' is disabled rather than hidden, and PopulateGroupPrivileges still runs, so its privileges
    ''' can be seen but not changed.
    ''' </summary>
    Private Sub XtraTabControlGroup_SelectedPageChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles XtraTabControlGroup.SelectedPageChanged

        If e.Page Is XtraTabPageGroupMain Then
            PopulateGroupDetail()
        ElseIf e.Page Is XtraTabPageGroupPrivileges Then
            ' Hindi mapapalitan ang privilage ng admin na administrator
            If Me.currentGroupRow IsNot Nothing AndAlso Me.currentGroupRow("GroupName").ToString.Equals(adminGroupName) Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_USER_NOT_ALLOW_CHANGE_ADMIN, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                tvPrivileges.Enabled = False
            Else
                tvPrivileges.Enabled = True
            End If

            PopulateGroupPrivileges()
        ElseIf e.Page Is XtraTabPageGroupMember Then
            PopulateUserListFromGroup()
        End If
    End Sub
    ''' <summary>
    ''' Switching the outer tab does not change the inner tab controls' pages, so their own handlers
    ''' don't fire. This handler repeats the refresh for whichever inner page is already showing.
    ''' </summary>
    Private Sub XtraTabControl_SelectedPageChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles XtraTabControl.SelectedPageChanged
        If e.Page Is XtraTabPageMainGroup Then
            If XtraTabControlGroup.SelectedTabPage Is XtraTabPageGroupMain Then
                PopulateGroupDetail()
            ElseIf XtraTabControlGroup.SelectedTabPage Is XtraTabPageGroupPrivileges Then
                PopulateGroupPrivileges()
            ElseIf XtraTabControlGroup.SelectedTabPage Is XtraTabPageGroupMember Then
                PopulateUserListFromGroup()
            End If
        ElseIf e.Page Is XtraTabPageMain Then
            If XtraTabControlUserDetail.SelectedTabPage Is XtraTabPageParticular Then
                PopulateUserInfo()
            ElseIf XtraTabControlUserDetail.SelectedTabPage Is XtraTabPageGroup Then
                PopulateGroupListFromUser()
            ElseIf XtraTabControlUserDetail.SelectedTabPage Is XtraTabPagePassword Then
                PopulatePasswordTabInfo()
            End If
        End If
    End Sub
    ''' <summary>
    ''' A left click on a group row, whether on a cell or elsewhere in the row, makes that row the
    ''' current group. It then refreshes the group detail whatever inner page is selected. Other
    ''' mouse buttons and clicks outside rows are ignored.
    ''' </summary>
    Private Sub GridControlGroup_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GridControlGroup.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim gridview As GridView = GridViewGroup
            Dim hit As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
            hit = gridview.CalcHitInfo(New Point(e.X, e.Y))
            If hit.InRowCell Then
                Me.currentGroupRow = gridview.GetDataRow(hit.RowHandle)
                Me.PopulateGroupDetail()
            ElseIf hit.InRow Then
                Me.currentGroupRow = gridview.GetDataRow(hit.RowHandle)
                Me.PopulateGroupDetail()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Unlike the group grid, only a click on a cell counts here, and it refreshes the particulars
    ''' page whatever inner page is showing.
    ''' </summary>
    Private Sub gridControlAlluser_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GridControlUser.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim gridview As GridView = GridViewUser
            Dim hit As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
            hit = gridview.CalcHitInfo(New Point(e.X, e.Y))
            If hit.InRowCell Then
                Me.currentUserRow = gridview.GetDataRow(hit.RowHandle)
                Me.PopulateUserInfo()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Negative handles, such as a group row or the invalid handle when the grid empties, are
    ''' skipped, and the previous current group stays in place. The administrator group's remove
    ''' button is disabled while that group is focused.
    ''' </summary>
    Private Sub GridViewGroup_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridViewGroup.FocusedRowChanged
        If e.FocusedRowHandle > -1 Then
            Me.currentGroupRow = GridViewGroup.GetDataRow(e.FocusedRowHandle)
            ' Hindi dapat mab-buang ang group admin

            If Me.currentGroupRow IsNot Nothing AndAlso Me.currentGroupRow("GroupName").ToString.Equals(adminGroupName) Then
                cmdRemoveGroup.Enabled = False
            Else
                cmdRemoveGroup.Enabled = True
            End If

            ' Only the visible inner page is refreshed; the others are rebuilt by
            ' XtraTabControlGroup_SelectedPageChanged when they are opened.
            If XtraTabControlGroup.SelectedTabPage Is XtraTabPageGroupMember Then
                PopulateUserListFromGroup()
            ElseIf XtraTabControlGroup.SelectedTabPage Is XtraTabPageGroupPrivileges Then
                ' Hindi mapapalitan ang privilage ng admin na administrator
                If Me.currentGroupRow IsNot Nothing AndAlso Me.currentGroupRow("GroupName").ToString.Equals(adminGroupName) Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_USER_NOT_ALLOW_CHANGE_ADMIN, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    tvPrivileges.Enabled = False
                Else
                    tvPrivileges.Enabled = True
                End If
                PopulateGroupPrivileges()
            ElseIf XtraTabControlGroup.SelectedTabPage Is XtraTabPageGroupMain Then
                PopulateGroupDetail()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same steps as GridViewGroup_FocusedRowChanged, applied to users. Negative handles are
    ''' skipped, and the administrator user's remove button is disabled. Only the visible detail
    ''' page is refreshed, with the move buttons locked on the group page for the administrator.
    ''' </summary>
    Private Sub GridViewUser_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridViewUser.FocusedRowChanged
        If e.FocusedRowHandle > -1 Then
            Me.currentUserRow = GridViewUser.GetDataRow(e.FocusedRowHandle)
            ' HINDI DAPAT MAB-BURA ANG PASSWORD ADMIN

            If Me.currentUserRow IsNot Nothing AndAlso Me.currentUserRow("UserAlias").ToString.Trim.Equals(adminUserName) Then
                cmdRemoveUser.Enabled = False
            Else
                cmdRemoveUser.Enabled = True
            End If

            If XtraTabControlUserDetail.SelectedTabPage Is XtraTabPageParticular Then
                PopulateUserInfo()
            ElseIf XtraTabControlUserDetail.SelectedTabPage Is XtraTabPagePassword Then
                PopulatePasswordTabInfo()
            ElseIf XtraTabControlUserDetail.SelectedTabPage Is XtraTabPageGroup Then
                ' Hindi dapat mapalitan ang password ng admin
                If Me.currentUserRow IsNot Nothing AndAlso Me.currentUserRow("UserAlias").ToString.Trim.Equals(adminUserName) Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_USER_NOT_ALLOW_CHANGE_ADMIN, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    cmdMoveRight.Enabled = False
                    cmdMoveLeft.Enabled = False
                Else
                    cmdMoveRight.Enabled = True
                    cmdMoveLeft.Enabled = True
                End If
                PopulateGroupListFromUser()
            End If

        End If
    End Sub
    ''' <summary>
    ''' An empty list exits silently before the selection check, so the error appears only when
    ''' users are listed but none is selected. The False flag records the change for the current
    ''' group under the user name.
    ''' </summary>
    Private Sub cmdGrpMoveRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrpMoveRight.Click
        If LsAlluser.Items.Count = 0 Then
            Exit Sub
        End If
        If LsAlluser.SelectedItem IsNot Nothing AndAlso LsAlluser.SelectedItem.ToString.Trim <> String.Empty Then
            LsSelectedUser.Items.Add(LsAlluser.SelectedItem.ToString)
            UpdateUserGroupInfo("Insert", False, Nothing, LsAlluser.SelectedItem.ToString)
            ' Remove takes the first item equal to the text, not the item at the selected index.
            LsAlluser.Items.Remove(LsAlluser.SelectedItem.ToString)
        Else
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_USER_SELECT_USER_TO_ADD, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Mirror of cmdGrpMoveRight_Click, recording a Delete. The administrator user is refused only
    ''' when the current group is the administrator group; the group name is trimmed before that
    ''' comparison.
    ''' </summary>
    Private Sub cmdGrpMoveLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrpMoveLeft.Click
        If LsSelectedUser.Items.Count = 0 Then
            Exit Sub
        End If
        If LsSelectedUser.SelectedItem IsNot Nothing AndAlso LsSelectedUser.SelectedItem.ToString.Trim <> String.Empty Then
            ' Hindi mapapalitan ang user admin ng grupong admin
            If Me.currentGroupRow IsNot Nothing AndAlso Me.currentGroupRow("GroupName").ToString.Trim.Equals(adminGroupName) _
                AndAlso LsSelectedUser.SelectedItem.ToString.Equals(adminUserName) Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_USER_NOT_ALLOW_CHANGE_ADMIN, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            LsAlluser.Items.Add(LsSelectedUser.SelectedItem.ToString)
            UpdateUserGroupInfo("Delete", False, Nothing, LsSelectedUser.SelectedItem.ToString)
            LsSelectedUser.Items.Remove(LsSelectedUser.SelectedItem.ToString)
        Else
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_USER_SELECT_USER_TO_REMOVE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Selecting the existing text on entry lets typing replace it; an empty or blank box is left
    ''' alone. The two handlers below do the same for their boxes.
    ''' </summary>
    Private Sub txtCurrPassword_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCurrPassword.Enter
        If txtCurrPassword.Text.Trim <> String.Empty Then
            txtCurrPassword.SelectAll()
        End If
    End Sub

    Private Sub txtNewPassword_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNewPassword.Enter
        If txtNewPassword.Text.Trim <> String.Empty Then
            txtNewPassword.SelectAll()
        End If

    End Sub
    Private Sub txtretypePassword_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtretypePassword.Enter
        If txtretypePassword.Text.Trim <> String.Empty Then
            txtretypePassword.SelectAll()
        End If

    End Sub
    ''' <summary>
    ''' Only nodes with a Tag take part. The checked state is tested first, so a node's privilege is
    ''' added or removed at most once per call. Setting Checked here raises AfterCheck with an
    ''' action that is neither mouse nor keyboard, which tvPrivileges_AfterCheck ignores, so the
    ''' cascade does not re-enter itself through the event.
    ''' </summary>
    Private Sub MarkNode(ByVal Node As System.Windows.Forms.TreeNode, ByVal Action As String)
        If Action = "Remove" Then
            If Node.Tag IsNot Nothing AndAlso Node.Checked = True Then
                Node.Checked = False
                oPrivilegesList.Remove(Node.Tag)
                AddRemovePrivileges(Node, "Remove")
            End If

        ElseIf Action = "Add" Then
            If Node.Tag IsNot Nothing AndAlso Node.Checked = False Then
                Node.Checked = True
                oPrivilegesList.Add(Node.Tag)
                AddRemovePrivileges(Node, "Add")
            End If

        End If
    End Sub
    ''' <summary>
    ''' Visits every descendant depth first, marking each node before its own children. Example:
    ''' unchecking a module node with two tagged, checked children unchecks both and removes both
    ''' Tags from oPrivilegesList.
    ''' </summary>
    Public Sub BrowseNodeAndMarkChild(ByVal Node As System.Windows.Forms.TreeNode, ByVal Action As String)
        Dim currentNode As System.Windows.Forms.TreeNode
        For Each currentNode In Node.Nodes
            MarkNode(currentNode, Action)
            BrowseNodeAndMarkChild(currentNode, Action)
        Next

    End Sub
    ' Recursively mark parent node of a checked node
    Public Sub BrowseNodeAndMarkParent(ByVal Node As System.Windows.Forms.TreeNode)
        ' The walk stops at a root node. At each level it checks the parent's box and records the
        ' Tag of the node at that level, so the root's own Tag is not added by this walk.
        If Node.Parent IsNot Nothing Then
            Node.Parent.Checked = True
            If Node.Tag IsNot Nothing Then
                oPrivilegesList.Add(Node.Tag)
                AddRemovePrivileges(Node, "Add")
            End If

            BrowseNodeAndMarkParent(Node.Parent)
        End If
    End Sub

    ''' <summary>
    ''' Only mouse and keyboard changes are handled, so the checks made in code by MarkNode don't
    ''' re-enter here. GetNodeCount(True) counts all descendants, so a leaf records its own Tag,
    ''' while a node with children only cascades to them. That node's own Tag is not recorded. The
    ''' leaf cases come first, so any node with children falls through to the cascade branches.
    ''' </summary>
    Private Sub tvPrivileges_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvPrivileges.AfterCheck
        If e.Node.Checked = True And (e.Action = TreeViewAction.ByMouse Or e.Action = TreeViewAction.ByKeyboard) _
            And e.Node.GetNodeCount(True) = 0 Then
            oPrivilegesList.Add(e.Node.Tag)
            AddRemovePrivileges(e.Node, "Add")
        ElseIf e.Node.Checked = False And (e.Action = TreeViewAction.ByMouse Or e.Action = TreeViewAction.ByKeyboard) _
            And e.Node.GetNodeCount(True) = 0 Then
            oPrivilegesList.Remove(e.Node.Tag)
            AddRemovePrivileges(e.Node, "Remove")
        ElseIf e.Node.Checked = True And (e.Action = TreeViewAction.ByMouse Or e.Action = TreeViewAction.ByKeyboard) Then
            BrowseNodeAndMarkChild(e.Node, "Add")
        ElseIf e.Node.Checked = False And (e.Action = TreeViewAction.ByMouse Or e.Action = TreeViewAction.ByKeyboard) Then
            BrowseNodeAndMarkChild(e.Node, "Remove")
        End If

    End Sub

    ''' <summary>
    ''' Returns 0 to go on with the save and -1 to stop. It checks only when dsUsers holds a
    ''' Privileges table, looking up each Groups row not marked deleted there by GroupID. At the
    ''' first group with no privileges the user is asked, with No as the default. Yes returns 0 at
    ''' once without checking the remaining groups.
    ''' </summary>
    Public Function VerifyInput() As Integer
        If dsUsers.Tables.Contains("Privileges") Then
            For Each r As DataRow In dsUsers.Tables("Groups").Rows
                If r.RowState <> DataRowState.Deleted Then
                    Dim rows() As DataRow
                    ' UDF quotes the value and doubles any single quote. GroupID 5 gives the
                    ' filter GroupID = '5', and a value O'Neil gives 'O''Neil'.
                    rows = dsUsers.Tables("Privileges").Select("GroupID = " & UDF(r("GroupID").ToString) & " ")
                    If rows.Length = 0 Then
                        If XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_GROUP_PRIV_NOT_SELECT_P1 + vbCrLf + _
                           r("GroupName").ToString + " " + _
                           My.Resources.Msg_SET_GROUP_PRIV_NOT_SELECT_P2, _
                           My.Resources.Msg_Title_WAR, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, _
                           MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                            Return 0
                        Else
                            Return -1
                        End If
                    End If
                End If
            Next
        End If
        ' Also reached when there is no Privileges table or when every group has at least one
        ' privilege row.
        Return 0
    End Function

#End Region

End Class

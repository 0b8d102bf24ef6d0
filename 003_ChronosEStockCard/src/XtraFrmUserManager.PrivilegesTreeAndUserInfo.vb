' Builds a three-level checkbox tree of privileges and fills the user's password and profile
' fields from the current user row. BuildPrivilegesTree creates one root, one group node per
' preference row, and one leaf per privilege whose group id matches that group, with each node's
' Tag holding an id. BrowseTreeandMarkNode then finds nodes by those Tag values to set their check
' state. The two Populate methods read CurrentUser_DR and do nothing while it is Nothing.
Imports System.Data.SqlClient
Imports System.IO
Partial Public Class XtraFrmUserManager
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub BrowseTreeandMarkNode(ByVal node As System.Windows.Forms.TreeNode, ByVal valuetomark As String, ByVal Value As Boolean)

        ' Searches depth-first by Tag. Exit Sub ends only the current call, so within one node's
        ' direct children only the first match is marked, but matches under other branches can
        ' still be reached through the caller's loop.
        For Each childNode As TreeNode In node.Nodes
            If CStr(childNode.Tag) = valuetomark Then
                If childNode.Parent IsNot Nothing Then
                    ' The parent is checked whenever the match is still unchecked, before Value is
                    ' applied, so marking an unchecked node with False still checks its parent.
                    If childNode.Checked = False Then
                        childNode.Parent.Checked = True
                    End If
                End If
                childNode.Checked = Value

                Exit Sub
            Else
                BrowseTreeandMarkNode(childNode, valuetomark, Value)
            End If
        Next
    End Sub

    Public Sub BuildPrivilegesTree()
        ' With no privilege table or no rows, the existing tree is left untouched.
        If mPrivilegesDS.Tables.Count > 0 AndAlso mPrivilegesDS.Tables(0).Rows.Count > 0 Then
            '//clear the tree firstly
            tvPrivileges.Nodes.Clear()
            '//main root node -> STOCK CARD MODULES
            tvPrivileges.Nodes.Add(LocRM.GetString("mPrivileges"))
            ' The root is the only top-level node, since the tree was cleared just before.
            Dim MainRootNode As TreeNode = tvPrivileges.Nodes(0)
            MainRootNode.Checked = True
            Dim subRootTreeNode As TreeNode
            ' Each preference row becomes a group node whose Tag is the preference tag id; column
            ' names come from localized resource strings.
            For Each childRowNode As DataRow In privilegesPreferencesDS.Tables(0).Rows
                subRootTreeNode = New TreeNode(childRowNode(LocRM.GetString("LocPrivilegeName")).ToString)
                subRootTreeNode.Tag = childRowNode(LocRM.GetString("LocPreferenceTagID")).ToString
                ' Picks the privileges whose group id equals this group's tag, ordered by
                ' privilege name. For example, a group tag of 3 keeps rows whose group id is '3'.
                Dim PrivilegeRows() As DataRow = mPrivilegesDS.Tables(0).Select(LocRM.GetString("LocPrivilegeGroupID") & " = '" & childRowNode(LocRM.GetString("LocPreferenceTagID")).ToString & "'", LocRM.GetString("LocPrivilegeName"))
                For Each node As DataRow In PrivilegeRows
                    Dim privilegeNode As New TreeNode(node(LocRM.GetString("LocPrivilegeName")).ToString)
                    ' Leaf Tags hold privilege ids, which BrowseTreeandMarkNode matches against.
                    privilegeNode.Tag = node(LocRM.GetString("LocPrivilegeID")).ToString
                    subRootTreeNode.Nodes.Add(privilegeNode)
                Next
                MainRootNode.Nodes.Add(subRootTreeNode)
            Next

            tvPrivileges.ExpandAll()
            tvPrivileges.Select()
        End If
    End Sub

    Public Sub PopulatePasswordTabInfo()
        If CurrentUser_DR IsNot Nothing Then
            With CurrentUser_DR
                If Not Convert.IsDBNull(.Item("userID")) AndAlso .Item("userID").ToString <> String.Empty Then

                    txtCurrentUser.Text = .Item("userID").ToString
                    txtCurrentUser.Properties.ReadOnly = True
                End If
                ' Users in the administrator group cannot type a current password and see the
                ' localized placeholder text instead.
                If GlobalSettings.MyCurrentOrg.MyCurrentUser.IsAdministratorGroup(GlobalSettings.MyCurrentOrg.MyCurrentUser.UserID) Then
                    txtCurrPassword.Properties.ReadOnly = True
                    txtCurrPassword.Properties.NullText = LocRM.GetString("LocdefaultValidations")
                Else
                    txtCurrPassword.Properties.ReadOnly = False
                    txtCurrPassword.Properties.NullText = ""
                End If
                ' The current-password box is prefilled only when the first-login setting is on
                ' and the user id is admin. Otherwise it is cleared.
                If My.Settings.first_time_login = True And txtCurrentUser.Text = "admin" Then
                    txtCurrPassword.Text = "chronos"
                Else
                    txtCurrPassword.Text = String.Empty
                End If
                txtNewPassword.Text = String.Empty
                txtretypePassword.Text = String.Empty

            End With
        End If
    End Sub


    Public Sub PopulateUserInfo()
        If CurrentUser_DR IsNot Nothing Then
            With CurrentUser_DR
                ' A blank or null user id leaves the id box editable, as for a new user. A stored
                ' id locks it.
                If Not Convert.IsDBNull(.Item("userID")) AndAlso .Item("userID").ToString.Trim <> String.Empty Then

                    txtUserId.Text = .Item("userID").ToString
                    txtUserId.Properties.ReadOnly = True
                Else
                    txtUserId.Text = String.Empty
                    txtUserId.Properties.ReadOnly = False
                End If
                ' Both password boxes are always disabled here, so the stored password is shown
                ' but cannot be edited on this tab.
                txtPassword.Enabled = False
                txtUserRetypePassword.Enabled = False
                If Not Convert.IsDBNull(.Item("password")) AndAlso .Item("password").ToString.Trim <> String.Empty Then
                    txtPassword.Text = .Item("password").ToString
                Else
                    txtPassword.Text = String.Empty
                End If
                If Not Convert.IsDBNull(.Item("realname")) AndAlso .Item("realname").ToString.Trim <> String.Empty Then
                    txtRealName.Text = .Item("realname").ToString
                Else
                    txtRealName.Text = String.Empty
                End If

                If Not Convert.IsDBNull(.Item("Department")) AndAlso .Item("Department").ToString.Trim <> String.Empty Then
                    txtUserDepartment.Text = .Item("Department").ToString
                Else
                    txtUserDepartment.Text = String.Empty
                End If

                ' The picture loads only for a numeric, non-zero id. If getImg returns Nothing,
                ' the previous picture stays shown.
                If Not Convert.IsDBNull(.Item("PictureID")) AndAlso IsNumeric(.Item("PictureID")) AndAlso CType(.Item("PictureID"), Long) <> 0 Then
                    Dim bytes() As Byte = GlobalSettings.MyCurrentOrg.getImg(Convert.ToInt64(.Item("PictureID").ToString))
                    If bytes IsNot Nothing Then
                        Dim ms As New System.IO.MemoryStream(bytes)
                        Dim img As Image = Image.FromStream(ms)
                        UserPic.EditValue = Nothing
                        UserPic.Image = img
                        ms.Dispose()
                    End If

                Else
                    UserPic.EditValue = Nothing
                    UserPic.Image = Nothing
                End If
            End With
        End If
    End Sub


End Class

' Loads the user, group, membership and group-privilege tables into one shared DataSet, keys them,
' and binds read-only views of users and groups to the two grids. On load the form takes the
' focused user and group rows as the current selections, which the other methods read through
' strCurrentUser and strCurrentGroupUser. The populate methods mirror that DataSet in the
' privileges tree and the four list boxes, while AddRemovePrivileges edits the
' AccessGroupPrivileges rows in place. Edits stay in the DataSet until SaveUserManager runs, which
' a user-initiated close can trigger when changes are pending.
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmUserManager
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Module Variables "

    ''' <summary>
    ''' Wraps SelectedUser and holds a DataRow, not a string; PopulateGroupListFromUser reads its
    ''' userID column.
    ''' </summary>
    Private Property strCurrentUser As System.Data.DataRow
        Get
            Return SelectedUser
        End Get
        Set(ByVal value As System.Data.DataRow)
            SelectedUser = value
        End Set
    End Property
    ''' <summary>
    ''' Wraps SelectedGroup and holds a DataRow whose GroupName column is read. The group-based
    ''' methods here either warn and return or do nothing while it is Nothing.
    ''' </summary>
    Private Property strCurrentGroupUser As System.Data.DataRow
        Get
            Return SelectedGroup
        End Get
        Set(ByVal value As System.Data.DataRow)
            SelectedGroup = value
        End Set
    End Property
    ''' <summary>
    ''' Holds the AccessUser, AccessGroup, AccessUsersInGroups and AccessGroupPrivileges tables. It
    ''' is only assigned in PopulateUserManager, so methods that read it need the form to have
    ''' loaded first.
    ''' </summary>
    Private dsMasterSelect As System.Data.DataSet
    Private dsModulePrivileges As System.Data.DataSet
    Private dsModules As System.Data.DataSet
    ''' <summary>
    ''' Holds the privilege strings of the current group and is rebuilt from scratch on each
    ''' PopulateGroupPrivileges call.
    ''' </summary>
    Private alGroups As New ArrayList

#End Region

#Region " Controls "

#End Region

#Region " Classes and Methods"

    Public Sub PopulateGroupPrivileges()
        If strCurrentGroupUser Is Nothing Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_GROUP_NO_HIGHLIGHT, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Emptied first so that privileges of a previously selected group do not carry over.
        alGroups.Clear()

        'clear all privileges
        Dim node As TreeNode
        ' Only the root's children, and through LoopNode their direct children, are unchecked;
        ' deeper levels are left alone. A root node must already exist in tvPrivileges.
        For Each node In tvPrivileges.Nodes(0).Nodes
            node.Checked = False
            'As "False" when unchecking a node will not fire "AfterCheck" of treeview, LoopNode is added
            Call LoopNode(node, False)
        Next

        'select privileges of a group
        If dsMasterSelect.Tables.Count > 0 AndAlso Not dsMasterSelect.Tables("AccessGroupPrivileges") Is Nothing Then

            ' DataTable.Select returns current rows only. Each matched row's Privileges value is
            ' recorded and passed to BrowseTreeandMarkNode with True, starting from the root. For
            ' example, a group with two privilege rows leaves alGroups holding those two strings.
            Dim resultDR() As System.Data.DataRow = dsMasterSelect.Tables("AccessGroupPrivileges").Select("GroupName ='" & EscapeSingleQuote(strCurrentGroupUser("GroupName").ToString) & "'")

            If resultDR.Length > 0 Then
                For Each row As System.Data.DataRow In resultDR
                    If Not row.RowState = DataRowState.Deleted Then
                        alGroups.Add(row("Privileges").ToString)
                        BrowseTreeandMarkNode(tvPrivileges.Nodes(0), CType(row("Privileges").ToString, String), True)
                    End If
                Next
            End If
        End If
    End Sub

    Public Sub AddRemovePrivileges(ByVal Node As TreeNode, ByVal Operation As String)
        If Operation = "Add" Then
            ' A node without a Tag carries no privilege code, so nothing is added for it.
            If Node.Tag Is Nothing Then Exit Sub
            If Not strCurrentGroupUser Is Nothing Then
                Try
                    Dim strGroupName As String = strCurrentGroupUser("GroupName").ToString
                    Dim newRow As DataRow
                    newRow = dsMasterSelect.Tables("AccessGroupPrivileges").NewRow
                    newRow("GroupName") = strGroupName
                    ' Columns are written by position: index 1 must be the privilege code and
                    ' index 2 the caption, matching the table's column order.
                    newRow(1) = CType(Node.Tag, String).ToString
                    newRow(2) = Node.Text
                    dsMasterSelect.Tables("AccessGroupPrivileges").Rows.Add(newRow)
                Catch ex As ConstraintException
                    Console.WriteLine(ex.Message)
                End Try
            End If
        ElseIf Operation = "Remove" Then
            If Not strCurrentGroupUser Is Nothing Then
                Dim strGroupName As String = strCurrentGroupUser("GroupName").ToString
                Dim strModulePrivilege As String = CType(Node.Tag, String).ToString
                ' The composite primary key allows at most one current row to match a given group
                ' and privilege.
                Dim result() As System.Data.DataRow = dsMasterSelect.Tables("AccessGroupPrivileges").Select("GroupName ='" & EscapeSingleQuote(strGroupName) & "' AND Privileges ='" & strModulePrivilege & "'")
                If result.Length > 0 Then
                    For Each row As System.Data.DataRow In result
                        If Not row.RowState = DataRowState.Deleted Then
                            ' For each match the whole table is scanned and the first non-deleted
                            ' row with the same group and privilege is deleted. Delete removes a
                            ' row added since the last accept outright, but a loaded row stays in
                            ' the table marked Deleted until changes are accepted.
                            For Each delrow As System.Data.DataRow In dsMasterSelect.Tables("AccessGroupPrivileges").Rows
                                If Not delrow.RowState = DataRowState.Deleted Then
                                    If row("GroupName").ToString = delrow("GroupName").ToString AndAlso row("Privileges").ToString = delrow("Privileges").ToString Then
                                        delrow.Delete()
                                        Exit For
                                    End If
                                End If
                            Next
                        End If
                    Next
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets Checked on the direct children only, not on grandchildren; PopulateGroupPrivileges
    ''' relies on this to clear the second level of the tree.
    ''' </summary>
    Public Sub LoopNode(ByVal node As TreeNode, ByVal value As Boolean)
        Dim csnode As TreeNode
        For Each csnode In node.Nodes
            csnode.Checked = value
        Next
    End Sub

    Public Sub PopulateUserListFromGroup()
        If strCurrentGroupUser Is Nothing Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_GROUP_NO_HIGHLIGHT, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' The full user list is rebuilt from non-deleted AccessUser rows before members are moved
        ' out of it, and its first entry is then selected.
        If Not dsMasterSelect.Tables("AccessUser") Is Nothing AndAlso dsMasterSelect.Tables("AccessUser").Rows.Count > 0 Then
            LsAlluser.Items.Clear()
            For Each row As System.Data.DataRow In dsMasterSelect.Tables("AccessUser").Rows
                If Not row.RowState = DataRowState.Deleted Then
                    LsAlluser.Items.Add(row("userID").ToString)
                End If
            Next
            If LsAlluser.Items.Count > 0 Then
                LsAlluser.SelectedIndex = 0
            End If
        End If

        'select users with a given group
        If Not dsMasterSelect.Tables("AccessUsersInGroups") Is Nothing AndAlso dsMasterSelect.Tables("AccessUsersInGroups").Rows.Count > 0 Then

            ' Each member of the current group is added to LsSelectedUser and removed from
            ' LsAlluser. For example, users A, B and C with only B in the group leave LsAlluser
            ' with A and C, and LsSelectedUser with B. When AccessUsersInGroups has no rows, this
            ' block is skipped and LsSelectedUser keeps its previous items.
            Dim result() As System.Data.DataRow = dsMasterSelect.Tables("AccessUsersInGroups").Select("GroupName ='" & EscapeSingleQuote(strCurrentGroupUser("GroupName").ToString) & "'")
            LsSelectedUser.Items.Clear()
            If result.Length > 0 Then
                For Each row As System.Data.DataRow In result
                    If Not row.RowState = DataRowState.Deleted Then
                        LsSelectedUser.Items.Add(row("userID").ToString.Trim)
                        LsAlluser.Items.Remove(row("userID").ToString.Trim)
                    End If
                Next
            Else
                LsSelectedUser.Items.Clear()
            End If

            If LsSelectedUser.Items.Count > 0 Then
                LsSelectedUser.SelectedIndex = 0
            End If
        End If
    End Sub

    Public Sub PopulateGroupListFromUser()
        If Not strCurrentUser Is Nothing Then
            ' The label is set before the null check, so it changes whenever a user is current.
            lblUserGroupName.Text = strCurrentUser("userID").ToString & "'s Assigned Group"
        End If
        If strCurrentUser Is Nothing Then Exit Sub

        If Not dsMasterSelect.Tables("AccessGroup") Is Nothing AndAlso dsMasterSelect.Tables("AccessGroup").Rows.Count > 0 Then
            lsAllGroup.Items.Clear()
            For Each row As System.Data.DataRow In dsMasterSelect.Tables("AccessGroup").Rows
                If Not row.RowState = DataRowState.Deleted Then
                    lsAllGroup.Items.Add(row("GroupName").ToString)
                End If
            Next
            If lsAllGroup.Items.Count > 0 Then
                lsAllGroup.SelectedIndex = 0
            End If
        End If

        'populate existing groups for a user
        If Not dsMasterSelect.Tables("AccessUsersInGroups") Is Nothing AndAlso dsMasterSelect.Tables("AccessUsersInGroups").Rows.Count > 0 Then

            ' The current user's groups are moved from lsAllGroup to lsSelectedGroup.
            ' lsSelectedGroup is cleared only inside this block, so when AccessUsersInGroups has
            ' no rows its previous items remain.
            Dim result() As System.Data.DataRow = dsMasterSelect.Tables("AccessUsersInGroups").Select("userID ='" & EscapeSingleQuote(strCurrentUser("userID").ToString) & "'")

            If result.Length > 0 Then
                lsSelectedGroup.Items.Clear()
                For Each row As System.Data.DataRow In result
                    If Not row.RowState = DataRowState.Deleted Then
                        lsAllGroup.Items.Remove(row("GroupName").ToString)
                        lsSelectedGroup.Items.Add(row("GroupName").ToString)
                    End If
                Next

                If lsSelectedGroup.Items.Count > 0 Then
                    lsSelectedGroup.SelectedIndex = 0
                End If
            Else
                lsSelectedGroup.Items.Clear()
            End If

        End If
    End Sub

#End Region

#Region " Ptivate Subs for Initialization "

    Private Sub PopulateUserManager()
        'Mapping

        dsMasterSelect = LoadUserManagerTables()
        ' The save (mdsUserManager) and the user and group edits (UserAndGroup, GrantUser) work on
        ' these same tables.
        mdsUserManager = dsMasterSelect : UserAndGroup = dsMasterSelect : GrantUser = dsMasterSelect
        ' A DataSet with no tables first gets the four tables from CreateBlankTable, so
        ' CreateRelation and SynchronizeData can find them by name.
        If dsMasterSelect.Tables.Count > 0 Then
            CreateRelation()
            SynchronizeData()
        Else
            CreateBlankTable()
            CreateRelation()
            SynchronizeData()
        End If
    End Sub

    Private Sub SynchronizeData()
        If dsMasterSelect.Tables("AccessUser") IsNot Nothing Then
            ' Each view is created through a DataViewManager over the shared DataSet and made
            ' non-deletable and non-editable, so the grid cannot change rows through it.
            Dim dvmr As New System.Data.DataViewManager(dsMasterSelect)
            Dim dvu As System.Data.DataView = dvmr.CreateDataView(dsMasterSelect.Tables("AccessUser"))
            dvu.AllowDelete = False
            dvu.AllowEdit = False
            GridControlUser.DataSource = dvu
            GridViewUser.BestFitColumns()
            ' Columns are handled by position: 0 is hidden, 1 and 2 get captions, and every column
            ' from 3 on is hidden. For example, a six-column AccessUser table shows only columns 1
            ' and 2. BestFitColumns runs before the hiding.
            GridViewUser.Columns(0).Visible = False
            GridViewUser.Columns(1).Caption = "Last Name"
            GridViewUser.Columns(2).Caption = "First Name"
            For x As Integer = 3 To GridViewUser.Columns.Count - 1
                GridViewUser.Columns(x).Visible = False
            Next
        End If

        If dsMasterSelect.Tables("AccessGroup") IsNot Nothing Then
            Dim dvmr2 As New System.Data.DataViewManager(dsMasterSelect)
            Dim dvg As System.Data.DataView = dvmr2.CreateDataView(dsMasterSelect.Tables("AccessGroup"))
            dvg.AllowDelete = False
            dvg.AllowEdit = False
            GridControlGroup.DataSource = dvg
            GridViewGroup.BestFitColumns()
            ' Only column 0 is hidden here; any group columns after 2 stay visible.
            GridViewGroup.Columns(0).Visible = False
            GridViewGroup.Columns(1).Caption = "Group Name"
            GridViewGroup.Columns(2).Caption = "Description"
        End If
    End Sub

    ''' <summary>
    ''' Sets primary keys only and creates no DataRelation. The composite keys on the two detail
    ''' tables make adding a duplicate membership or privilege row throw ConstraintException.
    ''' </summary>
    Private Sub CreateRelation()
        'MASTER
        Dim pk(1) As DataColumn
        ' A user is keyed by its login and a group by its name, as the save finds them.
        pk(0) = dsMasterSelect.Tables("AccessUser").Columns("userID")
        dsMasterSelect.Tables("AccessUser").PrimaryKey = pk

        Dim pk2(1) As DataColumn
        pk2(0) = dsMasterSelect.Tables("AccessGroup").Columns("GroupName")
        dsMasterSelect.Tables("AccessGroup").PrimaryKey = pk2

        'DETAIL
        Dim pk3(2) As DataColumn
        pk3(0) = dsMasterSelect.Tables("AccessUsersInGroups").Columns("GroupName")
        pk3(1) = dsMasterSelect.Tables("AccessUsersInGroups").Columns("userID")
        dsMasterSelect.Tables("AccessUsersInGroups").PrimaryKey = pk3

        Dim pk4(2) As DataColumn
        pk4(0) = dsMasterSelect.Tables("AccessGroupPrivileges").Columns("GroupName")
        pk4(1) = dsMasterSelect.Tables("AccessGroupPrivileges").Columns("Privileges")
        dsMasterSelect.Tables("AccessGroupPrivileges").PrimaryKey = pk4
    End Sub

    ''' <summary>
    ''' Columns.Add with only a name creates String columns. RowID is switched to Int64 afterwards,
    ''' which DataTable allows because the column holds no data yet.
    ''' </summary>
    Private Sub CreateBlankTable()
        dsMasterSelect.Tables.Add("AccessUser")
        dsMasterSelect.Tables("AccessUser").Columns.Add("RowID")
        dsMasterSelect.Tables("AccessUser").Columns.Add("strLastName")
        dsMasterSelect.Tables("AccessUser").Columns.Add("strFirstName")
        dsMasterSelect.Tables("AccessUser").Columns.Add("strLogin")
        dsMasterSelect.Tables("AccessUser").Columns.Add("binPassword")
        dsMasterSelect.Tables("AccessUser").Columns.Add("Department")
        dsMasterSelect.Tables("AccessUser").Columns("RowID").DataType = GetType(System.Int64)

        dsMasterSelect.Tables.Add("AccessGroup")
        dsMasterSelect.Tables("AccessGroup").Columns.Add("RowID")
        dsMasterSelect.Tables("AccessGroup").Columns.Add("strGroupName")
        dsMasterSelect.Tables("AccessGroup").Columns.Add("strDescription")

        dsMasterSelect.Tables.Add("AccessUsersInGroups")
        dsMasterSelect.Tables("AccessUsersInGroups").Columns.Add("strGroupName")
        dsMasterSelect.Tables("AccessUsersInGroups").Columns.Add("strLogin")

        dsMasterSelect.Tables.Add("AccessGroupPrivileges")
        dsMasterSelect.Tables("AccessGroupPrivileges").Columns.Add("strGroupName")
        dsMasterSelect.Tables("AccessGroupPrivileges").Columns.Add("strModulePrivilege")
        dsMasterSelect.Tables("AccessGroupPrivileges").Columns.Add("strModuleCaption")
    End Sub

#End Region

#Region " Event Handlers "

    Private Sub frmUserManager_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Clears the main form's reference to this window once it has closed.
        gMainForm.frmUserManager = Nothing
    End Sub

    Private Sub frmUserManager_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a close started by the user is checked; other close reasons skip the prompt.
        If e.CloseReason = CloseReason.UserClosing Then
            If dsMasterSelect.HasChanges() Then
                ' The second button, No, is the default. Yes saves and keeps the form open if
                ' SaveUserManager returns False. Cancel keeps the form open. No lets the close go
                ' on without saving.
                Dim result As DialogResult = XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_DISCARD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If (result = Windows.Forms.DialogResult.Yes) Then
                    If Not SaveUserManager() Then e.Cancel = True
                ElseIf (result = Windows.Forms.DialogResult.Cancel) Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    Private Sub frmUserManager_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ApplyDefaultSkin(Me)
        setActiveBackColor(Me)
        ApplyDefaultSkinGridView(GridViewGroup, GridControlGroup, False, False)
        ApplyDefaultSkinGridView(GridViewUser, GridControlUser, False, False)

        Dim Loc As New clsChronosLocalization(Me, False)
        Loc.Localize()

        ' The DataSet and grids are filled before the focused rows are read as the current user
        ' and group. With an empty grid, that selection is not set.
        PopulateUserManager()
        If GridViewUser.RowCount > 0 Then
            GridViewUser.Focus()
            strCurrentUser = GridViewUser.GetDataRow(GridViewUser.FocusedRowHandle)
        End If
        If GridViewGroup.RowCount > 0 Then
            GridViewGroup.Focus()
            strCurrentGroupUser = GridViewGroup.GetDataRow(GridViewGroup.FocusedRowHandle)
        End If

        'select existing privileges and groups of users
        dsModulePrivileges = LookupModulePrivileges(gcurrentServer)
        ' Both lookups use gcurrentServer and are stored before BuildPrivilegesTree is called.
        dsModules = LookupModule(gcurrentServer)
        BuildPrivilegesTree()
    End Sub

#End Region

End Class

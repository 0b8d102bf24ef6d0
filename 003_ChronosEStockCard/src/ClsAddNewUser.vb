' A modal dialog that collects a new user's ID, password, department and real name for one
' company, checks them, then saves a user row and a matching group row through a user manager.
' Callers go through the shared AddUserToGroupOnFly, which sets the role, first-time flag and
' company before showing the form and returns the result object afterwards. That result's bOK
' becomes true only after a successful save. In first-time mode the user cannot close the dialog
' until an account has been created.
Imports Chronos.EStockCard.ClsUserManager
Imports DevExpress.XtraEditors

Partial Public Class ClsAddNewUser

    ''' <summary>
    ''' Result handed back to the caller; bOK keeps its default until the save succeeds.
    ''' </summary>
    Dim rbResult As New clsResultCreateNewUser
    ''' <summary>
    ''' Which role will this new account obtained
    ''' </summary>
    Public Property FixedForAdminRole As Boolean
    ''' <summary>
    ''' When true, user-initiated closing is refused until a save has succeeded, as enforced in
    ''' FormClosing.
    ''' </summary>
    Public Property FirstTimeUser As Boolean
    ''' <summary>
    ''' The new user will be assigned to this company
    ''' </summary>
    Public Property CompanyID As Int32

    ''' <summary>
    ''' Show the create this user dialog
    ''' </summary>
    Public Shared Function AddUserToGroupOnFly(ByVal CompanyID As Int32,
                                               Optional ByVal FixedForAdmin As Boolean = True,
                                               Optional ByVal FirstTimeUser As Boolean = False) As clsResultCreateNewUser
        Dim xfrm As New ClsAddNewUser
        xfrm.StartPosition = FormStartPosition.CenterScreen
        xfrm.FixedForAdminRole = FixedForAdmin
        xfrm.FirstTimeUser = FirstTimeUser
        xfrm.CompanyID = CompanyID
        xfrm.ShowDialog()
        xfrm.Dispose()
        ' The result is read after Dispose, so the caller gets only the result object and not the
        ' form's controls.
        Return xfrm.rbResult
    End Function

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' ValidateText returns -1 on the first failed check and 0 when every check passes, so any
        ' negative result stops the save.
        If Not ValidateText() >= 0 Then Exit Sub

        Dim xClsUserMngt As New ClsUserManager(mainDb)
        Dim xSAddNewUserProperty As UserTable
        xSAddNewUserProperty.StrUserID = txtUserId.Text.Trim
        xSAddNewUserProperty.strUserPasswd = txtPassword.Text.Trim
        xSAddNewUserProperty.strDepartment = txtUserDepartment.Text.Trim
        xSAddNewUserProperty.strRealName = txtRealName.Text.Trim
        xSAddNewUserProperty.IntCompanyID = CompanyID
        xSAddNewUserProperty.strType = DataSetOperation.Added
        Dim xSAddNewUserGroupProperty As UserGroupTable
        ' Only the fixed admin case names a group; otherwise the group name is left unset.
        If FixedForAdminRole Then xSAddNewUserGroupProperty.srtGroupName = "Administrator"
        xSAddNewUserGroupProperty.strUserID = txtUserId.Text.Trim
        xSAddNewUserGroupProperty.intCompanyID = CompanyID
        xSAddNewUserGroupProperty.strType = DataSetOperation.Added

        ' Both rows are queued first, and the single Save call below commits them together.
        xClsUserMngt.AddUserRow(xSAddNewUserProperty)
        xClsUserMngt.AddUserGroup(xSAddNewUserGroupProperty)
        ' On failure the dialog stays open with its input, so the user can retry.
        If xClsUserMngt.Save() = Common.RESULT_SAVED Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_Critical, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' This must be set before Close, because Close raises FormClosing as a user close and
        ' first-time mode would otherwise cancel it.
        rbResult.bOK = True
        Me.Close()

    End Sub

    ''' <summary>
    ''' Validate if the user input value are admissible.
    ''' </summary>
    Private Function ValidateText() As Int32
        ' Checks run in order on trimmed text; the first failure shows its message, focuses the
        ' offending box and returns -1.
        If txtUserId.Text.Trim = String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_USER_USER_CANNOT_EMPTY, My.Resources.Msg_Title_Critical, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtUserId.Focus()
            Return -1
        ElseIf txtPassword.Text.Trim = String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_USER_PASS_CANNOT_EMPTY, My.Resources.Msg_Title_Critical, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPassword.Focus()
            Return -1
        ElseIf txtPassword.Text.Trim <> String.Empty AndAlso
             txtPassword.Text.Trim.Length < 6 Then
            ' Trimmed length must be at least 6, so "abc12" (5) fails while " abc123 " trims to 6
            ' and passes.
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_USER_PASS_LENGTH_NOT_OK, My.Resources.Msg_Title_Critical, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPassword.Focus()
            Return -1
        ElseIf txtRetypePassword.Text.Trim = String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.String_File_Retype_Password, My.Resources.Msg_Title_Critical, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtRetypePassword.Focus()
            Return -1
        ElseIf txtPassword.Text.Trim.Equals(txtRetypePassword.Text.Trim) Then
            '' do nothing
        Else
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.String_File_Password_Not_Match, My.Resources.Msg_Title_Critical, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtRetypePassword.Focus()
            Return -1
        End If

        ' Reached only when the password and its retype match exactly after trimming.
        Return 0
    End Function

    Private Sub ClsAddNewUser_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Both the title-bar close and the Close call in cmdSave_Click arrive here with
        ' UserClosing.
        If e.CloseReason = CloseReason.UserClosing Then
            If (Not rbResult.bOK) AndAlso (FirstTimeUser) Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_USER_MUST_HAVE_FIRST_TIME, My.Resources.Msg_Title_Critical, MessageBoxButtons.OK, MessageBoxIcon.Error)
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub ClsAddNewUser_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles MyBase.Invalidated
        ' This handler runs on every invalidation of the form, so these limits and texts are
        ' reapplied each time.
        txtUserId.Properties.MaxLength = 20
        txtPassword.Properties.MaxLength = 30
        txtUserDepartment.Properties.MaxLength = 50
        txtRealName.Properties.MaxLength = 50
        lblNotice.Text = My.Resources.String_XtraFrmAddNewUser_lblNotice_Text
        cmdSave.Text = My.Resources.String_cmdCreateUser_Text
        Me.Text = My.Resources.String_XtrFrmAddNewUser_Text
    End Sub

    Private Sub ClsAddNewUser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The default skin is applied once, when the form loads.
        Chronos.EStockCard.Common.ApplyDefaultSkin(Me)
    End Sub
End Class

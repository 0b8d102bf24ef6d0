' Shows a modal form that makes a user set a new password and reports whether the change was
' saved. ChangePassword builds the form with a user ID and company ID, shows it as a dialog and
' then returns UpdateStatus. The apply button checks the two password boxes, then SaveData updates
' the user's row inside a T-SQL transaction on the shared SyvovioSQL connection. The closing
' handler cancels every close attempt while UpdateStatus is False, so a successful save must set
' that flag before the form can close.
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraCharts
Imports DevExpress.XtraPivotGrid

Partial Public Class XtraFrmResetPW
#Region "Variables"
    ''' <summary>
    ''' Becomes True only after SaveData succeeds; ChangePassword returns it and FormClosing reads
    ''' it to decide whether closing is allowed.
    ''' </summary>
    Public UpdateStatus As Boolean = False
    Public CloseExit As Boolean = False
    Dim m_UserID As String = ""
    Dim m_CompanyID As Integer
#End Region

    Public Shared Function ChangePassword(ByVal m_userid As String, ByVal CompanyID As Integer) As Boolean
        Dim LoginForm As New XtraFrmResetPW(m_userid, CompanyID)
        LoginForm.StartPosition = FormStartPosition.CenterScreen
        LoginForm.BringToFront()
        LoginForm.Activate()
        LoginForm.ShowDialog()
        ' The return value is read from a plain field after Dispose, which does not reset that
        ' field.
        LoginForm.Dispose()
        Return LoginForm.UpdateStatus
    End Function

    Sub New(ByVal UserID As String, ByVal CompanyID As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_UserID = UserID
        m_CompanyID = CompanyID
    End Sub

    Private Sub cmdApplyNewPass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApplyNewPass.Click
        ' The checks run in order (empty new password, empty retype, mismatch), and each one shows
        ' a hint and returns before any database work. The comparison uses trimmed text, so "abc "
        ' and "abc" count as a match, and the trimmed value is what gets saved.
        If txtNewPassword.Text.Trim = String.Empty Then
            ToolTipUser.ShowHint(My.Resources.Msg_SET_USER_NEW_PASS_CANNOT_EMPTY, My.Resources.Msg_Title_ERR, txtNewPassword, ToolTipLocation.RightBottom)
            txtNewPassword.Focus()
            Return
        End If
        If txtretypePassword.Text.Trim = String.Empty Then
            ToolTipUser.ShowHint(My.Resources.Msg_SET_USER_RETYPE_PASS_CANNOT_EMPTY, My.Resources.Msg_Title_ERR, txtretypePassword, ToolTipLocation.RightBottom)
            txtretypePassword.Focus()
            Return
        End If
        If txtNewPassword.Text.Trim <> txtretypePassword.Text.Trim Then
            ToolTipUser.ShowHint(My.Resources.Msg_SET_USER_RETYPE_PASS_CURR_NOT_MATCH, My.Resources.Msg_Title_ERR, txtNewPassword, ToolTipLocation.RightBottom)
            txtNewPassword.Focus()
            Return
        End If

        'Save
        If SaveData() = True Then
            ' This is set before Me.Close so the FormClosing handler lets the close go through.
            UpdateStatus = True
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Else
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' UpdateStatus stays False here, so the form stays open and the user can try again.
            Return
        End If
    End Sub

    Private Function SaveData() As Boolean
        Dim m_sql As New System.Text.StringBuilder
        Dim dbAdapter As SqlClient.SqlDataAdapter
        Dim iRecAffected As Integer
        SyvovioSQL.OpenDB()
        dbAdapter = New SqlClient.SqlDataAdapter
        dbAdapter.InsertCommand = New SqlClient.SqlCommand
        dbAdapter.InsertCommand.Connection = SyvovioSQL.DBConnection
        Try
            dbAdapter.InsertCommand.CommandType = CommandType.Text
            ' The transaction is opened with a T-SQL statement on the same command, so commit and
            ' rollback are also sent by swapping CommandText.
            dbAdapter.InsertCommand.CommandText = "BEGIN TRANSACTION ST1"
            dbAdapter.InsertCommand.ExecuteNonQuery()
            'UPDATE
            m_sql.Append("UPDATE UserTable SET  UserPassword=@UserPassword")
            m_sql.Append(" WHERE UserID =@UserID")
            m_sql.Append(" AND CompanyID=@CompanyID")
            ' Only active users ('A') are matched, so an inactive user or an ID/company pair with
            ' no row affects zero rows.
            m_sql.Append(" AND UserStatus='A' ")
            dbAdapter.InsertCommand.CommandText = m_sql.ToString
            dbAdapter.InsertCommand.Parameters.AddWithValue("@UserPassword", txtNewPassword.Text.Trim)
            dbAdapter.InsertCommand.Parameters.AddWithValue("@UserID", m_UserID.Trim)
            dbAdapter.InsertCommand.Parameters.AddWithValue("@CompanyID", m_CompanyID)
            m_sql = Nothing 'Clear or release resource
            'Then executing query
            iRecAffected = dbAdapter.InsertCommand.ExecuteNonQuery()
            ' Zero affected rows is treated as a failure: the empty transaction is rolled back and
            ' False is returned.
            If iRecAffected <= 0 Then
                dbAdapter.InsertCommand.CommandText = "ROLLBACK TRANSACTION"
                dbAdapter.InsertCommand.ExecuteNonQuery()
                dbAdapter.Dispose()
                SyvovioSQL.CloseDB()
                Return False
            Else
                dbAdapter.InsertCommand.CommandText = "COMMIT TRANSACTION"
                dbAdapter.InsertCommand.ExecuteNonQuery()
                dbAdapter.Dispose()
                SyvovioSQL.CloseDB()
                Return True
            End If
        Catch ex As SqlClient.SqlException
            Try
                ' The @@TRANCOUNT check skips the rollback when no transaction is open. Any error
                ' from the rollback itself is swallowed so the adapter and connection are still
                ' released.
                dbAdapter.InsertCommand.CommandText = "IF @@TRANCOUNT > 0 ROLLBACK TRANSACTION"
                dbAdapter.InsertCommand.ExecuteNonQuery()
            Catch
            End Try
            dbAdapter.Dispose()
            SyvovioSQL.CloseDB()
            Return False
        End Try
    End Function

    Private Sub XtraFrmResetPW_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If UpdateStatus = False Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_USER_MUST_CHANGE_PASS, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Cancelling the close keeps the dialog open until a password has been saved.
            e.Cancel = True
            Return
        End If
    End Sub

    Private Sub XtraFrmResetPW_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim LF As XtraForm = Me
        Common.ApplyDefaultSkin(LF)
        'INIT
        txtCurrentUser.Enabled = False
        txtCurrentUser.Text = m_UserID
        txtNewPassword.Text = ""
        txtretypePassword.Text = ""
        txtNewPassword.Focus()
        ' Localization runs after the skin is applied and the fields are set up.
        Dim ML As New clsChronosLocalization(Me, False)
        ML.Localize()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CloseExit = True
        Me.Close()
    End Sub
End Class

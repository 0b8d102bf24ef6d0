' Dialog that asks for a report name and where to put it: into the system's Document table or into
' a folder picked by the user. The caller reads the public fields after the form closes. Load
' resets them, OK fills them only once all checks pass, and Cancel clears them. The two radio
' buttons keep bSavetoFile in step with the chosen destination.
Imports DevExpress.LookAndFeel
Imports System.Data.SqlClient

Partial Public Class XtraFrmEnterReportName

    Public ReportName As String = String.Empty
    Public bSavetoFile As Boolean = False
    Public strDirectoryPath As String = String.Empty
    ''' <summary>
    ''' Starts True and only a passing OK path sets it False, so closing by any other route reads as
    ''' cancelled.
    ''' </summary>
    Public bcanceled As Boolean = True
    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click

        If txtReportName.Text = String.Empty Then
            DevExpress.XtraEditors.XtraMessageBox.Show(My.Resources.Msg_ENTER_RPT_NAME_ENTER_DOC_NAME, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If rdIntoSystem.Checked Then
            ' Both checks run before either result is tested, so each one can show its own
            ' duplicate-name message.
            Dim isDuplicate As Boolean = BCheckDuplicated()
            Dim bCheckHardReport As Boolean = clsBusinessEntity.Instance.
                GetDocumentManager().IsHardCopyReport(clsCommon.ConvertStringToSQLString(txtReportName.Text.Trim()))

            If bCheckHardReport Then
                DevExpress.XtraEditors.XtraMessageBox.Show(My.Resources.Msg_ENTER_RPT_NAME_DUPLICATE_NAME, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            ' On a clash the form stays open so the name can be edited, and the result fields are
            ' left untouched.
            If isDuplicate OrElse bCheckHardReport Then
                Exit Sub
            Else
                ReportName = txtReportName.Text.Trim()
                bcanceled = False
            End If

        ElseIf rdIntoFile.Checked Then
            Dim FBrowser As New System.Windows.Forms.FolderBrowserDialog
            Dim strDirectory As String = String.Empty
            ' The browser is rooted at the common application data folder and preselects the
            ' Common folder under the general-settings path.
            FBrowser.RootFolder = System.Environment.SpecialFolder.CommonApplicationData
            FBrowser.SelectedPath = clsCommon.APP_PATH_GENERALSETTING & "\Common"
            Try
                Dim dr = FBrowser.ShowDialog
                If dr = Windows.Forms.DialogResult.OK Then
                    strDirectory = FBrowser.SelectedPath
                End If
            Catch ex As UnauthorizedAccessException
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, _
                    My.Resources.Msg_COM_ACCESS_DENIED, _
                    My.Resources.Msg_Title_Critical, _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Exclamation)
            End Try

            ' A cancelled folder browser also ends here with an empty path.
            If strDirectory = String.Empty Then
                Exit Sub
            End If

            ' Ensures exactly one trailing separator, e.g. "C:\Reports" becomes "C:\Reports\"
            ' while "C:\Reports\" is kept as is.
            If strDirectory.EndsWith("\") = False Then
                strDirectory += "\"
            End If
            strDirectoryPath = strDirectory
            ReportName = txtReportName.Text.Trim()
            bSavetoFile = True
            bcanceled = False
        End If

        ' If neither radio button is checked, the form closes with bcanceled still True.
        Me.Close()
    End Sub

    Private Sub XtraFrmEnterReportName_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Close()
    End Sub

    ''' <summary>
    ''' Counts Document rows whose name equals the trimmed text, using a parameter rather than
    ''' string concatenation. On any match it shows the duplicate message and returns True. It opens
    ''' the shared connection and closes it again before returning.
    ''' </summary>
    Private Function BCheckDuplicated() As Boolean
        Dim Sta As Integer
        Dim da As System.Data.SqlClient.SqlDataAdapter

        da = New SqlDataAdapter
        Call clsCommon.ocommon.OpenDB()
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = clsCommon.ocommon.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "Select COUNT(1) from Document where Document_Name = @DocumentName"
        da.SelectCommand.Parameters.AddWithValue("@DocumentName", txtReportName.Text.Trim())

        Sta = 0
        ' COUNT always yields one integer, so 0 means the name is free.
        Sta = CInt(da.SelectCommand.ExecuteScalar)
        Call clsCommon.ocommon.CloseDB()
        da.Dispose()

        If Sta > 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(My.Resources.Msg_ENTER_RPT_NAME_DUPLICATE_NAME, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return True
        End If

        Return False
    End Function

    Private Sub XtraFrmEnterReportName_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Localize form
        Dim sLocal As clsChronosLocalization = New clsChronosLocalization(Me, False)
        sLocal.Localize()

        ' Set form skin
        Dim objXtraForm As DevExpress.XtraEditors.XtraForm = Me
        setActiveBackColor(objXtraForm)
        objXtraForm = Me
        ApplyDefaultSkin(objXtraForm)

        Me.StartPosition = FormStartPosition.CenterScreen
        txtReportName.Text = ""
        ' Names longer than 90 characters cannot be typed.
        txtReportName.Properties.MaxLength = 90

        ' Reset on every load so a reused instance does not report a stale result.
        ReportName = ""
        bcanceled = True
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        bcanceled = True
        ReportName = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Choosing the system destination clears the file flag that an earlier file choice may have
    ''' set.
    ''' </summary>
    Private Sub rdIntoSystem_CheckedChanged(sender As Object, e As EventArgs) Handles rdIntoSystem.CheckedChanged
        If rdIntoSystem.Checked Then
            bSavetoFile = False
        End If
    End Sub

    Private Sub rdIntoFile_CheckedChanged(sender As Object, e As EventArgs) Handles rdIntoFile.CheckedChanged
        If rdIntoFile.Checked Then
            bSavetoFile = True
        End If
    End Sub
End Class

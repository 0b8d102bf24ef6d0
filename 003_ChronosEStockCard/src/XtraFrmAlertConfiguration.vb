' Loads, edits, validates and saves one company's alert settings: whether alerts go to
' workstations and by email, the daily scan time, and the SMTP server, port, sender address,
' display name, subject and login used for mail. On load the form restores the user's saved layout
' and localizes itself. It then fills the controls from the first row clsAlertConfiguration
' returns, or from the field defaults when there is none. Saving and the test mail both pass
' SaveValidation first. Saving copies the controls into a fresh clsAlertConfiguration row, while
' the test sends one message directly with System.Net.Mail using the values on screen. The Default
' check box and three text boxes' Leave handlers keep the default connection values and that box
' in step.
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmAlertConfiguration
    Inherits DevExpress.XtraEditors.XtraForm
    Public Property FromScreen As String
    Private AlertConfigObj As clsAlertConfiguration
    ''' <summary>
    ''' These fallbacks are used only when no saved configuration row exists, so both alert channels
    ''' then start ticked.
    ''' </summary>
    Private bEnableWorkstation As Boolean = True
    Private bEnableAlertViaEmail As Boolean = True
    ''' <summary>
    ''' Format returns text, which VB converts back to a Date here; Load formats it again for the
    ''' time editor when no row is stored.
    ''' </summary>
    Private datScanTime As Date = Format(Now, "Short Time")

    ''' <summary>
    ''' The default connection values below are pasted into the text boxes by chkDefault and
    ''' compared against in the Leave handlers, so changing one changes both the fill and the match.
    ''' </summary>
    Private strDefaultAlert_SMTP As String = "Default_Alert_SMTP"
    Private strDefaultAlert_Email As String = "Default_Alert_Email"
    Private strDefaultAlert_SubjectTitle As String = "Default_Alert_SubjectTitle"
    Private strDefaultAlert_DisplayName As String = "Default_Alert_DisplayName"
    Private strDefaultAlert_UserID As String = "Default_Alert_UserID"
    ''' <summary>
    ''' Unlike its neighbours, this value goes through DecryptText once, at construction, so the
    ''' password box and txtPwd_Leave both work with the decoded text.
    ''' </summary>
    Private strDefaultAlert_EncPassword As String = DecryptText("Default_Alert_EncPassword")
    Private strDefaultAlert_PortNo As String = "Default_Alert_PortNo"

    ''' <summary>
    ''' Returns False after warning about the first empty required field, in the order scan time,
    ''' SMTP, port, address, display name, subject. For example, with mail enabled and both SMTP and
    ''' port blank, only the SMTP warning shows and focus goes to txtSMTP. The five mail fields are
    ''' checked only when mail alerts are enabled, and user ID and password are never required.
    ''' </summary>
    Private Function SaveValidation() As Boolean
        SaveValidation = False
        If updScanTime.Text.Trim = String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0026, My.Resources.Msg_Title_DATA_VALIDATION, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Function
        End If
        If chkEnableAlertEmail.Checked = True Then
            If txtSMTP.Text.Trim = String.Empty Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0027, My.Resources.Msg_Title_DATA_VALIDATION, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtSMTP.Focus()
                Exit Function
            End If

            If txtPort.Text.Trim = String.Empty Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_ENTER_PORT_NO, My.Resources.Msg_Title_DATA_VALIDATION, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtPort.Focus()
                Exit Function
            End If

            If txtEmailAddress.Text.Trim = String.Empty Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0028, My.Resources.Msg_Title_DATA_VALIDATION, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtEmailAddress.Focus()
                Exit Function
            End If

            If txtDisplayName.Text.Trim = String.Empty Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0029, My.Resources.Msg_Title_DATA_VALIDATION, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtDisplayName.Focus()
                Exit Function
            End If

            If txtEmailSubject.Text.Trim = String.Empty Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0030, My.Resources.Msg_Title_DATA_VALIDATION, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtEmailSubject.Focus()
                Exit Function
            End If
        End If
        Return True
    End Function

#Region "Form Footer"
    ''' <summary>
    ''' Saves the layout on every close, whatever button or key closed the form, so Load can restore
    ''' it next time.
    ''' </summary>
    Private Sub XtraFrmAlertConfiguration_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        SetUserFormLayoutByRowState(LayoutControl1, "AlertConfiguration", UserGlb.UserID, strCompanyID)
    End Sub

    Private Sub XtraFrmAlertConfiguration_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Common.ApplyDefaultSkin(Me)
        Common.setActiveBackColor(Me)

        ' True when a saved layout was applied; it selects the localization mode below.
        Dim bLayoutUpdated As Boolean = GetUserFormLayoutByRowState(LayoutControl1, "AlertConfiguration", UserGlb.UserID, strCompanyID)
        ' The padding upgrade runs and then sets the flag so later loads skip it, but the Else
        ' branch clears the flag again when no saved layout was found, so the upgrade repeats on
        ' each load until a layout has been saved.
        If My.Settings.UpgFrmAlertConfigurationPad = False Then
            clsUpgradePadding.UpgradePad(LayoutControl1, TABLE_NAME)
            My.Settings.UpgFrmAlertConfigurationPad = True
        End If
        If bLayoutUpdated = True Then
            Dim objclsLO As New clsChronosLocalization(Me, True)
            objclsLO.Localize()
        Else
            If My.Settings.UpgFrmAlertConfigurationPad = True Then
                My.Settings.UpgFrmAlertConfigurationPad = False
            End If
            Dim objclsLO As New clsChronosLocalization(Me, False)
            objclsLO.Localize()
        End If

        Dim ds As New DataSet
        ' Kept in the field, but SaveAlertConfiguration replaces it with a new instance before
        ' saving.
        AlertConfigObj = New clsAlertConfiguration
        ds = AlertConfigObj.Get_Alert_Configuration_Info(Conn, strCompanyID)

        ' With no stored row, the check boxes and scan time take the field defaults and the mail
        ' text boxes keep whatever the designer gave them.
        If ds Is Nothing OrElse ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then
            chkEnableWorkstation.Checked = bEnableWorkstation
            chkEnableAlertEmail.Checked = bEnableAlertViaEmail
            updScanTime.Time = Format(datScanTime, "Short Time")
            Exit Sub
        End If

        ' Only the first row is read, and the column names must match what
        ' Get_Alert_Configuration_Info returns; a DBNull in a Boolean or date column makes CType
        ' throw.
        chkEnableWorkstation.Checked = CType(ds.Tables(0).Rows(0)("bEnableWkstnSend"), Boolean)
        chkEnableAlertEmail.Checked = CType(ds.Tables(0).Rows(0)("bEnableMailSend"), Boolean)
        ' The stored date is formatted to hours and minutes, e.g. 14:30, so only the time of day
        ' reaches the editor.
        updScanTime.Time = Format(CType(ds.Tables(0).Rows(0)("dtmScanTime"), Date), gc_dtefmdisplay)
        txtSMTP.Text = ds.Tables(0).Rows(0)("strSMTPServer").ToString
        txtPort.Text = ds.Tables(0).Rows(0)("strPortNo").ToString
        txtEmailAddress.Text = ds.Tables(0).Rows(0)("strEmailAddress").ToString
        txtDisplayName.Text = ds.Tables(0).Rows(0)("strDisplayName").ToString
        txtEmailSubject.Text = ds.Tables(0).Rows(0)("strEmailSubject").ToString
        txtUserID.Text = ds.Tables(0).Rows(0)("strUserID").ToString
        ' The stored password is decoded before display, so the box holds the decoded text, which
        ' SaveAlertConfiguration later saves back.
        txtPwd.Text = DecryptText(ds.Tables(0).Rows(0)("strPassword").ToString)
    End Sub

    Private Sub XtraFrmAlertConfiguration_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Escape closes the form directly, which still raises FormClosed and so saves the layout.
        If e.KeyChar = Chr(Keys.Escape) Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' The action depends on the button caption matching a resource string. With the Close caption,
    ''' the main window's tab (frmAdminConsole) closes through the main window and the alert
    ''' module's dialog (XtraFrmAlertModule) closes itself; any other FromScreen does nothing.
    ''' </summary>
    Public Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        If cmdClose.Text = My.Resources.String_COM_cmdClose_Text Then
            If FromScreen = "frmAdminConsole" Then
                AdminConsoleGlb.XtraTabControlMain_CloseButtonClick(Me, e)
            ElseIf FromScreen = "XtraFrmAlertModule" Then
                Me.Close()
            End If
        ElseIf cmdClose.Text = My.Resources.String_COM_cmdSave_Text Then
            ' Passes Me as sender; cmdSave_Click then acts on cmdSave's own caption, not on
            ' cmdClose's.
            cmdSave_Click(Me, e)
        End If
    End Sub

    Private Sub SaveAlertConfiguration()
        ' A failed validation has already shown its warning, so nothing more is reported here.
        If SaveValidation() = False Then Exit Sub
        ' A new object is created for each save, so AddMasterRow is called once on this instance.
        AlertConfigObj = New clsAlertConfiguration
        With AlertConfigObj
            Dim tblAlertConfiguration As clsAlertConfiguration.AlertConfigurationTable
            tblAlertConfiguration = New clsAlertConfiguration.AlertConfigurationTable
            With tblAlertConfiguration
                .bEnableWkstnSend = chkEnableWorkstation.Checked
                .bEnableMailSend = chkEnableAlertEmail.Checked
                .dtmScanTime = updScanTime.Time
                .strSMTPServer = txtSMTP.Text.Trim
                .strPortNo = txtPort.Text.Trim
                .strEmailAddress = txtEmailAddress.Text.Trim
                .strDisplayName = txtDisplayName.Text.Trim
                .strEmailSubject = txtEmailSubject.Text.Trim
                .strUserID = txtUserID.Text.Trim
                ' Trimmed text is stored, so leading or trailing spaces typed in a password are
                ' dropped.
                .strPassword = txtPwd.Text.Trim
                .intCompanyID = strCompanyID
            End With
            .AddMasterRow(tblAlertConfiguration)
        End With


        ' Save reports success as a Boolean; on failure the form stays open with the values
        ' intact, so the user can retry.
        If AlertConfigObj.Save(Conn, strCompanyID) Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0033, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0034, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' As with cmdClose, the caption decides the action, so this button can also close the main
        ' window's tab.
        If cmdSave.Text = My.Resources.String_COM_cmdClose_Text Then
            AdminConsoleGlb.XtraTabControlMain_CloseButtonClick(Me, e)
        ElseIf cmdSave.Text = My.Resources.String_COM_cmdSave_Text Then
            SaveAlertConfiguration()
        End If
    End Sub

    Private Sub chkDefault_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDefault.CheckedChanged
        ' Ticking fills every connection field with the defaults and moves focus to Save;
        ' unticking clears the connection fields and returns focus to SMTP for manual entry.
        If chkDefault.Checked Then
            txtSMTP.Text = strDefaultAlert_SMTP
            txtPort.Text = strDefaultAlert_PortNo
            txtEmailAddress.Text = strDefaultAlert_Email
            txtDisplayName.Text = strDefaultAlert_DisplayName
            txtEmailSubject.Text = strDefaultAlert_SubjectTitle
            txtUserID.Text = strDefaultAlert_UserID
            txtPwd.Text = strDefaultAlert_EncPassword
            cmdSave.Focus()
        Else
            txtPort.Text = ""
            txtSMTP.Text = ""
            txtEmailAddress.Text = ""
            txtUserID.Text = ""
            txtPwd.Text = ""
            txtSMTP.Focus()
        End If
    End Sub

    Private Sub txtEmailAddress_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmailAddress.Leave
        ' Leaving the box with the default address ticks chkDefault. If the box was unticked,
        ' CheckedChanged then overwrites all connection fields with the defaults.
        If txtEmailAddress.Text.Trim = strDefaultAlert_Email Then
            chkDefault.Checked = True
        End If
    End Sub

    Private Sub txtPwd_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPwd.Leave
        ' Needs both the decoded default password and the default user ID, so a matching password
        ' with a different user ID leaves the check box unchanged.
        If txtPwd.Text.Trim = strDefaultAlert_EncPassword And txtUserID.Text.Trim = strDefaultAlert_UserID Then
            chkDefault.Checked = True
        End If
    End Sub

    Private Sub txtUserID_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUserID.Leave
        ' Matching only the user ID is enough here, unlike txtPwd_Leave, which also needs the
        ' password.
        If txtUserID.Text.Trim = strDefaultAlert_UserID Then
            chkDefault.Checked = True
        End If
    End Sub
#End Region

    Private Sub cmdSendTestMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendTestMail.Click
        Dim strEmail As String = String.Empty
        ' A blank answer, including Cancel, which returns an empty string, ends the test before
        ' any validation message appears.
        strEmail = InputBox("Input Test Email Address", "Please specify your main email address :", "")
        If strEmail.Trim = String.Empty Then Exit Sub
        ' Uses the same checks as saving, but nothing is saved: the mail goes out with whatever is
        ' on screen.
        If SaveValidation() = False Then Exit Sub

        Dim msgMailMessage As New System.Net.Mail.MailMessage
        Dim SmtpMail As System.Net.Mail.SmtpClient = Nothing
        Try
            msgMailMessage.Subject = txtEmailSubject.Text
            msgMailMessage.IsBodyHtml = True
            msgMailMessage.From = New System.Net.Mail.MailAddress(txtEmailAddress.Text, txtDisplayName.Text)
            msgMailMessage.Body = "This is a test mail"
            msgMailMessage.To.Add(New System.Net.Mail.MailAddress(strEmail.ToString))
            msgMailMessage.Priority = System.Net.Mail.MailPriority.Normal
            ' CInt throws for a non-numeric port, and the Catch below shows that exception like
            ' any send failure.
            SmtpMail = New System.Net.Mail.SmtpClient(txtSMTP.Text, CInt(txtPort.Text))
            ' Credentials are attached only when both user ID and password are filled; otherwise
            ' the client sends without them.
            If Not txtUserID.Text.Trim = "" AndAlso Not txtPwd.Text.Trim = String.Empty Then
                SmtpMail.Credentials = New System.Net.NetworkCredential(txtUserID.Text, txtPwd.Text)
            End If
            SmtpMail.Send(msgMailMessage)
            XtraMessageBox.Show(Me.LookAndFeel, "A test mail has been sent successfully", My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            XtraMessageBox.Show(Me.LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs after success and failure alike; SmtpMail stays Nothing if the failure came
            ' before it was created, hence the check.
            msgMailMessage.Dispose()
            If SmtpMail IsNot Nothing Then SmtpMail.Dispose()
        End Try
    End Sub
#Region "Session, layout and text helpers the screen reads"
    ''' <summary>The company database the settings are kept in (the program's one connection).</summary>
    Private ReadOnly Property Conn As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>The company the settings belong to.</summary>
    Private ReadOnly Property strCompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    ''' <summary>The logged-in user, whose layout is kept.</summary>
    Private ReadOnly Property UserGlb As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    ''' <summary>The main window whose tab shows this screen.</summary>
    Private ReadOnly Property AdminConsoleGlb As XtraFrmMain
        Get
            Return g_MainForm
        End Get
    End Property

    ''' <summary>The padding the layout upgrade applies.</summary>
    Private ReadOnly Property TABLE_NAME As Integer
        Get
            Return gLayoutPadding
        End Get
    End Property

    ''' <summary>How the scan time is shown: hours and minutes.</summary>
    Private Const gc_dtefmdisplay As String = "HH:mm"

    ''' <summary>The stored mail password as typed (the reverse of clsAlertConfiguration's encoding).</summary>
    Private Function DecryptText(ByVal value As String) As String
        Return New clsEncode_Decode().Decode(value)
    End Function

    ''' <summary>Keeps the screen's layout for the user and company.</summary>
    Private Sub SetUserFormLayoutByRowState(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal companyID As Integer)
        UserLayoutFile.Save(layout, key, userID, companyID)
    End Sub

    ''' <summary>Applies the kept layout; True when there was one.</summary>
    Private Function GetUserFormLayoutByRowState(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal companyID As Integer) As Boolean
        ' Load uses this result both to choose the localization mode and to decide whether the
        ' padding flag is cleared.
        Return UserLayoutFile.Restore(layout, key, userID, companyID)
    End Function
#End Region

End Class

' Offers to report an exception to support through a dialog. CallAndSendBackToChronos first asks a
' yes/no question, and on Yes opens a new form with the exception stored in m_Object. The Load
' handler then fills the memo with that exception's message and stack trace. Send Now clears the
' canceled flag, Send by Email builds a plain-text report and opens it as a mailto link, and Don't
' Send only closes. The caller reads m_ChronosReporterResult once ShowDialog returns.
Imports DevExpress.XtraEditors
Imports Chronos.EStockCard.Licensing

Public Class CChronosReporter
    Public Class ChronosReporterResult
        ''' <summary>
        ''' Starts as True, so closing the form any way other than Send Now reports a cancel.
        ''' </summary>
        Public m_canceled As Boolean = True
    End Class

    ''' <summary>
    ''' Each form instance holds its own result object, which the caller keeps after the form is
    ''' disposed.
    ''' </summary>
    Public m_ChronosReporterResult As New ChronosReporterResult
    ''' <summary>
    ''' Set before ShowDialog; Load and the email button only use it when it is an Exception.
    ''' </summary>
    Public m_Object As Object = Nothing

    'Send via email.
    Private m_To_Support As String = "support@vendor.example"
    Private m_Subject_Support As String = "Exception Report"
    Private m_Body_Support As String = ""

    Private Sub cmdSendNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendNow.Click
        ' This is the only place that clears the canceled flag.
        Me.m_ChronosReporterResult.m_canceled = False
        Me.Close()

    End Sub

    ''' <summary>
    ''' Returns True once the mailto URL is handed to the shell. If a Nothing exception or a Nothing
    ''' stack trace makes the With block throw, or any later step throws, it shows the error and
    ''' returns False.
    ''' </summary>
    Private Function SendEmailReport(ByVal exc As Exception) As Boolean
        Dim blnRet As Boolean = True
        Try
            Dim LicForProduct As clsLicenseManager

            Dim msg As New System.Text.StringBuilder
            msg.Append("The following exception report has been apply." & vbNewLine)
            msg.Append("------------------Complate Information---------------")
            msg.Append(vbNewLine)
            msg.Append("Original Message:")

            With exc
                msg.Append(vbNewLine)
                msg.Append(vbTab & "Message: " & .Message.ToUpper.Trim)
                msg.Append(vbNewLine)
                msg.Append(vbTab & "Stacktrace:" & .StackTrace.Trim)
                msg.Append(vbNewLine)
                ' Adds whatever the user typed in the MemoType box next to the exception text.
                msg.Append(vbTab & "Actual Message:" & MemoType.Text.Trim)
                msg.Append(vbNewLine)
            End With

            ' The license is read again from its files on every report, using the global type and
            ' count.
            LicForProduct = New clsLicenseManager(g_enumLicenceType, g_iESCCMCount)
            LicForProduct.ReadLicenseFiles()

            msg.Append("License Information" & vbNewLine)
            ' Only these three license type strings get a label; any other value, including an
            ' empty one, is written as UNKNOWN.
            Select Case LicForProduct.LicenseType

                Case "ExpertL"
                    msg.Append(vbTab & "Product Server Licensed Type: eCard Expert" & vbNewLine)
                Case "PlusL"
                    msg.Append(vbTab & "Product Server Licensed Type: eCard Plus" & vbNewLine)
                Case "StandardL"
                    msg.Append(vbTab & "Product Server Licensed Type: eCard Standard" & vbNewLine)
                Case Else
                    msg.Append(vbTab & "Product Server Licensed Type: UNKNOWN" & vbNewLine)
            End Select

            msg.Append(vbNewLine)
            msg.Append(vbNewLine & "Build Information:" & vbNewLine & vbTab & "Version: ")
            msg.Append(g_iVersionMajor & "." & g_iVersionMinor & "." & g_iVersionBuild & IIf(My.Application.Info.Version.Revision > 0, "." & My.Application.Info.Version.Revision, "").ToString)

            msg.Append(vbNewLine)
            msg.Append(vbNewLine)
            msg.Append("-------------------Extra Information------------------" & vbNewLine)
            msg.Append(vbNewLine)
            msg.Append("Systems: " & vbNewLine)
            msg.Append(vbNewLine)
            msg.Append("Date & Time: " & vbNewLine)
            msg.Append(vbTab & "Time : " & Format(Now, g_strShortTimeFormat))
            msg.Append(vbNewLine)

            ' The subject and body are encoded so that their newlines, tabs and ampersands survive
            ' in the query. The address is added as it stands.
            Dim StrUrl As String = "mailto:" & "<" & m_To_Support & ">" & "?subject=" & EncodeUrlText(m_Subject_Support) & "&body=" & EncodeUrlText(msg.ToString) & ""

            ' Opens whatever program is registered for mailto, and the report goes to it
            ' prefilled.
            System.Diagnostics.Process.Start(StrUrl)
            blnRet = True
        Catch exp As Exception
            blnRet = False
            XtraMessageBox.Show(Me.LookAndFeel, exp.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return blnRet
    End Function

    Private Sub frmChronosReporter_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Chronos.EStockCard.Common.ApplyDefaultSkin(Me)
        Dim ChronosLocal As New clsChronosLocalization(Me, False)
        ChronosLocal.Localize()

        ' The memo stays empty unless an Exception was passed in.
        If m_Object IsNot Nothing AndAlso TypeOf m_Object Is Exception Then
            Dim tmp As String = String.Empty
            tmp = "Subject : ReportBug" & vbNewLine
            tmp += vbNewLine & "Message : " & (TryCast(m_Object, Exception)).Message.ToString
            tmp += vbNewLine & vbNewLine
            tmp += "Stack Trace : " & (TryCast(m_Object, Exception)).StackTrace
            MemoExceptionText.Text = tmp
        End If

        HyperLinkEditChronos.Text = gURLPrivacyPolicy

    End Sub

    Private Sub cmdDontSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDontSend.Click
        Me.Close()
    End Sub

    Private Sub HyperLinkEditChronos_OpenLink(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles HyperLinkEditChronos.OpenLink
    End Sub

    Public Shared Function CallAndSendBackToChronos(ByVal e As Object) As ChronosReporterResult
        Dim result As ChronosReporterResult = Nothing
        ' Using My.Forms gives the default instance, which is created if needed, only to borrow
        ' its look and feel for the question box.
        Dim msgBox As DialogResult = XtraMessageBox.Show(My.Forms.CChronosReporter.LookAndFeel, My.Resources.Msg_CCHRONOS_REPORTER, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If msgBox = Windows.Forms.DialogResult.Yes Then
            Dim Frm As New CChronosReporter
            Frm.StartPosition = FormStartPosition.CenterScreen
            Frm.m_Object = e
            Frm.ShowDialog()
            result = Frm.m_ChronosReporterResult
            ' The result was already copied out, so it stays usable after Dispose.
            Frm.Dispose()
        ElseIf msgBox = Windows.Forms.DialogResult.No Then

        End If

        ' When the user answers No, the default instance's result is returned, and its flag is
        ' True unless Send Now was clicked on that instance.
        If result Is Nothing Then result = My.Forms.CChronosReporter.m_ChronosReporterResult
        Return result
    End Function

    Private Sub cmdSendByEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendByEmail.Click
        ' TryCast gives Nothing for a non-Exception object. The form closes whatever the send
        ' returns.
        SendEmailReport(TryCast(m_Object, Exception))
        Me.Close()
    End Sub
End Class

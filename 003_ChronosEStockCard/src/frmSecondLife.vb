' Shows an uninstall code and warns before the form closes if the code has not been copied. The
' m_boolIsOKClicked flag links the handlers: copying sets it, and FormClosing asks for
' confirmation while it is still False. The mail button sends the code through
' My.SECURITY.PrintData and does not set the flag. On Shown, a true My.SECURITY.IsNextTry closes
' the form at once without a prompt.
Partial Public Class frmSecondLife

    Dim m_boolIsOKClicked As Boolean = False

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmSecondLife_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Closes from Me.Close inside this form also count as user closes, so they reach the
        ' prompt; closes for any other reason never prompt.
        If e.CloseReason = CloseReason.UserClosing Then
            If Not m_boolIsOKClicked Then

                ' Yes lets the form close without the code saved; No cancels the close and keeps
                ' the form open.
                If MsgBox("Не сте запазили кода! Сигурни ли сте че искате да затворите формата без да запазите кода?!?" & vbCrLf & _
                            "При преинсталация на системата НЯМА ДА МОЖЕ ДА СЕ ЗАПАЗИ.", MsgBoxStyle.YesNo, "Внимание") = MsgBoxResult.Yes Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            Else
                e.Cancel = False
            End If
        Else
            e.Cancel = False
        End If
    End Sub

    Private Sub frmSecondLife_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        Me.txtUninstallCode.Focus()
        ' Copy takes only the current selection, so SelectAll must come before it.
        Me.txtUninstallCode.SelectAll()
        Me.txtUninstallCode.Copy()

        m_boolIsOKClicked = True
    End Sub

    Private Sub btnMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMail.Click
        ' A result of -1 or -2 shows an error message from the resources; any other result ends
        ' the handler without a message.
        Dim rez As Int32 = My.SECURITY.PrintData("AllinOneCodeSecondLife=" & txtUninstallCode.Text, Nothing, Nothing)

        If rez = -1 Then
            MsgBox(My.Resources.Msg_TOOLS_DEFAULT_PRINTER_NOT_FOUND, MsgBoxStyle.OkOnly, My.Resources.Msg_Title_ERR)
            Exit Sub
        ElseIf rez = -2 Then
            MsgBox(My.Resources.Msg_TOOLS_REMOTE_PRINT_DOWN, MsgBoxStyle.OkOnly, My.Resources.Msg_Title_ERR)
            Exit Sub
        End If
    End Sub

    Private Sub frmSecondLife_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        If My.SECURITY.IsNextTry Then
            ' The flag must be set before Close, because FormClosing treats this close as a user
            ' close and would otherwise show the prompt.
            m_boolIsOKClicked = True
            Me.Close()
        End If
    End Sub

End Class

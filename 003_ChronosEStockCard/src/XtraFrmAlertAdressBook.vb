' Lets the user pick alert recipients from a checked list of user email addresses, with an "ALL"
' entry at index 0. Loading restores the saved layout and localizes the form. It then fills the
' list from the alert module, or shows a message and closes when no addresses come back. Each
' double-click, Space key-up or selection change runs chkOnCheck2, which keeps ALL and single
' addresses from staying checked together and rechecks ALL when nothing is left checked. Closing
' saves the layout under the same form, user and company key that loading restored from.
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmAlertAdressBook

    ''' <summary>
    ''' Created in Load and used there to fetch the address rows.
    ''' </summary>
    Dim m_obj As clsAlertModule = Nothing

    ''' <summary>
    ''' Set True only by OK with at least one entry checked; Cancel and Escape set it False.
    ''' </summary>
    Public g_bselectedOk As Boolean = False

    ''' <summary>
    ''' When ALL is checked: if ALL is also the selected entry, every other check is cleared and ALL
    ''' is kept. Otherwise the user picked an address, so ALL is unchecked. Example: ALL is checked
    ''' and the user ticks item 3, which leaves only item 3 checked.
    ''' </summary>
    Private Sub chkOnCheck2(ByVal chklst As CheckedListBox)

        If chklst Is Nothing Then Exit Sub

        If chklst.GetItemChecked(0) = True Then

            If chklst.SelectedIndex = 0 Then

                Dim checkedIdx As CheckedListBox.CheckedIndexCollection = chklst.CheckedIndices
                ' CheckedIndices follows the current check state, so each uncheck shrinks the
                ' collection and the loop ends once it is empty; ALL is cleared too and rechecked
                ' below.
                Do While checkedIdx.Count > 0
                    chklst.SetItemChecked(checkedIdx(0), False)
                Loop
                chklst.SetItemChecked(0, True)

            Else

                chklst.SetItemChecked(0, False)

            End If

        End If

        ''checkCount -- no more item being checked
        Call checkCount2(chklst)

    End Sub

    ''' <summary>
    ''' Keeps at least one entry checked, so unchecking the last address falls back to ALL.
    ''' </summary>
    Private Sub checkCount2(ByVal chklst As CheckedListBox)

        'If count = 0, check the ALL field
        If chklst.CheckedItems.Count = 0 Then

            chklst.SetItemChecked(0, True)

        End If

    End Sub

    Private Sub XtraFrmAlertAdressBook_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Saved with the same form name, user and company key that Load restores from.
        Call updateLayout(Me.LayoutControl1, Me.Name, g_User.UserID, g_DBNetName)
    End Sub


    Private Sub XtraFrmAlertUserEmailMapping_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Common.ApplyDefaultSkin(Me)
        Common.setActiveBackColor(Me)
        ' Lets the form's KeyPress handler see Escape before the focused control does.
        Me.KeyPreview = True

        Dim hasLayout As Boolean
        hasLayout = restoreLayout(Me.LayoutControl1, Me.Name, g_User.UserID, g_DBNetName)

        ' The padding upgrade runs while the setting is False. The flag is cleared again below
        ' when no saved layout exists, so the upgrade repeats on later loads until a layout has
        ' been saved.
        If Not My.Settings.UpgFrmAlertAdressBookPad Then
            clsUpgradePadding.UpgradePad(Me.LayoutControl1, g_DBName)
            My.Settings.UpgFrmAlertAdressBookPad = True
        End If

        ' The localizer is told whether a saved layout was applied.
        If hasLayout Then
            Dim rl As New clsChronosLocalization(Me, True)
            rl.Localize()
        Else
            If My.Settings.UpgFrmAlertAdressBookPad = True Then
                My.Settings.UpgFrmAlertAdressBookPad = False
            End If

            Dim rl As New clsChronosLocalization(Me, False)
            rl.Localize()
        End If


        '--------------Alert-----------------------------------------------------------

        m_obj = New clsAlertModule

        Dim ds As New DataSet

        ds = m_obj.GetAlertUserEmailAddress(g_sUserName, g_DBNetName)

        ' A missing result, no table or no rows means there is nobody to pick, so the user is told
        ' and the form closes instead of showing an empty list.
        If ds Is Nothing OrElse ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then

            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0049, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

            Me.Close()

            Exit Sub

        Else

            chklstEmailAddress.Items.Clear()

            ' ALL is item 0 and starts checked; chkOnCheck2 and checkCount2 rely on that position.
            chklstEmailAddress.Items.Add("ALL")

            chklstEmailAddress.SetItemChecked(0, True)

            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1

                ' Each entry is Email, g_sDelimiter, UserID (the order the alert module splits it
                ' in); data row i is list item i + 1 because ALL is item 0.
                chklstEmailAddress.Items.Add(ds.Tables(0).Rows(i).Item("Email").ToString + g_sDelimiter + ds.Tables(0).Rows(i).Item("UserID").ToString)

            Next

        End If


    End Sub

    Private Sub XtraFrmAlertUserEmailMapping_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Escape (character code 27) cancels in the same way as the Cancel button.
        If Asc(e.KeyChar) = Keys.Escape Then
            g_bselectedOk = False

            Me.Close()
        End If

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        g_bselectedOk = False

        Me.Close()

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        ' ALL counts as a checked entry here.
        If Me.chklstEmailAddress.CheckedItems.Count = 0 Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0048, My.Resources.Msg_Title_DATA_VALIDATION, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
            Exit Sub

        End If

        g_bselectedOk = True
        Me.Close()

    End Sub


    Private Sub chklstEmailAddress_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles chklstEmailAddress.DoubleClick

        chkOnCheck2(chklstEmailAddress)

    End Sub

    Private Sub chklstEmailAddress_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chklstEmailAddress.KeyUp
        ' Space toggles the check, so the rule runs on key up, once the toggle has been applied.
        If e.KeyCode = Keys.Space Then
            chkOnCheck2(chklstEmailAddress)
        End If
    End Sub

    ''' <summary>
    ''' Clicking an entry also changes the selection, so the ALL rule runs here as well.
    ''' </summary>
    Private Sub chklstEmailAddress_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chklstEmailAddress.SelectedIndexChanged
        chkOnCheck2(chklstEmailAddress)
    End Sub

#Region "Session, layout and text helpers the screen reads"
    ''' <summary>The company database the users' alert addresses are read from.</summary>
    Private ReadOnly Property g_sUserName As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>The company whose users are listed, and whose layout is kept.</summary>
    Private ReadOnly Property g_DBNetName As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    ''' <summary>The padding the layout upgrade applies.</summary>
    Private ReadOnly Property g_DBName As Integer
        Get
            Return gLayoutPadding
        End Get
    End Property

    ''' <summary>
    ''' Between the address and the user in a list entry; the alert module splits the entry at its
    ''' "|" (XtraFrmAlertModule.GlobalSpacing).
    ''' </summary>
    Private Const g_sDelimiter As String = " | "

    ''' <summary>Keeps the screen's layout for the user and company.</summary>
    Private Sub updateLayout(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal companyID As Integer)
        UserLayoutFile.Save(layout, key, userID, companyID)
    End Sub

    ''' <summary>Applies the kept layout; True when there was one.</summary>
    Private Function restoreLayout(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal companyID As Integer) As Boolean
        Return UserLayoutFile.Restore(layout, key, userID, companyID)
    End Function
#End Region

End Class

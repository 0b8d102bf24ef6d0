' Lets the user choose which of the company's defined alert events to save as selected events.
' Load restores the user's saved layout, localizes the form and fills lstEvents with only the
' events that allow multiple use, each shown as "code | name" with an icon that depends on its SMS
' flag. The move and remove buttons, and double-clicks, shuttle items between lstEvents and
' lstSelEvents, keeping each item's text and icon. OK turns every selected item into a row on a
' new clsAlertModule and checks each code again. It saves and closes only when no code is refused,
' and the layout is saved when the form closes.
Option Strict On
Option Explicit On

Partial Public Class XtraFrmAlertEvent

    ''' <summary>
    ''' Created in Load to read events, then replaced by cmdOk_Click with a new instance before it
    ''' adds rows, so each OK press builds its rows on its own instance.
    ''' </summary>
    Private AlertModule As clsAlertModule = Nothing

    Private Sub XtraFrmAlertEvent_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Keyed by form name, user and company, the same key Load uses to restore the layout.
        Call SaveLayoutGridControlCommon(Me.LayoutControl1, Me.Name, WUserInfo.UserID, nCompanyID)
    End Sub

    Private Sub XtraFrmAlertEvent_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.lstEvents.Focus()
    End Sub

    Private Sub XtraFrmAlertEvent_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            Me.Close()
        End If
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click

        ' SelectedIndex is -1 when nothing is selected, so there is nothing to move.
        If Me.lstSelEvents.SelectedIndex = -1 Then
            Exit Sub
        End If

        ' The copy is added before RemoveAt because both lines read SelectedIndex, which changes
        ' once the item is removed.
        Me.lstEvents.Items.Add(New DevExpress.XtraEditors.Controls.ImageListBoxItem(Me.lstSelEvents.Items(Me.lstSelEvents.SelectedIndex).Value, Me.lstSelEvents.Items(Me.lstSelEvents.SelectedIndex).ImageIndex))
        Me.lstSelEvents.Items.RemoveAt(Me.lstSelEvents.SelectedIndex)

    End Sub

    Private Sub cmdMoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveAll.Click

        ' Copies in order onto the end of lstSelEvents; the source is cleared only after the loop,
        ' because the loop reads it by index.
        For i As Integer = 0 To Me.lstEvents.Items.Count - 1
            Me.lstSelEvents.Items.Add(New DevExpress.XtraEditors.Controls.ImageListBoxItem(Me.lstEvents.Items(i).Value, Me.lstEvents.Items(i).ImageIndex))
        Next

        Me.lstEvents.Items.Clear()

    End Sub

    Private Sub cmdMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMove.Click
        If Me.lstEvents.SelectedIndex = -1 Then
            Exit Sub
        End If
        Me.lstSelEvents.Items.Add(New DevExpress.XtraEditors.Controls.ImageListBoxItem(Me.lstEvents.Items(Me.lstEvents.SelectedIndex).Value, Me.lstEvents.Items(Me.lstEvents.SelectedIndex).ImageIndex))
        Me.lstEvents.Items.RemoveAt(Me.lstEvents.SelectedIndex)
    End Sub

    Private Sub cmdRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveAll.Click

        ' Same pattern as cmdMoveAll_Click in the other direction: every selected item goes back
        ' to lstEvents, then lstSelEvents is emptied.
        For i As Integer = 0 To Me.lstSelEvents.Items.Count - 1
            Me.lstEvents.Items.Add(New DevExpress.XtraEditors.Controls.ImageListBoxItem(Me.lstSelEvents.Items(i).Value, Me.lstSelEvents.Items(i).ImageIndex))
        Next

        Me.lstSelEvents.Items.Clear()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        AlertModule = Nothing
        AlertModule = New clsAlertModule

        Dim sMsg As String = ""
        Dim arrTmp() As String
        Dim oInsertAllowedValues As clsAlertModule.AlertSelEventTable

        For i As Integer = 0 To lstSelEvents.Items.Count - 1
            oInsertAllowedValues = New clsAlertModule.AlertSelEventTable
            ' An entry such as "A01 | Stock low" splits on the bar into "A01 " and " Stock low",
            ' and Trim strips the spaces.
            arrTmp = Me.lstSelEvents.Items.Item(i).Value.ToString.Split(Split_Char)
            ' An entry with no bar is still added, with only the common fields below set.
            If arrTmp.Length > 1 Then
                ' Each code is checked again at save time, and refused codes are gathered, for
                ' example "A01,B02", with a comma only before the second and later codes.
                If AlertModule.IsEventAllowMultiple(WCurrentDB, nCompanyID, GetDBString(arrTmp(0).Trim)) = False Then
                    If sMsg.Trim <> String.Empty Then
                        sMsg &= ","
                    End If
                    sMsg &= arrTmp(0).Trim
                End If

                oInsertAllowedValues.strEventCode = GetDBString(arrTmp(0).Trim)
                oInsertAllowedValues.strEventName = GetDBString(arrTmp(1).Trim)
            End If
            ' Every row is created active with bActivate False and empty timestamps, for the
            ' current user and company.
            oInsertAllowedValues.strCreatorDatetime = ""
            oInsertAllowedValues.strUpdateDatetime = ""
            oInsertAllowedValues.strCreatorUserID = GetDBString(WUserInfo.UserID)
            oInsertAllowedValues.intCompanyID = nCompanyID
            oInsertAllowedValues.intStatusID = CInt(ProcessStatus.Active)
            oInsertAllowedValues.bActivate = False
            AlertModule.AddSelEventMasterRow(oInsertAllowedValues)
        Next

        ' Any refused code stops the whole save. Rows already added stay on this AlertModule and
        ' are discarded when the next OK press creates a new one.
        If sMsg.Trim <> String.Empty Then
            ' Warning text, two blank-line breaks, then the list of refused codes.
            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0038 + (Chr(13) & Chr(13)) + sMsg.Trim + Chr(13), My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' On failure the form stays open with the selection intact so the user can retry, and on
        ' success it closes.
        If AlertModule.SaveSelectedEvents(WCurrentDB, nCompanyID) = False Then
            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0036, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            Me.Close()
            Exit Sub
        End If

    End Sub

    Private Sub lstEvents_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstEvents.DoubleClick
        ' A double-click moves the clicked item through the same path as the Move button.
        cmdMove_Click(sender, e)
    End Sub

    Private Sub lstSelEvents_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSelEvents.DoubleClick
        cmdRemove_Click(sender, e)
    End Sub

    Private Sub XtraFrmAlertEvent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Call ApplyDefaultSkin(Me)
        Call setActiveBackColor(Me)

        Dim bIsLayout As Boolean
        ' True when a saved layout for this form, user and company was applied.
        bIsLayout = LoadLayoutGridControlCommon(Me.LayoutControl1, Me.Name, WUserInfo.UserID, nCompanyID)

        ' Padding is applied once, and the setting records that it was done.
        If My.Settings.UpgFrmAlertEventPad = False Then
            clsUpgradePadding.UpgradePad(Me.LayoutControl1, nUpgradePadding)
            My.Settings.UpgFrmAlertEventPad = True
        End If

        If bIsLayout = True Then
            Dim objChronosLocalization As New clsChronosLocalization(Me, True)
            objChronosLocalization.Localize()
        Else
            ' With no saved layout the flag is reset, so the padding is applied again on the next
            ' load.
            If My.Settings.UpgFrmAlertEventPad = True Then
                My.Settings.UpgFrmAlertEventPad = False
            End If
            Dim objChronosLocalization As New clsChronosLocalization(Me, False)
            objChronosLocalization.Localize()
        End If

        AlertModule = New clsAlertModule
        Dim o_ds As DataSet = New DataSet()
        o_ds = AlertModule.GetAlertDefinedEvents(WCurrentDB, nCompanyID)
        ' A missing DataSet, a DataSet with no tables or an empty first table all show the error.
        ' Load then returns before the lists are cleared or filled.
        If o_ds Is Nothing OrElse o_ds.Tables.Count = 0 OrElse o_ds.Tables(0).Rows.Count = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0035, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Me.lstEvents.Items.Clear()
        Me.lstSelEvents.Items.Clear()

        For i As Integer = 0 To o_ds.Tables(0).Rows.Count - 1
            ' Only events that allow multiple use are offered. This calls the module once for each
            ' defined event.
            If AlertModule.IsEventAllowMultiple(WCurrentDB, nCompanyID, GetDBString(o_ds.Tables(0).Rows(i).Item("strEventCode").ToString)) = True Then
                ' Builds the "code | name" text that cmdOk_Click later splits on Split_Char.
                lstEvents.Items.Add(New DevExpress.XtraEditors.Controls.ImageListBoxItem(CStr(o_ds.Tables(0).Rows(i).Item("strEventCode").ToString + Split_Str + o_ds.Tables(0).Rows(i).Item("strRunningEventName").ToString())))
                ' ToUpper makes "y" match too. Image 0 marks an SMS event and image 1 any other.
                If o_ds.Tables(0).Rows(i).Item("strSMSAlertValue").ToString.ToUpper = flag_Yes Then
                    lstEvents.Items(lstEvents.Items.Count - 1).ImageIndex = 0
                Else
                    lstEvents.Items(lstEvents.Items.Count - 1).ImageIndex = 1
                End If
            End If

        Next

    End Sub
#Region "Session, layout and text helpers the screen reads"
    ''' <summary>The company database the alert events are kept in.</summary>
    Private ReadOnly Property WCurrentDB As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>The company the events belong to.</summary>
    Private ReadOnly Property nCompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    ''' <summary>The logged-in user: the events' creator, and whose layout is kept.</summary>
    Private ReadOnly Property WUserInfo As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    ''' <summary>The padding the layout upgrade applies.</summary>
    Private ReadOnly Property nUpgradePadding As Integer
        Get
            Return gLayoutPadding
        End Get
    End Property

    ''' <summary>Status_ID of the rows in use (the alert tables read Status_ID = 1).</summary>
    Private Enum ProcessStatus
        Inactive = 0
        ''' <summary>
        ''' Active (1) is the status given to every row saved by cmdOk_Click.
        ''' </summary>
        Active = 1
    End Enum

    ''' <summary>Value of strSMSAlertValue for an event that also alerts by SMS.</summary>
    Private Const flag_Yes As String = "Y"

    ''' <summary>Between the event code and name in a list entry; Split_Char splits the entry again.</summary>
    Private Const Split_Str As String = " | "
    ''' <summary>
    ''' The bar inside Split_Str, so splitting an entry leaves the surrounding spaces for
    ''' GetDBString to trim.
    ''' </summary>
    Private Const Split_Char As Char = "|"c

    ''' <summary>Text as it goes to the database: trimmed, and empty for none.</summary>
    Private Function GetDBString(ByVal value As String) As String
        ' Nothing becomes an empty string, so callers can pass a missing value without checking
        ' it.
        If value Is Nothing Then Return String.Empty
        Return value.Trim
    End Function

    ''' <summary>Keeps the screen's layout for the user and company.</summary>
    Private Sub SaveLayoutGridControlCommon(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal companyID As Integer)
        UserLayoutFile.Save(layout, key, userID, companyID)
    End Sub

    ''' <summary>Applies the kept layout; True when there was one.</summary>
    Private Function LoadLayoutGridControlCommon(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal companyID As Integer) As Boolean
        Return UserLayoutFile.Restore(layout, key, userID, companyID)
    End Function
#End Region

End Class

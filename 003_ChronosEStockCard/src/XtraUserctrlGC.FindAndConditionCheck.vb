' Validates the search conditions, then builds and runs the query through GEN_SQL, relabels grid
' columns from settings, and tells the user when nothing was found. CheckEmptyConditions must
' succeed first. On a failed check it warns the user and moves focus to the bad field. The wait
' cursor is reset on both the early exit and the normal end.
Imports DevExpress.XtraEditors

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    Dim m_bShowError As Boolean
    Dim am_ResultGridView As DevExpress.XtraGrid.Views.Grid.GridView

    Public Sub cmdFind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFind.Click

        Me.Cursor = Cursors.WaitCursor

        If Not CheckEmptyConditions() Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Cleared before the query so a cancel flag left from an earlier load does not suppress
        ' the no-rows message below.
        g_bolIsCancelLoadForm = False
        GEN_SQL()

        'Replace Column Fields name with Setting Label
        ChangedGridLabelName()

        ' The no-data message appears only when no error was shown, the grid is empty and the load
        ' was not cancelled.
        If Not m_bShowError Then
            If gv.RowCount = 0 Then
                If g_bolIsCancelLoadForm = True Then
                Else
                    XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If

        Me.Cursor = Cursors.Default

    End Sub

    Protected Sub ChangedGridLabelName()
        ' Report RP-GC04 keeps its raw column names; every other report relabels both gv and
        ' am_ResultGridView.
        Select Case m_strReportType
            Case "RP-GC04"
            Case Else
                ReplaceGridColumnNameWithLookupSettingLabel(objCompStruct, gv, tblColumnSettingField, Nothing, False, Common.LabelSettingSet.Both)
                ReplaceGridColumnNameWithLookupSettingLabel(objCompStruct, Me.am_ResultGridView, tblColumnSettingField, Nothing, False, Common.LabelSettingSet.Both)
        End Select
    End Sub

    Private Function CheckEmptyConditions() As Boolean
        ' False is the default, so each Exit Function reports failure; only reaching the end
        ' returns True.
        CheckEmptyConditions = False
        ' Date checks apply only when both date layout items are visible.
        If lycStartDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always And lycEndDate.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always Then
            If updStartDate.Text.Trim = String.Empty Or updEndDate.Text.Trim = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0015, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                updStartDate.SelectAll()
                updStartDate.Focus()
                Exit Function
            ElseIf CDate(updStartDate.Text.Trim) > CDate(updEndDate.Text.Trim) Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0008, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                updStartDate.SelectAll()
                updStartDate.Focus()
                Exit Function
            End If
        End If

        ' The day box is optional: an empty value skips the check, and any other value must pass
        ' IsInteger.
        If txtDay.Text.Trim <> String.Empty Then
            If Not IsInteger(txtDay.Text.Trim) Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_0058, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtDay.SelectAll()
                txtDay.Focus()
                Exit Function
            End If
        End If
        Return True
    End Function
End Class

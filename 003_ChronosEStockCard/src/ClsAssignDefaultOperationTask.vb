' Shows a modal dialog that asks the user to pick a default operation task for an IN or OUT
' operation and hands back the chosen code. The shared entry point creates the form and sets the
' operation before it loads. On load, the form fills a lookup with task descriptions and
' preselects the saved default for that operation. Accept stores the trimmed code, which the entry
' point then returns.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls

Partial Public Class ClsAssignDefaultOperationTask

    Public m_Operation As String
    Public m_ReturnOperationTask As String
    ''' <summary>
    ''' Starts as True so any close other than a valid Accept counts as cancelled.
    ''' </summary>
    Public m_Canceled As Boolean = True
    Public m_strOperationLabelName As String = String.Empty

    ''' <summary>
    ''' Returns Nothing when the user cancels or closes the dialog, because the result field is only
    ''' set in cmdAccept_Click. The field can still be read after Dispose since it is an ordinary
    ''' field.
    ''' </summary>
    Public Shared Function AssignDefaultOperationTask(ByVal Operation As String) As String
        Dim frm As New ClsAssignDefaultOperationTask
        frm.m_Operation = Operation
        frm.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        frm.ShowDialog()
        frm.Dispose()
        Return frm.m_ReturnOperationTask
    End Function

    Private ds_Details As New DataSet
    Private Sub ClsSetDefaultOperationTask_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Localize
        Common.ApplyDefaultSkin(Me)
        Dim Localize As New clsChronosLocalization(Me, False)
        Localize.Localize()

        'Add row(s), load task descriptions
        Call LoadData_OperationTasks()

        ' Operations other than "IN" and "OUT" get no preselection, and a blank saved setting is
        ' ignored.
        If m_Operation = "IN" Then
            If My.Settings.Default_IN_OPE.Trim <> String.Empty Then
                Me.OperationTaskLookup.EditValue = My.Settings.Default_IN_OPE
            End If
        ElseIf m_Operation = "OUT" Then
            If My.Settings.Default_OUT_OPE.Trim <> String.Empty Then
                Me.OperationTaskLookup.EditValue = My.Settings.Default_OUT_OPE
            End If
        End If

        Me.lblHeader.Text = My.Resources.Resources.String_FrmSetDefaultTxnTask_lblHeader2_Text & " " & m_Operation & " " & My.Resources.Resources.String_FrmSetDefaultTxnTask_lblHeader3_Text

        Me.OperationTaskLookup.Focus()
    End Sub

    Private Sub LoadData_OperationTasks()
        ds_Details = LookupSRTxnType(frmMainMenu.MySession.DefaultUserTSK, frmMainMenu.MySession.DefaultServerTSK, False, "")
        AddEmptyRowToTxnTaskDataset(ds_Details)

        ' Builds an empty table with the expected columns so the column removal and the binding to
        ' table 0 below still work when the lookup returns no tables.
        If ds_Details.Tables.Count = 0 Then
            ds_Details.Tables.Add()
            ds_Details.Tables(0).Columns.Add("OPERATION CODE")
            ds_Details.Tables(0).Columns.Add("DESCRIPTION")
            ds_Details.Tables(0).Columns.Add("COMBINED")
        End If

        'Remove the combined column used for txn task display
        ds_Details.Tables(0).Columns.Remove("COMBINED")

        'Bind data
        Me.OperationTaskLookup.Properties.DataSource = ds_Details.Tables(0)
        ' The user sees the description, while EditValue holds the operation code that is
        ' returned.
        Me.OperationTaskLookup.Properties.DisplayMember = "DESCRIPTION"
        Me.OperationTaskLookup.Properties.ValueMember = "OPERATION CODE"
        ' Must come after the DataSource is set, since it builds the lookup columns from the bound
        ' table.
        Me.OperationTaskLookup.Properties.PopulateColumns()

        'Set combobox width
        Call frmMainMenu.MySession.SetCmbBoxWidth(Me.OperationTaskLookup)
    End Sub

    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click
        ' Rejects a null or whitespace selection and keeps the dialog open.
        If Me.OperationTaskLookup.EditValue Is Nothing OrElse Me.OperationTaskLookup.EditValue.ToString.Trim = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_SET_DEFAULT_OP_TASK, My.Resources.Resources.Msg_Title_ERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            Exit Sub
        Else
            m_ReturnOperationTask = Me.OperationTaskLookup.EditValue.ToString.Trim
        End If

        m_Canceled = False
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub ClsAssignDefaultOperationTask_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Asks for focus again once the form is visible.
        Me.OperationTaskLookup.Focus()
    End Sub

    Private Sub OperationTaskLookup_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles OperationTaskLookup.KeyPress
        ' Chr(13) is the Enter key, which is turned into a Tab so focus moves to the next control.
        If CStr(e.KeyChar) = Chr(13) Then
            SendKeys.Send("{Tab}")
        End If
    End Sub

End Class

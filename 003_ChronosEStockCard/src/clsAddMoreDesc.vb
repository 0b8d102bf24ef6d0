''' <summary>
''' The "more description" box of a document line: a dialog that shows the line's current extra
''' description in a memo and returns the edited text, or Canceled when the user closes it
''' without OK.
''' </summary>
Public NotInheritable Class clsAddMoreDesc

    Private Sub New()
    End Sub

    Public Shared Function AddMoreDesc(ByVal input As clsResultAddMoreDesc) As clsResultAddMoreDesc
        Dim result As New clsResultAddMoreDesc
        If input IsNot Nothing Then result.strPreviousDesc = input.strPreviousDesc

        Using frm As New DevExpress.XtraEditors.XtraForm
            Dim memo As New DevExpress.XtraEditors.MemoEdit
            Dim cmdOK As New DevExpress.XtraEditors.SimpleButton
            Dim cmdCancel As New DevExpress.XtraEditors.SimpleButton
            frm.Text = "More Description"
            frm.StartPosition = FormStartPosition.CenterParent
            frm.ClientSize = New Size(400, 240)
            memo.Name = "memoMoreDesc"
            memo.Location = New Point(8, 8)
            memo.Size = New Size(384, 190)
            memo.EditValue = result.strPreviousDesc
            cmdOK.Name = "cmdOK"
            cmdOK.Text = "OK"
            cmdOK.DialogResult = DialogResult.OK
            cmdOK.Location = New Point(236, 206)
            cmdCancel.Name = "cmdCancel"
            cmdCancel.Text = "Cancel"
            cmdCancel.DialogResult = DialogResult.Cancel
            cmdCancel.Location = New Point(317, 206)
            frm.Controls.Add(memo)
            frm.Controls.Add(cmdOK)
            frm.Controls.Add(cmdCancel)
            frm.AcceptButton = cmdOK
            frm.CancelButton = cmdCancel

            If frm.ShowDialog() = DialogResult.OK Then
                result.Canceled = False
                result.strMoreDesc = Common.GetString(memo.EditValue)
            End If
        End Using
        Return result
    End Function

End Class

' Modal dialog that asks how to split a quantity and returns the choice as a clsSplitResult.
' ShowSplitQuestionBox shows the form, Load creates a fresh result, and only a validated OK click
' fills it in; any other close returns it still canceled.
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmSplitQuestionBox

    Dim currentResult As clsSplitResult = Nothing

    Public Shared Function ShowSplitQuestionBox() As clsSplitResult
        Dim vForm As New XtraFrmSplitQuestionBox
        vForm.WindowState = FormWindowState.Normal
        vForm.StartPosition = FormStartPosition.CenterScreen
        vForm.ShowDialog()
        ' Dispose releases the form's controls, but currentResult is a plain field, so reading it
        ' afterwards still works.
        vForm.Dispose()
        Return vForm.currentResult
    End Function

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Rejects zero and negative amounts before any split type is checked.
        If Common.GetDouble(txtVal.EditValue) <= 0 Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_MUST_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        ' Splitting equally needs a whole count, so a value such as 2.5 is refused here but
        ' allowed for a split by quantity.
        If RadioGroup1.EditValue.ToString = "SPLIT_EQUALLY_INTO" AndAlso Not Common.IsInteger(txtVal.Text) Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_INTEGER, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        currentResult.Canceled = False
        currentResult.SplitQty = Common.GetDouble(txtVal.EditValue)
        currentResult.SplitType = Common.GetString(RadioGroup1.EditValue)

        Me.Close()
    End Sub

    Private Sub XtraFrmSplitQuestionBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Common.ApplyDefaultSkin(Me)

        RadioGroup1.EditValue = "SPLIT_BY_QUANTITY"

        AddHandler txtVal.KeyPress, AddressOf Common.acceptNumericOnly

        currentResult = New clsSplitResult
    End Sub
End Class

Public Class clsSplitResult
    Public SplitType As String
    Public SplitQty As Double
    ''' <summary>
    ''' Stays True unless cmdOK_Click passes both checks.
    ''' </summary>
    Public Canceled As Boolean = True
End Class

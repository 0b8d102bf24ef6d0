' A modal dialog that asks the user for a new name for a location tab. The shared
' CallRenameTabDialog fills in the old name, shows the form and returns the result object that
' Load creates. Accept stores the trimmed new name and clears the canceled flag. Cancel or any
' other close leaves bCanceled at True.
Imports Chronos.Shared
Imports DevExpress.XtraEditors
Partial Public Class ClsRenameLocationTab

    ''' <summary>
    ''' Stays Nothing until the Load handler runs during ShowDialog.
    ''' </summary>
    Public m_returnResult As ClsResultRenameLocation = Nothing

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' RenameResult is only read for its old name. The caller gets back the new instance built in
    ''' Load, not the object passed in.
    ''' </summary>
    Public Shared Function CallRenameTabDialog(ByVal RenameResult As ClsResultRenameLocation) As ClsResultRenameLocation
        With New ClsRenameLocationTab
            'refresh, but in normal state
            .WindowState = FormWindowState.Normal
            .StartPosition = FormStartPosition.CenterScreen

            'set tab name
            .txtOldLocationTabName.Text = RenameResult.strOldLocationTabName
            .txtNewLocationTabName.Text = String.Empty

            'show dialog
            .ShowDialog()
            .Dispose()

            ' Reading the field after Dispose still works, because it is a plain reference held by
            ' the form object.
            Return .m_returnResult
        End With
    End Function

#Region "Button Click"

    Private Sub cmdAccept_Click(sender As System.Object, e As System.EventArgs) Handles cmdAccept.Click

        ' A name made only of spaces counts as empty, and the dialog stays open for another try.
        If Me.txtNewLocationTabName.Text.Trim = String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_SET_LOC_TAB_NAME_CANNOT_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtNewLocationTabName.Focus()
            Exit Sub
        End If
        Me.m_returnResult.strNewLocationTabName = Me.txtNewLocationTabName.Text.Trim
        Me.m_returnResult.bCanceled = False
        Me.Close()
    End Sub

#End Region

    ''' <summary>
    ''' Load fires inside ShowDialog, after CallRenameTabDialog has set txtOldLocationTabName, so
    ''' the old name is captured here.
    ''' </summary>
    Private Sub ClsRenameLocationTab_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        '' instantiate return result
        Me.m_returnResult = New ClsResultRenameLocation
        '' store old tab name
        Me.m_returnResult.strOldLocationTabName = Me.txtOldLocationTabName.Text.Trim
        '' localization
        Dim __clsChronosLocalization As New clsChronosLocalization(Me, False)
        __clsChronosLocalization.Localize()
        '' apply skin
        Common.ApplyDefaultSkin(Me)
    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

End Class

Public Class ClsResultRenameLocation
    Public strNewLocationTabName As String = String.Empty
    Public strOldLocationTabName As String = String.Empty
    ''' <summary>
    ''' Defaults to True so that closing without Accept reports a cancel.
    ''' </summary>
    Public bCanceled As Boolean = True
End Class

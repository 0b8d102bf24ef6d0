' A two-button dialog that skins itself and both buttons with the global skin name, then closes,
' leaving the clicked choice (Activate or FreeEdition) in m_result for the caller to read.
Imports DevExpress.XtraEditors
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Partial Public Class clsGeneralMessageBox
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Starts as FreeEdition, so closing without either button, such as with the window's close
    ''' box, reads as FreeEdition.
    ''' </summary>
    Public m_result As clsEnumGeneralMessageBox = clsEnumGeneralMessageBox.FreeEdition
    Private Sub clsGeneralMessagBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.LookAndFeel.SkinName = g_strSkinName
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        cmdFreeEdition.LookAndFeel.SkinName = g_strSkinName
        cmdFreeEdition.LookAndFeel.UseDefaultLookAndFeel = False
        cmdActivate.LookAndFeel.SkinName = g_strSkinName
        cmdActivate.LookAndFeel.UseDefaultLookAndFeel = False

        cmdFreeEdition.Focus()
    End Sub
    Private Sub cmdActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdActivate.Click
        m_result = clsEnumGeneralMessageBox.Activate
        Me.Close()
    End Sub
    Private Sub cmdFreeEdition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFreeEdition.Click
        m_result = clsEnumGeneralMessageBox.FreeEdition
        Me.Close()
    End Sub

    Private Sub clsGeneralMessageBox_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Repeats the Load-time focus, because during Load the form is not yet visible and Focus
        ' there may not take effect.
        cmdFreeEdition.Focus()
    End Sub
End Class

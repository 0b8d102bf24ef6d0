' Lets the user edit the destination database settings through a modal setup dialog, then shows
' the chosen server name on the button and logs in. The dialog edits the shared
' General.g_DestDbsetting object, so the button text and login always use whatever it left behind.
Option Strict On
Option Explicit On
Imports System.Data.SqlClient
Imports Microsoft.SqlServer.Management.Smo
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class XtraFrmMigration
    Inherits DevExpress.XtraEditors.XtraForm

    Public Delegate Sub UpdateRowStatusDelegated(ByVal RowID As Integer, _
                        ByVal ProcessStatus As String, _
                        ByVal FailedMessage As String)

    Private Delegate Sub InvokeDisableButton()
    Private Delegate Sub InvokeEnableButton()
    Private Delegate Sub InvokeXtraMessage(ByVal Value As String, ByVal errorFlag As Boolean)

    '變更按鈕狀態
    Private Sub btnDestServerConnection_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnDestServerConnection.ButtonClick
        '指定更新EStockCard3的DB
        General.g_DBInstanceName = "ESTOCKCARD3"

        ' The dialog gets the shared settings object itself, which is what later reads of
        ' SQLServerName see.
        Dim frmSourceDbSetting As New XtraFrmSetupforFirst(General.g_DestDbsetting)
        frmSourceDbSetting.LookAndFeel.SkinName = Me.LookAndFeel.SkinName
        frmSourceDbSetting.LookAndFeel.UseDefaultLookAndFeel = False
        frmSourceDbSetting.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        frmSourceDbSetting.WindowState = System.Windows.Forms.FormWindowState.Normal
        ' ShowDialog blocks, so the text update and login below wait until the dialog closes.
        frmSourceDbSetting.ShowDialog()

        frmSourceDbSetting.Dispose()
        frmSourceDbSetting = Nothing

        Me.btnDestServerConnection.Text = General.g_DestDbsetting.SQLServerName
        ' Login runs after every dialog close, whatever button closed it.
        General.g_DestDbsetting.LoginDB()
    End Sub

End Class

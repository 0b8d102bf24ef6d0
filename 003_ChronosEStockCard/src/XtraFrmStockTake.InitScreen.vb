' Sets up the stock-take screen and controls how it closes. InitScreen applies skins, layout and
' grid-column permissions and localization, then loads the transaction data and hides the grid
' group panel, showing a wait cursor throughout. The closing handler asks about unsaved edits only
' while the status is active or blank. The close button hands off to the main form's tab-close
' handler.
Imports System.Windows.Forms
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraNavBar
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports eStockCardCustomReport

Partial Public Class XtraFrmStockTake
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Variables "

    Public Property SQLFilter As String
#End Region

#Region " Methods & Functions"

    Private Sub XtraFrmStockTake_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs)
        '=== there are nothing to-do here
        '=== use X button (XtraTabControlMain_CloseButtonClick) of XtraTabControl to trigger the form close with confirmation
        '=== no need many level conrimation message
    End Sub

    ''' <summary>
    ''' The prompt appears only when the dataset has tables, the status label is active or empty,
    ''' and there are modified rows. Yes saves and keeps the form open if SaveData fails; Cancel
    ''' keeps it open; No closes and drops the edits.
    ''' </summary>
    Private Sub XtraFrmStockTake_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs)
        If dtStockTake.Tables.Count > 0 Then
            If lblStatusText.Text = My.Resources.String_FrmStockTake_lblStatusText_Active_Text OrElse lblStatusText.Text.Trim = String.Empty Then
                If dtStockTake.HasChanges(DataRowState.Modified) Then
                    ' The default button is Button2, which is No in a YesNoCancel box, so pressing
                    ' Enter discards the changes.
                    Dim dlgresult As System.Windows.Forms.DialogResult = XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_DISCARD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                    If dlgresult = Windows.Forms.DialogResult.Yes Then
                        If Not SaveData() Then
                            e.Cancel = True
                        End If
                    ElseIf dlgresult = Windows.Forms.DialogResult.Cancel Then
                        e.Cancel = True
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each step runs in order inside one Try. If any step throws, the rest are skipped and the
    ''' error is shown instead of being passed to the caller.
    ''' </summary>
    Public Sub InitScreen()
        Try
            Me.Cursor = Cursors.WaitCursor
            '=== Set skin name
            BarAndDockingController1.LookAndFeel.SkinName = g_strSkinName
            BarAndDockingController1.LookAndFeel.UseDefaultLookAndFeel = False
            '=== Apply skin color
            Call ApplyDefaultSkin(Me)
            Call setActiveBackColor(Me)
            Call ApplyDefaultSkinGridView(gvStockTake, gdStockTake, False, False)
            '=== Apply user permission control
            Dim blnResult As Boolean = ApplyLayoutPermission(LayoutControl1, strVerifyForm, CURRENT_USER.UserID, CURRENT_USERGROUP)
            '=== Localize Language
            If blnResult Then
                Dim objLocalization As New clsChronosLocalization(Me, True)
                objLocalization.Localize()
            Else
                Dim objLocalization As New clsChronosLocalization(Me, False)
                objLocalization.Localize()
            End If
            '\\ Apply user permission control for Grid Columns
            ApplyGridColumnPermission(gvStockTake, strVerifyForm, CURRENT_USER.UserID, CURRENT_USERGROUP)
            ' Each call to InitScreen attaches another KeyPress handler, so it is meant to run
            ' once per form instance.
            AddHandler txtNoSample.KeyPress, AddressOf txtNoSample_DigitsOnly
            '\\ Load Tran Data
            LoadTranData()

            '\\ Hides the Ungroup Panel 
            HideGridGroupPanel(gvStockTake, strVerifyForm, CURRENT_USER.UserID, CURRENT_USERGROUP)

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The cursor is reset here as well, so a failed setup does not leave the form showing
            ' the wait cursor.
            Me.Cursor = Cursors.Default
            XtraMessageBox.Show(LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
    End Sub


#End Region

#Region " Control Events "
    '=== Toolbox area
#Region " Menu 1"
    '=== Close button of this menu
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        ' The button routes through the main form's tab handler instead of calling Close directly.
        g_frmMain.XtraTabControlMain_CloseButtonClick(Me, e)
    End Sub

#End Region
#End Region

End Class

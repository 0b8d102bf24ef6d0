Imports System.Data
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports clsLangCap.clsLangCap
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.BandedGrid

Partial Public Class XtraFrmStockEdit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs only once the close has gone through, after FormClosing did not cancel it, so layouts
    ''' are not saved while the form stays open. The layouts and grids are keyed by user and company,
    ''' as InitScreen restores them; the dock panel by user and language, as its dock manager's Load does.
    ''' </summary>
    Private Sub XtraFrmStockEdit_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call LayoutSaver.SaveLayout(Me.lycMain, LayoutNames.sGridName_StockMain, gUser.UserID, g_strCurrCode)
        Call LayoutSaver.SaveLayout(Me.lycFilter, LayoutNames.sGridName_StockFilter, gUser.UserID, g_strCurrCode)
        Call LayoutSaver.SaveDockPanelLayout(Me.dpFilter, Me.Name, gUser.UserID, gLanguageID)
        Call LayoutSaver.SaveGridLayout(Me.gvStockEdit, sGridName_StockEdit, gUser.UserID, g_strCurrCode)
        Call LayoutSaver.SaveGridLayout(Me.gvSETxn, sGridName_StockEditTxn, gUser.UserID, g_strCurrCode)
    End Sub

    ''' <summary>
    ''' Asks about unsaved stock edits before the form closes. The form stays open when the user
    ''' cancels or when saving fails. Choosing No lets the close go ahead without saving.
    ''' </summary>
    Private Sub XtraFrmStockEdit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' With no data loaded there is nothing to lose, so the form closes without asking. Once
        ' any table is present, the next check reads Tables(1), so the set must then hold at least
        ' two tables.
        If Not IsNothing(SEData) AndAlso SEData.Tables.Count <> 0 Then
            If SEData.Tables(0).DataSet.HasChanges OrElse SEData.Tables(1).DataSet.HasChanges() Then

                Dim MsgRes As System.Windows.Forms.DialogResult

                ' Button2 is No, so pressing Enter at the prompt discards the edits and closes.
                MsgRes = DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_DISCARD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                ' Yes saves, Cancel keeps the form open, and No has no case, so the close proceeds
                ' and pending changes are dropped.
                Select Case MsgRes
                    Case System.Windows.Forms.DialogResult.Yes
                        ' A failed save keeps the form open, so the unsaved edits stay on screen
                        ' and are not lost.
                        If Not SE_Save() Then e.Cancel = True
                    Case System.Windows.Forms.DialogResult.Cancel
                        e.Cancel = True
                End Select
            End If
        End If
    End Sub

End Class

' When the user closes the form while the sales quotation has unsaved changes, it asks whether to
' save, discard or stay. It then closes the form's tab in the main window unless the form was
' opened from a report.
Imports Chronos.EStockCard.Options
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraReports.UI
Imports System.Data.Sql
Imports Chronos.EStockCard.BarcodeQRCode
Imports DevExpress.XtraEditors.DXErrorProvider
Imports System.Data.Common

Partial Public Class XtraFrmSalesQuotation
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Form Events"

    Private Sub XtraFrmSalesQuotation_FormClosed(ByVal c As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)

    End Sub
    Private Sub XtraFrmSalesQuotation_FormClosing(ByVal c As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)

        ' Closes not started by the user, such as an application shutdown, skip the prompt and the
        ' tab cleanup.
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub

        Dim result As DialogResult

        If m_dsSalesQuote IsNot Nothing AndAlso m_dsSalesQuote.HasChanges() Then
            ' Button2 is the default, so pressing Enter chooses No and discards the changes.
            result = XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_DISCARD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If result = System.Windows.Forms.DialogResult.Yes Then

                ' If saving fails, the form stays open so the edits are not lost.
                If Not IsSavedSalesQuote() Then
                    e.Cancel = True
                End If
            ElseIf result = System.Windows.Forms.DialogResult.No Then
                ' Attachments are removed only when the attachment table has pending changes.
                If m_dtAttachment IsNot Nothing AndAlso m_dtAttachment.GetChanges IsNot Nothing Then
                    RemoveAttachment(m_dtAttachment)
                End If
            ElseIf result = System.Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
            End If
        End If

        If m_CallFromReport Then
        Else
            ' The tab is closed only after the close has gone ahead.
            If e.Cancel = False Then GlobalModule.MainForm.TabManager.XtraTabControlMain_CloseButtonClick(Me, Nothing)
        End If
    End Sub

#End Region

End Class

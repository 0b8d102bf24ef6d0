' Asks the user to confirm an import of products, customers or suppliers against the record limit
' reported by DataSource, and shows and closes a modeless progress window.
' CheckProductImportRowLimit returns True only when that type is still under its limit and the
' user answers Yes; otherwise it returns False. ShowProgress and EndProgress share m_ProgressForm
' and must be called in that order.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmImport
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Set by ShowProgress and cleared by EndProgress; it is Nothing whenever no progress window is
    ''' open.
    ''' </summary>
    Private m_ProgressForm As XtrafrmProgress

#Region " Methods "

    ''' <summary>
    ''' An importType that matches none of the three cases shows no message and returns False.
    ''' </summary>
    Private Function CheckProductImportRowLimit(ByVal importType As String) As Boolean
        Dim isQualify As Boolean = False
        Dim intRecordCount As Integer = 0

        Select Case importType
            Case clsConstants.IMPORT_ITEM

                ' Under the limit, the prompt shows the remaining balance from
                ' GetProductLimitBalance and lets the user decide; at or over it, only an OK alert
                ' is shown.
                If DataSource.isProductExceedLimit = False Then

                    If XtraMessageBox.Show(LookAndFeel, Msg_TOOLS_IMPORT_ITEM_LIMIT1 & DataSource.GetProductLimitBalance & " " & My.Resources.Msg_TOOLS_IMPORT_ITEM_LIMIT2 & vbCrLf & My.Resources.Msg_TOOLS_IMPORT_ITEM_LIMIT3, My.Resources.Msg_Title_Alert, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then
                        isQualify = False
                    Else
                        isQualify = True
                    End If
                Else
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_EXCEED_LIMIT1 & "product" & My.Resources.Msg_TOOLS_IMPORT_ITEM_LIMIT2, My.Resources.Msg_Title_Critical, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    isQualify = False
                End If

            ' Same flow as the product case, using the customer limit and balance.
            Case clsConstants.IMPORT_CUSTOMER

                If DataSource.IsCustomerExceedLimit = False Then

                    If XtraMessageBox.Show(LookAndFeel, Msg_TOOLS_IMPORT_ITEM_LIMIT1 & DataSource.GetCustomerLimitBalance & " " & My.Resources.Msg_TOOLS_IMPORT_ITEM_LIMIT2 & vbCrLf & My.Resources.Msg_TOOLS_IMPORT_ITEM_LIMIT3, My.Resources.Msg_Title_Alert, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then
                        isQualify = False
                    Else
                        isQualify = True
                    End If

                Else

                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_EXCEED_LIMIT1 & "customer" & My.Resources.Msg_TOOLS_IMPORT_ITEM_LIMIT2, My.Resources.Msg_Title_Critical, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    isQualify = False
                End If

            ' Same flow as the product case, using the supplier limit and balance.
            Case clsConstants.IMPORT_SUPPLIER

                If DataSource.IsSupplierExceedLimit = False Then

                    If XtraMessageBox.Show(LookAndFeel, Msg_TOOLS_IMPORT_ITEM_LIMIT1 & DataSource.GetSupplierLimitBalance & " " & My.Resources.Msg_TOOLS_IMPORT_ITEM_LIMIT2 & vbCrLf & My.Resources.Msg_TOOLS_IMPORT_ITEM_LIMIT3, My.Resources.Msg_Title_Alert, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then
                        isQualify = False
                    Else
                        isQualify = True
                    End If

                Else
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_EXCEED_LIMIT1 & "supplier" & My.Resources.Msg_TOOLS_IMPORT_ITEM_LIMIT2, My.Resources.Msg_Title_Critical, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    isQualify = False
                End If

        End Select

        Return isQualify
    End Function

    ' ShowProgress
    ' Show the modeless form
    Protected Overridable Sub ShowProgress()

        ' Repaints this form first, so it is not left half drawn behind the new window.
        Me.Update()
        m_ProgressForm = New XtrafrmProgress(Me, False)

        ' Show keeps the window modeless, so the caller's code carries on while it is displayed;
        ' Refresh paints it at once.
        m_ProgressForm.Show()
        m_ProgressForm.Refresh()

    End Sub

    ' EndProgress
    ' End Progress
    Protected Overridable Sub EndProgress()

        ' Needs a prior ShowProgress, because m_ProgressForm is Nothing otherwise and Dispose
        ' would throw.
        m_ProgressForm.Dispose()
        m_ProgressForm = Nothing

    End Sub

#End Region

End Class

' Serves three handlers on the cash sales order form: one adds a longer description to the focused
' grid row, one moves the form into edit mode after a privilege check, and one loads the dock
' panel layout. They share form state (the grid view gv, m_ScreenMode) and the main form's
' privileges object, and pass the real work to helpers.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraBars
Imports DevExpress.XtraReports.Extensions

Partial Public Class XtraFrmCashSalesOrder
    Inherits DevExpress.XtraEditors.XtraForm


#Region "MoreDesc"

    Private Sub RepMoreDesc_Click(ByVal c As System.Object, ByVal e As System.EventArgs) Handles RepMoreDesc.Click
        ' Acts only when the focused row handle is valid, so clicking with no usable row does
        ' nothing.
        If gv.IsValidRowHandle(gv.FocusedRowHandle) = True Then
            Dim oRet As New clsResultAddMoreDesc
            ' The current cell text is handed to the dialog so it can start from it.
            oRet.strPreviousDesc = GetString(gv.GetRowCellValue(gv.FocusedRowHandle, EncryptedStrings.Decrypt(3043418)))
            oRet = clsAddMoreDesc.AddMoreDesc(oRet)
            ' A cancelled dialog leaves the row untouched.
            If oRet.Canceled = False Then
                gv.SetRowCellValue(gv.FocusedRowHandle, EncryptedStrings.Decrypt(3043438), oRet.strMoreDesc)
            End If
        End If
    End Sub

#End Region

#Region "EditDoc"
    Private Sub cmdEditDoc_Click(ByVal c As System.Object, ByVal e As System.EventArgs) Handles cmdEditDoc.Click
        ' Without the privilege the user only sees a message and the screen mode is not changed.
        If (frMain.oMasterPrivileges.IsPrivilegesCodeAllowed(EncryptedStrings.Decrypt(3043458))) = False Then
            XtraMessageBox.Show(LookAndFeel, EncryptedStrings.Decrypt(3043470), My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        m_ScreenMode = ScreenMode.Edit
        EnableControl(EncryptedStrings.Decrypt(3043580))
    End Sub
#End Region

#Region "SaveDockState"

    Private Sub DockManager1_Load(ByVal c As System.Object, ByVal e As System.EventArgs) Handles DockManager1.Load
        ' Passes the left dock panel, this form's name, the user ID and the right type to the main
        ' form's shared loader.
        frMain.DockManager_Load(DockPanelLeft, Me.Name, frMain.oMasterPrivileges.UserID, frMain.iRightType)
    End Sub

#End Region


End Class

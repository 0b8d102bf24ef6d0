Imports DevExpress.XtraEditors
Partial Public Class XtraFrmChooseProductEdition
    Inherits DevExpress.XtraEditors.XtraForm
    Dim isActivated As Boolean = False

    Private Sub XtraFrmChooseProductEdition_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Close() from Accept also reports UserClosing, but Accept sets isActivated first, so
        ' the notice is not shown then; the close is never cancelled.
        If e.CloseReason = CloseReason.UserClosing AndAlso Not isActivated Then
            XtraMessageBox.Show(LookAndFeel, "You need to choose the edition that fit to your need with eStockCard software.", My.Resources.Resources.Msg_Title_Info, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub

    Private Sub XtraFrmChooseProductEdition_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Common.ApplyDefaultSkin(Me)
        ctrlproductedition.InitScreen()
    End Sub

#Region "-DESIGNER VARIABLE DECLARATIONS-"
    Public Shared Sub CallChooseProductEdition()
        Dim chooseProductEdition As New XtraFrmChooseProductEdition()
        chooseProductEdition.StartPosition = FormStartPosition.CenterScreen
        chooseProductEdition.WindowState = FormWindowState.Normal
        ' ShowDialog does not dispose the form on close, hence the explicit Dispose.
        chooseProductEdition.ShowDialog()
        chooseProductEdition.Dispose()
        chooseProductEdition = Nothing
    End Sub

#End Region

    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click
        ' isActivated is set on every Accept; the edition is stored only when it differs from the saved one.
        isActivated = True
        If My.Settings.package_module <> Common.GetString(ctrlproductedition.lkProductEdition.EditValue) Then
            isActivated = True
            My.Settings.package_module = Common.GetString(ctrlproductedition.lkProductEdition.EditValue)
        End If
        ' Saved whether or not the edition changed.
        My.Settings.showProductEdition = True
        My.Settings.Save()
        Me.Close()
    End Sub
End Class

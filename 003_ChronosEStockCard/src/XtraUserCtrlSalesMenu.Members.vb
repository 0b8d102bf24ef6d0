' The session the sales start page opens screens and checks edition locks through.
Partial Public Class XtraUserCtrlSalesMenu
    Private ReadOnly Property gf_Scf_Cls As MainFormSession
        Get
            Return MainFormSession.Instance
        End Get
    End Property
End Class

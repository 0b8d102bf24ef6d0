' The session the operation start page opens screens and checks edition limits through.
Partial Public Class XtraUserCtrlOperationMenu
    Private ReadOnly Property _MainFrmHandler As MainFormSession
        Get
            Return MainFormSession.Instance
        End Get
    End Property
End Class

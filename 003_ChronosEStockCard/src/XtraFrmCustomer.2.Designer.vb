Partial Class XtraFrmCustomer
    Inherits DevExpress.XtraEditors.XtraForm

End Class

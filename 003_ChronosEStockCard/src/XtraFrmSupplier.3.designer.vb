Partial Class XtraFrmSupplier
    Inherits DevExpress.XtraEditors.XtraForm

End Class

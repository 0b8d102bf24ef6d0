Partial Class XtraFrmCustomer
    Inherits DevExpress.XtraEditors.XtraForm

    Private WithEvents sbCustomization As DevExpress.XtraEditors.SimpleButton
End Class

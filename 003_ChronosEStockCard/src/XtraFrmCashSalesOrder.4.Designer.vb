Partial Class XtraFrmCashSalesOrder
    Inherits DevExpress.XtraEditors.XtraForm

End Class

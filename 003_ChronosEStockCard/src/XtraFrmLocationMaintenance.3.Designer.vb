Partial Class XtraFrmLocationMaintenance
    Inherits DevExpress.XtraEditors.XtraForm

End Class

Partial Class XtraFrmSystemSetting
    Inherits DevExpress.XtraEditors.XtraForm

End Class

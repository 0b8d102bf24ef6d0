Partial Class XtraFrmSystemSetting
    Inherits DevExpress.XtraEditors.XtraForm

    Private WithEvents XtraTabPage6 As DevExpress.XtraTab.XtraTabPage
End Class

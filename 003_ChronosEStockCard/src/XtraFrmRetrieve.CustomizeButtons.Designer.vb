Partial Class XtraFrmRetrieve
    Inherits DevExpress.XtraEditors.XtraForm

    Private WithEvents btnCustomizeSearchInfo As DevExpress.XtraEditors.SimpleButton
    Private WithEvents btnCustomizeAddInfo As DevExpress.XtraEditors.SimpleButton
End Class

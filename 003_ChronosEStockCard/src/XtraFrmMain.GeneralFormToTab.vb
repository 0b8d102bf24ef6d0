''' <summary>
''' CallGeneralFormToTab, as the utilities tree opens a plain screen in a tab: the document designer
''' centre through CallRptDesign, the stock edit screen through CallStockEditToTabPage.
''' </summary>
Partial Public Class XtraFrmMain

    Private Sub CallGeneralFormToTab(ByRef frm As XtraFrmRptDesign, ByRef tp As DevExpress.XtraTab.XtraTabPage)
        CallRptDesign(frm, tp)
    End Sub

    Private Sub CallGeneralFormToTab(ByRef frm As XtraFrmStockEdit, ByRef tp As DevExpress.XtraTab.XtraTabPage)
        CallStockEditToTabPage(frm, tp)
    End Sub

End Class

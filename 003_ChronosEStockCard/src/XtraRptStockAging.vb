''' <summary>
''' The stock aging template the main window keeps a field for: the title over the heading and page
''' number of ReportDocument; its fields come from the layout saved in the document designer.
''' </summary>
Public Class XtraRptStockAging
    Inherits ReportDocument

    Public Sub New()
        MyBase.New("Stock Aging", New String() {}, New String() {})
    End Sub

End Class

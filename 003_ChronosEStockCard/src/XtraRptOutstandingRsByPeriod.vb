''' <summary>
''' The outstanding sales returns by period template the main window keeps a field for: the title over the heading and page
''' number of ReportDocument; its fields come from the layout saved in the document designer.
''' </summary>
Public Class XtraRptOutstandingRsByPeriod
    Inherits ReportDocument

    Public Sub New()
        MyBase.New("Outstanding Sales Returns by Period", New String() {}, New String() {})
    End Sub

End Class

''' <summary>
''' Holds advanced sales search criteria (order number, date range, customer, users, salesperson)
''' and the sales screen they target. Canceled starts True, so a new instance reads as canceled
''' until it is set False.
''' </summary>
Public Class clsResultAdvancedSearchSales

    Public SoNo As String = String.Empty
    Public TxnFromDate As Date
    Public TxnToDate As Date
    Public CustomerCode As String = String.Empty
    Public CustomerName As String = String.Empty
    Public ModifiedUser As String = String.Empty
    Public CreatorUser As String = String.Empty
    Public SalesPerson As String = String.Empty
    Public Canceled As Boolean
    Public FromScreen As XtraFrmMain.SalesModule = XtraFrmMain.SalesModule.ViewSalesOrder

    Public Sub New()
        Canceled = True
    End Sub

End Class

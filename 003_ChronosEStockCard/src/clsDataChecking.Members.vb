Partial Public Class clsDataChecking

    ''' <summary>Transaction types IsTxnDataIsCorrect checks ("1" to "6").</summary>
    Private NotInheritable Class AuditTrailConstant
        Public Const Txn_StockIn As String = "1"
        Public Const Txn_StockOut As String = "2"
        Public Const Txn_Purchase As String = "3"
        Public Const Txn_Sales As String = "4"
        Public Const Txn_PosTxnCMS As String = "5"
        Public Const Txn_StockTake As String = "6"
    End Class

    ' Captions of the stock check window for the stock-in, stock-out and purchase transactions.
    Private Const GCON_PCaption_StockIn As String = "Stock In"
    Private Const GCON_PCaption_StockOut As String = "Stock Out"
    Private Const GCON_PCaption_Purchase As String = "Purchase"

End Class

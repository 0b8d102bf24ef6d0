''' <summary>
''' The sales documents' type codes as the cash sale's reads, void and confirm match them
''' (strType), the picking list's type name for its revision viewer, and the customer columns the
''' ship-to-same-as-bill-to choice changes.
''' </summary>
Public NotInheritable Class SalesTxnType

    Private Sub New()
    End Sub

    ''' <summary>A cash sale: the screen's reads send "CashSalesOrder".</summary>
    Public Const CashSales As String = "CashSalesOrder"
    Public Const SalesOrder As String = DocType.SalesOrder
    ''' <summary>The picking list, as the revision viewer looks it up.</summary>
    Public Const Name As String = DocType.Picking

    Public Const Column_BillTo As String = "BillTo"
    Public Const Column_ShipTo As String = "ShipTo"
    Public Const Column_IsShipToSameAsBillTo As String = "ShipToSameAsBillTo"

End Class

''' <summary>Statuses a cash sale's revision goes through (IN_TXN_MASTERREV_CASHSALES.strStatus).</summary>
Public NotInheritable Class InTxnStatus

    Private Sub New()
    End Sub

    Public Const Confirm As String = "Confirm"
    Public Const Void As String = "Void"

End Class

''' <summary>
''' The sales return template: the return's columns as clsNewSalesReturn.GetTransactionMaster reads them (SaleRetMaster)
''' and its lines' columns (SaleRetDetail), which clsPreviewSetting binds as the master table and DetailReport's table.
''' </summary>
Public Class XtraRptSalesReturn
    Inherits ReportDocument

    Public Sub New()
        MyBase.New("Sales Return", _
                   New String() {"TxnNo"}, _
                   New String() {"Sono", "strItemCode", "strItemDesc", "DeliveredQty", "ReturnedQty", "UOM", "Reason", "Action"})
    End Sub

End Class

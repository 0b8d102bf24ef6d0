''' <summary>
''' The purchase payment template: the payment's columns as clsNewPurchasePayment.GetTransactionMaster reads them (its
''' revision master) and the lines' columns, which clsPreviewSetting binds as the master table and DetailReport's table.
''' </summary>
Public Class XtraRptPurchasePayment
    Inherits ReportDocument

    Public Sub New()
        MyBase.New("Purchase Payment", _
                   New String() {"PurchasePayNo", "TxnDate", "SuppCode", "SuppName", "BillTo", "Contact", "TelNo", "FaxNo", "BankName", "ChequeNo", "VoucherNo", "Currency", "Remark", "DueAmount", "LessCredit", "PaidAmount"}, _
                   New String() {"BillNo", "PurchaseBillTxnDate", "BillAmount", "PayAmount", "Balance"})
    End Sub

End Class

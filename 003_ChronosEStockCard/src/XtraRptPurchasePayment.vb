''' <summary>
''' The purchase payment template: the columns of purchase_payment_master and purchase_payment_detail (Report data set), which
''' clsPreviewSetting binds as the master table and DetailReport's table.
''' </summary>
Public Class XtraRptPurchasePayment
    Inherits ReportDocument

    Public Sub New()
        MyBase.New("Purchase Payment", _
                   New String() {"payment_no", "txn_datetime", "supp_code", "supp_name", "bill_to", "contact", "tel", "fax", "bank_name", "cheque_no", "voucher_no", "currency", "remark", "due_amount", "less_credit", "paid_amount"}, _
                   New String() {"bill_no", "bill_amount", "already_pay_amount", "pay_amount", "balance"})
    End Sub

End Class

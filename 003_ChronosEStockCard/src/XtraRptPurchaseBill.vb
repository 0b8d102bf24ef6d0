''' <summary>
''' The purchase bill template: the columns of purchase_bill_master and purchase_bill_detail (Report data set), which
''' clsPreviewSetting binds as the master table and DetailReport's table.
''' </summary>
Public Class XtraRptPurchaseBill
    Inherits ReportDocument

    Public Sub New()
        MyBase.New("Purchase Bill", _
                   New String() {"bill_no", "txn_datetime", "supp_code", "supp_name", "bill_to", "contact", "tel", "fax", "po_no", "pay_term", "currency", "remark", "delivery_charges", "net_amount", "paid_amount", "balance_amount"}, _
                   New String() {"po_no", "supp_inv_no", "supp_do_no", "invoice_date", "invoice_amount", "line_total", "bal_to_pay"})
    End Sub

End Class

''' <summary>
''' The purchase bill template: the columns of purchase_bill_master (Report data set) and its lines' columns as
''' clsPurchaseBill.GetTransactionDetail reads them (PurchaseBillRevRel), which clsPreviewSetting binds as the master table
''' and DetailReport's table.
''' </summary>
Public Class XtraRptPurchaseBill
    Inherits ReportDocument

    Public Sub New()
        MyBase.New("Purchase Bill", _
                   New String() {"bill_no", "txn_datetime", "supp_code", "supp_name", "bill_to", "contact", "tel", "fax", "po_no", "pay_term", "currency", "remark", "delivery_charges", "net_amount", "paid_amount", "balance_amount"}, _
                   New String() {"PONO", "SuppInvoice", "supp_do_no", "SuppInvoiceDate", "SuppInvoiceAmt", "LineTotal", "bal_to_pay"})
    End Sub

End Class

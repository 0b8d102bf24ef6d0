''' <summary>
''' The receive payment template: the columns of sales_received_master and sales_received_detail (SalesReportScheme data set), which
''' clsPreviewSetting binds as the master table and DetailReport's table.
''' </summary>
Public Class XtraRptSalesReceivePay
    Inherits ReportDocument

    Public Sub New()
        MyBase.New("Receive Payment", _
                   New String() {"receipt_no", "txn_datetime", "cust_code", "cust_name", "bill_to", "contact", "tel", "pay_type", "bank_name", "cheque_no", "currency", "remark", "due_amount", "less_credit", "receive_amount"}, _
                   New String() {"invoice_no", "invoice_date", "invoice_amount", "less_deposit", "due_amount", "receive_amount"})
    End Sub

End Class

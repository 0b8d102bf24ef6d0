''' <summary>
''' The invoice template: the columns of sales_invoice_master and sales_invoice_detail (SalesReportScheme data set), which
''' clsPreviewSetting binds as the master table and DetailReport's table.
''' </summary>
Public Class XtraRptInvoiceNo
    Inherits ReportDocument

    Public Sub New()
        MyBase.New("Invoice", _
                   New String() {"invoice_no", "invoice_date", "cust_code", "cust_name", "bill_to", "ship_to", "contact", "tel", "fax", "cust_po_no", "pay_term", "sales_rep", "currency", "remark", "delivery_charges", "less_deposit", "net_amount"}, _
                   New String() {"item_code", "item_desc", "qty", "uom", "unit_price", "discount", "tax_amount", "line_total"})
    End Sub

End Class

''' <summary>
''' The sales quotation template: the columns of sales_quote_master and sales_quote_detail (SalesReportScheme data set), which
''' clsPreviewSetting binds as the master table and DetailReport's table.
''' </summary>
Public Class XtraRptSalesQuotation
    Inherits ReportDocument

    Public Sub New()
        MyBase.New("Sales Quotation", _
                   New String() {"quote_no", "txn_datetime", "expiry_date", "cust_code", "cust_name", "bill_to", "ship_to", "contact", "tel", "fax", "cust_po_no", "pay_term", "sales_rep", "currency", "remark", "delivery_charges", "net_amount"}, _
                   New String() {"item_code", "item_desc", "qty", "uom", "item_price", "discount", "line_total"})
    End Sub

End Class

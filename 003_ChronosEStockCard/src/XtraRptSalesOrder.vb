''' <summary>
''' The sales order template: the columns of sales_order_master and sales_order_detail (SalesReportScheme data set), which
''' clsPreviewSetting binds as the master table and DetailReport's table.
''' </summary>
Public Class XtraRptSalesOrder
    Inherits ReportDocument

    Public Sub New()
        MyBase.New("Sales Order", _
                   New String() {"so_no", "txn_datetime", "request_delivery", "cust_code", "cust_name", "bill_to", "ship_to", "contact", "tel", "fax", "cust_po_no", "pay_term", "sales_rep", "currency", "remark", "delivery_charges", "less_deposit", "net_amount"}, _
                   New String() {"item_code", "item_desc", "qty", "uom", "item_price", "discount", "line_total"})
    End Sub

End Class

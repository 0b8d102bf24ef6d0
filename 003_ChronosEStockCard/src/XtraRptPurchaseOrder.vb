''' <summary>
''' The purchase order template: the columns of purchase_order_master and purchase_order_detail (Report data set), which
''' clsPreviewSetting binds as the master table and DetailReport's table.
''' </summary>
Public Class XtraRptPurchaseOrder
    Inherits ReportDocument

    Public Sub New()
        MyBase.New("Purchase Order", _
                   New String() {"po_no", "txn_datetime", "request_delivery", "supp_code", "supp_name", "bill_to", "ship_to", "contact", "tel", "fax", "pay_term", "ship_method", "ship_term", "currency", "remark", "delivery_charges", "net_amount"}, _
                   New String() {"item_code", "supp_item_code", "item_desc", "order_qty", "uom", "unit_price", "tax_amount", "line_total"})
    End Sub

End Class

''' <summary>
''' The delivery order template: the columns of sales_delivery_master and sales_delivery_detail (SalesReportScheme data set), which
''' clsPreviewSetting binds as the master table and DetailReport's table.
''' </summary>
Public Class XtraRptDeliveryOrder
    Inherits ReportDocument

    Public Sub New()
        MyBase.New("Delivery Order", _
                   New String() {"do_no", "txn_datetime", "delivery_date", "cust_code", "cust_name", "bill_to", "ship_to", "contact", "tel", "fax", "cust_po_no", "sales_rep", "remark"}, _
                   New String() {"item_code", "item_desc", "qty", "uom", "batch_no", "lot_no", "serial_no", "expiry_date"})
    End Sub

End Class

''' <summary>
''' The sales return template: the columns of sales_return_master and sales_return_detail (SalesReportScheme data set), which
''' clsPreviewSetting binds as the master table and DetailReport's table.
''' </summary>
Public Class XtraRptSalesReturn
    Inherits ReportDocument

    Public Sub New()
        MyBase.New("Sales Return", _
                   New String() {"so_return_no", "txn_datetime", "cust_code", "cust_name", "bill_to", "ship_to", "contact", "tel", "fax", "cust_po_no", "sales_rep", "remark"}, _
                   New String() {"so_no", "item_code", "item_desc", "delivered_qty", "returned_qty", "uom", "reason", "action"})
    End Sub

End Class

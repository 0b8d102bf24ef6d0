''' <summary>
''' The picking list template: the columns of sales_picking_master and sales_picking_detail (SalesReportScheme data set), which
''' clsPreviewSetting binds as the master table and DetailReport's table.
''' </summary>
Public Class XtraRptSalesPicking
    Inherits ReportDocument

    Public Sub New()
        MyBase.New("Picking List", _
                   New String() {"picking_no", "txn_datetime", "cust_code", "cust_name", "ship_to", "contact", "tel", "pick_by", "priority", "remark"}, _
                   New String() {"so_no", "item_code", "item_desc", "required_qty", "required_uom", "lct_code", "total_pick_qty", "stock_uom"})
    End Sub

End Class

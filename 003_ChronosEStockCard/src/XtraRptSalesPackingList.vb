''' <summary>
''' The packing list template: the columns of sales_packing_master and sales_packing_detail (SalesReportScheme data set), which
''' clsPreviewSetting binds as the master table and DetailReport's table.
''' </summary>
Public Class XtraRptSalesPackingList
    Inherits ReportDocument

    Public Sub New()
        MyBase.New("Packing List", _
                   New String() {"packing_no", "txn_datetime", "cust_code", "cust_name", "ship_to", "contact", "tel", "pack_by", "priority", "remark"}, _
                   New String() {"package_no", "item_code", "item_desc", "required_qty", "uom", "weight", "dimension"})
    End Sub

End Class

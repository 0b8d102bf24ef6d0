''' <summary>
''' The shipping list template: the columns of sales_shipping_master and sales_shipping_detail (SalesReportScheme data set), which
''' clsPreviewSetting binds as the master table and DetailReport's table.
''' </summary>
Public Class XtraRptShipList
    Inherits ReportDocument

    Public Sub New()
        MyBase.New("Shipping List", _
                   New String() {"shipping_no", "txn_datetime", "cust_code", "cust_name", "ship_to", "contact", "tel", "ship_by", "priority", "remark"}, _
                   New String() {"package_no", "ref_no", "ship_method", "truck_no", "driver_name", "tracking_no", "shipped_date"})
    End Sub

End Class

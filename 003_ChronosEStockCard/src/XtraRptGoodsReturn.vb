''' <summary>
''' The goods return template: the columns of goods_return_master and goods_return_detail (Report data set), which
''' clsPreviewSetting binds as the master table and DetailReport's table.
''' </summary>
Public Class XtraRptGoodsReturn
    Inherits ReportDocument

    Public Sub New()
        MyBase.New("Goods Return", _
                   New String() {"g_return_no", "txn_datetime", "supp_code", "supp_name", "bill_to", "ship_to", "contact", "tel", "fax", "remark"}, _
                   New String() {"grn_no", "po_no", "item_code", "item_desc", "received_qty", "received_uom", "returned_qty", "returned_uom", "reason"})
    End Sub

End Class

''' <summary>
''' The goods receiving template: the columns of goods_receiving_master and goods_receiving_detail (Report data set), which
''' clsPreviewSetting binds as the master table and DetailReport's table.
''' </summary>
Public Class XtraRptGoodsReceiving
    Inherits ReportDocument

    Public Sub New()
        MyBase.New("Goods Receiving", _
                   New String() {"grn_no", "txn_datetime", "supp_code", "supp_name", "bill_to", "ship_to", "contact", "tel", "fax", "supp_do_no", "supp_inv_no", "receive_by", "remark"}, _
                   New String() {"po_no", "item_code", "item_desc", "purchase_qty", "purchase_uom", "received_qty", "received_uom", "lct_code", "batch_no", "expiry_date"})
    End Sub

End Class

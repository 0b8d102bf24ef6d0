' The keys the purchase start page's count tiles open their screens with: a non-empty key makes
' the screen open on the outstanding document instead of the browse list.
Partial Public Class XtraUserCtrlPurchaseMenu

    Private NotInheritable Class clsOpCommon
        ''' <summary>Purchase orders still to be confirmed (stock to be added).</summary>
        Public Const eStockMoveAddReduct As String = "AddReduct"
        ''' <summary>Orders still to be received.</summary>
        Public Const eStockMoveGoodsReceive As String = "GoodsReceive"
    End Class

End Class

' The edition limits the upgrade rebuilds after an activation, and the buy page.
Partial Public Class XtraFrmUpgrade

    Private Property fRefSecondPlugin As ProductEditionLimitControl
        Get
            Return g_ProductArray
        End Get
        Set(ByVal value As ProductEditionLimitControl)
            g_ProductArray = value
        End Set
    End Property

    Private ReadOnly Property eStockCardWebLink As String
        Get
            Return g_BUY_URL
        End Get
    End Property

End Class

''' <summary>
''' The fields of a sales order line as the order screen's grid names its columns.
''' </summary>
Public NotInheritable Class clsNewSalesOrderDetails

    Private Sub New()
    End Sub

    Public Enum Fields
        ItemCode
        ItemUOM
        ItemMoreDesc
        Qty
        Price
        PriceInclusive
        UnitDiscPercent
        UnitDiscAmt
        DiscPercent
        DiscAmt
        TaxCode
        Remark
        Cmd
    End Enum

End Class

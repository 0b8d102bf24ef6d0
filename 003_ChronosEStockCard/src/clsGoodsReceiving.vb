''' <summary>
''' The goods receiving class under the name the goods return screen reads its column names by; it
''' is the goods receiving class itself (clsNewGoodsReceiving).
''' </summary>
Public Class clsGoodsReceiving
    Inherits clsNewGoodsReceiving

    Public Sub New(ByRef dbSet As DBsetting)
        MyBase.New(dbSet)
    End Sub

End Class

''' <summary>
''' The goods return class under the name the goods return screen reads its column names by; it is
''' the goods return class itself (clsNewGoodsReturn).
''' </summary>
Public Class clsGoodsReturn
    Inherits clsNewGoodsReturn

    Public Sub New(ByRef dbSet As DBsetting)
        MyBase.New(dbSet)
    End Sub

End Class

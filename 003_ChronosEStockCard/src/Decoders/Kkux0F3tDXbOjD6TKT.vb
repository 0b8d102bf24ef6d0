' Stands in for the product's string-protection decoder Kkux0F3tDXbOjD6TKT: the string tables it reads are
' not in the repository. It decodes nothing: each call returns the number it is given, as text.

Friend Class Kkux0F3tDXbOjD6TKT
    Friend Class V1VjBBHE9jponQ1mOW
        Friend Shared Function cV8pjxMN6(ByVal id As Integer) As String
            Return CStr(id)
        End Function
    End Class
End Class

' The same decoder where the code names it from the global namespace.
Namespace Global

    Friend Class Kkux0F3tDXbOjD6TKT
        Inherits Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT
    End Class

End Namespace

' Stands in for the product's string-protection decoder EncodedStrings: the string tables it reads are
' not in the repository. It decodes nothing: each call returns the number it is given, as text.

Friend Class EncodedStrings
    Friend Shared Function Lookup(ByVal id As Integer) As String
        Return CStr(id)
    End Function
    Friend Shared Function Decode(ByVal id As Integer) As String
        Return CStr(id)
    End Function
    Friend Class Store
        Friend Shared Function GetString(ByVal id As Integer) As String
            Return CStr(id)
        End Function
    End Class
    Friend Class StringTable
        Friend Shared Function GetString(ByVal id As Integer) As String
            Return CStr(id)
        End Function
    End Class
    Friend Class Decoder
        Friend Shared Function GetString(ByVal id As Integer) As String
            Return CStr(id)
        End Function
    End Class
End Class

' The same decoder where the code names it from the global namespace.
Namespace Global

    Friend Class EncodedStrings
        Inherits Global.Chronos.EStockCard.EncodedStrings
    End Class

End Namespace

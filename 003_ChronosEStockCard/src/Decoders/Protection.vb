' Stands in for the product's string-protection decoder Protection: the string tables it reads are
' not in the repository. It decodes nothing: each call returns the number it is given, as text.

Friend Class Protection
    Friend Class StringTable
        Friend Shared Function Lookup(ByVal id As Integer) As String
            Return CStr(id)
        End Function
    End Class
    Friend Class StringDecoder
        Friend Shared Function Decode(ByVal id As Integer) As String
            Return CStr(id)
        End Function
        Friend Shared Function GetString(ByVal id As Integer) As String
            Return CStr(id)
        End Function
    End Class
End Class

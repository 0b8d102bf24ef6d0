' Stands in for the product's string-protection decoder StringStore: the string tables it reads are
' not in the repository. It decodes nothing: each call returns the number it is given, as text.

Friend Class StringStore
    Friend Class Decoder
        Friend Shared Function GetText(ByVal id As Integer) As String
            Return CStr(id)
        End Function
    End Class
End Class

' Stands in for the product's string-protection decoder StringEncoding: the string tables it reads are
' not in the repository. It decodes nothing: each call returns the number it is given, as text.

Namespace Global

    Friend Class StringEncoding
        Friend Class StringDecoder
            Friend Shared Function Decode(ByVal id As Integer) As String
                Return CStr(id)
            End Function
        End Class
        Friend Class EncodedStrings
            Friend Shared Function GetString(ByVal id As Integer) As String
                Return CStr(id)
            End Function
        End Class
    End Class

End Namespace

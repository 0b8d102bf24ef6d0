' Stands in for the product's string-protection decoder StringEncryption: the string tables it reads are
' not in the repository. It decodes nothing: each call returns the number it is given, as text.

Namespace Global

    Friend Class StringEncryption
        Friend Class StringDecryptor
            Friend Shared Function Decrypt(ByVal id As Integer) As String
                Return CStr(id)
            End Function
        End Class
    End Class

End Namespace

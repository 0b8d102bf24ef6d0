' Stands in for the product's string-protection decoder EncryptedStrings: the string tables it reads are
' not in the repository. It decodes nothing: each call returns the number it is given, as text.

Friend Class EncryptedStrings
    Friend Shared Function Decrypt(ByVal id As Integer) As String
        Return CStr(id)
    End Function
    Friend Shared Function GetString(ByVal id As Integer) As String
        Return CStr(id)
    End Function
End Class

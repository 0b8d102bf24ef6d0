' Stands in for the product's string-protection decoder MagicStringEnum (the additional-field
' setup screen reads its column names and SQL through it): the string table it reads is not in
' the repository. It decodes nothing: each call returns the number it is given, as text.

Friend NotInheritable Class MagicStringEnum
    Friend Shared Function GetMagicString(ByVal id As Integer) As String
        Return CStr(id)
    End Function
End Class

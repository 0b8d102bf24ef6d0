' Stands in for the product's string-protection decoder StringResources: the string tables it reads are
' not in the repository. It decodes nothing: each call returns the number it is given, as text.

Friend Class StringResources
    Friend Class Decoder
        Friend Shared Function GetString(ByVal id As Integer) As String
            Return CStr(id)
        End Function
    End Class
    ' A name given in place of its text: returns the name.
    Friend Shared ReadOnly Property CompanyProfileID() As String
        Get
            Return "CompanyProfileID"
        End Get
    End Property
End Class

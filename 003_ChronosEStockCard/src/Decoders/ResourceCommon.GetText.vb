' Stands in for the product's string-protection decoder ResourceCommon.GetText (the price screen's
' table, column and screen names): the strings it reads are not in the repository. It decodes
' nothing: each call returns the number it is given, as text.

Partial Public Class ResourceCommon
    Public Shared Function GetText(ByVal id As Integer, ByVal db As DBsetting) As String
        Return CStr(id)
    End Function
End Class

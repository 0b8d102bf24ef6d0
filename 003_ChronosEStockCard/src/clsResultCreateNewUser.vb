''' <summary>
''' Holds a user ID and success flag, starting empty and False.
''' </summary>
Public Class clsResultCreateNewUser
    Public strUserID As String
    Public bOK As Boolean
    Sub New()
        strUserID = String.Empty
        bOK = False
    End Sub

End Class

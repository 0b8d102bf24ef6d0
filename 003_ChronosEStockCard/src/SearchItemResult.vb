''' <summary>
''' Plain data holder: a status flag that starts False, an item code list, and two strings.
''' </summary>
Public Class SearchItemResult
    Public bStatus As Boolean = False
    Public arrItemCode As New ArrayList
    Public strWhereClause As String = ""
    Public strItemDisplay As String = ""

End Class

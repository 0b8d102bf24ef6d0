''' <summary>
''' Holds a result as a cancel flag, true by default, and two description strings that start empty.
''' </summary>
Public Class clsResultAddMoreDesc
    Public Canceled As Boolean = True
    Public strMoreDesc As String = String.Empty
    Public strPreviousDesc As String = String.Empty
End Class

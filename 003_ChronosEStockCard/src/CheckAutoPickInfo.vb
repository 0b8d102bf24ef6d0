' Plain field bundle with no behaviour: a company ID, one strSoNO string and an arrSoNO Hashtable.
Imports System.Collections

Public Class CheckAutoPickInfo

    Public strSoNO As String = String.Empty
    Public intCompanyID As Integer
    Public arrSoNO As New Hashtable

End Class

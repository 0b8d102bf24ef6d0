''' <summary>
''' Carries transaction type, revision number, company and print status into and out of the print
''' dialog.
''' </summary>
Public Class ClsPrintingOptionsInfo
    Public Type As String
    Public RevNo As String
    Public CompanyID As Integer
    Public PrintStatus As Integer
End Class

''' <summary>
''' Holds purchase search values in public fields, with strings starting empty, both dates at
''' DateTime's default, and Canceled starting True.
''' </summary>
Public Class clsResultAdvancedSearchPurchase
    Public PONO As String = String.Empty
    Public TxnFromDate As DateTime
    Public TxnToDate As DateTime
    Public SupplierCode As String = String.Empty
    Public SupplierName As String = String.Empty
    Public ModifiedUser As String = String.Empty
    Public CreatorUser As String = String.Empty
    Public Canceled As Boolean = True
End Class

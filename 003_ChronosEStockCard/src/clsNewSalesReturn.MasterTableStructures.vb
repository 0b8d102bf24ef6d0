' Declares plain data holders nested in clsNewSalesReturn: a detail-row class whose fields start
' at empty text or zero, and two structures of transaction keys. None of these types has methods.
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports eStockCardCustomReport

Partial Public Class clsNewSalesReturn
#Region "Parameter And Class"
    Partial Public Class SalesReturnRevRelDetailTable
        ''' <summary>
        ''' As a class, each instance is shared by reference, and every field gets its initial value
        ''' when the instance is constructed.
        ''' </summary>
        Public strTxnNo As String = String.Empty
        Public strTxnType As String = String.Empty
        Public strItemCode As String = String.Empty
        Public strItemDesc As String = String.Empty
        Public SerialNo As String = String.Empty
        Public DeliveredQty As Double = 0
        Public UOM As String = String.Empty
        Public ReturnedQty As Double = 0
        Public Action As String = String.Empty
        Public Reason As String = String.Empty
        Public strReserveCol1 As String = String.Empty
        Public strReserveCol2 As String = String.Empty
        Public strReserveCol3 As String = String.Empty
        Public strReserveCol4 As String = String.Empty
        Public strReserveCol5 As String = String.Empty
        Public strReserveCol6 As String = String.Empty
        Public BatchNo As String = String.Empty
        Public LotNo As String = String.Empty
        Public Packing As String = String.Empty
        Public WoNo As String = String.Empty
        Public ProdStage As String = String.Empty
        Public strLctCode As String = String.Empty
        Public StoredItemCode As String = String.Empty
        Public StoredItemUOM As String = String.Empty
        Public Sono As String = String.Empty
        ''' <summary>
        ''' Unlike the other numeric fields, this one starts at -1 rather than 0.
        ''' </summary>
        Public SotxnNo As Integer = -1
        Public GenSerialNo As String = String.Empty
        Public StoreQty As Double = 0
        Public MoreDesc As String = String.Empty
    End Class
    ''' <summary>
    ''' As a structure, it is copied on assignment, and its strings start as Nothing, not empty
    ''' text, because these fields have no initialisers.
    ''' </summary>
    Public Structure GetTxnCriteria
        Public strSOReturnNo As String
        Public strSONO As String
        Public intRevTxnNo As Integer
        Public strType As String
    End Structure
    ''' <summary>
    ''' Fields here are likewise Nothing or 0 until they are set.
    ''' </summary>
    Public Structure SalesReturnMasterTable
        Public strTxnNo As String
        Public intCompanyID As Integer
        Public intRevTxnNo As Integer
    End Structure


#End Region

End Class

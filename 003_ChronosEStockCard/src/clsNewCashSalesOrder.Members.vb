''' <summary>
''' Members the cash sale's business class uses and does not declare: its table and column names,
''' the numbering of a new cash sale, and the company, user and decimals its stock issue runs with.
''' </summary>
Partial Public Class clsNewCashSalesOrder

#Region "Tables and columns"
    Private NotInheritable Class DBTableRev
        Public Const CashSales As String = "IN_TXN_MASTERREV_CASHSALES"
        Public Const Detail As String = "IN_TXN_DETAILREV_CASHSALES"
        Public Const TxnCharges As String = "IN_TXN_CHARGESREV_CASHSALES"
    End Class
    Private NotInheritable Class DBTableMaster
        ''' <summary>Links between a source document and the document converted from it.</summary>
        Public Const Relations As String = "IN_TXN_RELATIONS"
    End Class
    Private NotInheritable Class SalesModuleMasterRevTable
        Public Const flintRevTxnNo As String = "intRevTxnNo"
    End Class
    Private NotInheritable Class SalesModuleDtlTable
        Public Const flstrItemCode As String = "strItemCode"
        Public Const flstrUOM As String = "strUOM"
        Public Const fldblQty As String = "dbQty"
    End Class
    ''' <summary>Columns of the allocation table sent to clsOUT.ProposedLocationAndSerialNo.</summary>
    Private NotInheritable Class SearchOutTableType
        Public Const TrackNo As String = "TrackNo"
        Public Const ItemCode As String = "ItemCode"
        Public Const SerialNo As String = "Del_SerialNo"
        Public Const UOM As String = "UOM"
        Public Const Qty As String = "Del_Qty"
        Public Const LocationCode As String = "LocationCode"
        Public Const LotNo As String = "LotNo"
        Public Const BatchNo As String = "BatchNo"
        Public Const StockPack As String = "StockPack"
        Public Const ExpiryDate As String = "ExpiryDate"
        Public Const ManufactureDate As String = "ManufactureDate"
        Public Const StockUOM As String = "StockUOM"
        Public Const Ratio As String = "Ratio"
    End Class
    ''' <summary>Reads of GetTransactionMaster / GetTransactionDetail besides the cash sale itself.</summary>
    Private NotInheritable Class TxnMasterType
        Public Const RevRelation As String = "RevRelation"
    End Class
    Private NotInheritable Class TxnTableType
        Public Const Detail As String = "Detail"
    End Class
    ''' <summary>Attachment rows still to be saved.</summary>
    Private NotInheritable Class DocRecStatus
        Public Const NewRec As String = "NEW"
    End Class
    ''' <summary>Status of a line no longer in the cash sale.</summary>
    Private NotInheritable Class ItemDetailStatus
        Public Const Closed As String = "Closed"
    End Class
#End Region

#Region "Numbering of a new cash sale"
    Private NotInheritable Class SeqTable
        Public Const Cash_Sales As String = "CashSales"
        Public Const Cash_Sales_Rev As String = "CashSalesRev"
    End Class
    ''' <summary>A new number is "CS-" and the sequence; numbers do not restart by month.</summary>
    Private Const piSequencePrefix As String = "CS"
    Private Const SeqSeparate As String = "-"
    Private Const piResetType As String = ""
    Private Const piResetTypeByMonth As String = "M"
    ''' <summary>Date in SQL text and in a number reset by month.</summary>
    Private Const PrintDateFormat As String = "yyyy-MM-dd"
#End Region

#Region "Company, user and decimals of the stock issue"
    Private ReadOnly Property piCompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property piCurrentUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property piDecimal As Integer
        Get
            Return g_DecimalPlace
        End Get
    End Property
    Private ReadOnly Property piPickStockBaseOnOrderNoFirst As Boolean
        Get
            Return clsNewSalesPicking.PickStockBaseOnOrderNoFirst
        End Get
    End Property
#End Region

End Class

''' <summary>
''' Members of the goods return class that its methods use and no piece declares: the kinds of
''' load, void and confirm the screen asks for, the numbering settings of a new return, the
''' attachment columns and the criteria of the stock-out a confirmed return posts.
''' </summary>
Partial Public Class clsNewGoodsReturn

#Region "Kinds of load, void and confirm"
    ''' <summary>
    ''' The screen loads a return's header, lines and attachments with one criteria object, and
    ''' voids and confirms it under the same document type; these name that type.
    ''' </summary>
    Public Const TransactionMaster As String = "GoodsReturn"
    Public Const TransactionDetail As String = "GoodsReturn"
    Public Const VoidingPayments As String = "GoodsReturn"
    ''' <summary>The return's custom fields, and the quantities reserved on its lines.</summary>
    Public Const CustomLoad As String = "GoodsReturnCustom"
    Public Const ReserveLoad As String = "GoodsReturnReserve"
    ''' <summary>Alias of the header and the custom-field columns read with CustomLoad.</summary>
    Private Const CustomSQLName As String = "t"
    Private Const CustomSQLName_ColName As String = "TxnNo"
#End Region

#Region "Columns the goods return screen reads"
    ''' <summary>Columns of a receipt in the list a return is made from.</summary>
    Public Enum LookupColName
        GRNNo
        GRNRevNo
        PONo
    End Enum
    ''' <summary>Columns of a return's header (and of the supplier read into it).</summary>
    Public Enum TableCol
        TxnNo
        RevNo
        TxnDate
        SupplierAttentionTo
        SupplierCurrency
    End Enum
#End Region

#Region "Numbering of a new return"
    ''' <summary>Number a return has until its first save.</summary>
    Public Const AutoNo As String = "New"
    Private Const GoodsReturnSeqName As String = "GRT"
    Private Const GoodsReturnRevSeqName As String = "GRTRevNo"
    ''' <summary>Prefix of a new return number (none when empty).</summary>
    Private Const CounterPreFix As String = "GRT"
    ''' <summary>Date a new return number ends with: none when empty, or fmtDefault.</summary>
    Private Const IncludeDate As String = ""
    Private Const fmtDefault As String = "Default"
    Private Const SeparatorFormat As String = "-"
    ''' <summary>Date text of the number and of the search criteria.</summary>
    Private Const FormatDateType As String = "yyyy-MM-dd"
#End Region

#Region "Attachments"
    ''' <summary>Columns of an attachment row; IsAttached holds the revision it was saved with.</summary>
    Private Const IsAttached As String = "IsAttached"
    Private Const NotAttached As String = ""
    Private Const AttachID As String = "AttachID"
    Private Const ColFILEPTH As String = "FilePath"
    Private Const ColFILENM2 As String = "FileName"
#End Region

#Region "Stock-out of a confirmed return"
    ''' <summary>The company database the stock-out criteria are read from.</summary>
    Private Shared ReadOnly Property MainDBSetting As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>Company whose stock-in fields give the stock-out criteria.</summary>
    Private Shared ReadOnly Property LookupINFieldName As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    ''' <summary>Columns of the additional stock retrieve table (clsStockRelease) and its values.</summary>
    Private NotInheritable Class enumStockRetrieval
        Public Const FieldName As String = "Fld1"
        Public Const OpenOperator As String = "Fld2"
        Public Const Value1 As String = "Fld3"
        Public Const OperationTask As String = "Fld4"
        Public Const OPERATION_SR_Invoice As String = "OPERATION_SR_Invoice"
    End Class

    Private NotInheritable Class [Operator]
        Public Const EqualsTo As String = "="
    End Class

    Private NotInheritable Class enumGoodsExchange
        Public Const GoodsReturn As String = "GRT"
    End Class

    ''' <summary>Decimals of the quantities posted.</summary>
    Private NotInheritable Class clsS2000Global
        Public Shared ReadOnly Property ItemDecimal As Integer
            Get
                Return g_DecimalPlace
            End Get
        End Property
    End Class
#End Region

End Class

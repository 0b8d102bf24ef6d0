''' <summary>
''' Members the sales order's pieces and callers use and no piece declares: table and column
''' names, date formats and the numbering settings of a new order.
''' </summary>
Partial Public Class clsNewSalesOrder

#Region "Names and settings the pieces use"
    ''' <summary>Schema prefixes of the order tables (the company database's default schema).</summary>
    Private Const gsDBPrefix As String = ""
    Private Const gsDBMainPrefix As String = ""
    ''' <summary>Date of a search criterion inside SQL text.</summary>
    Private Const PRINT_DATE_FORMAT As String = "yyyy-MM-dd"
    Private Const gb_DateFormat As String = "yyyy-MM-dd"
    Private NotInheritable Class session
        Public Const SQLdateFormat As String = "yyyy-MM-dd"
    End Class
    Private ReadOnly Property gb_sqlcmdtimeout As Integer
        Get
            Return g_CommandTimeout
        End Get
    End Property
    ''' <summary>Document types of the delivery and packing links.</summary>
    Private NotInheritable Class SalesType
        Public Const [DO] As String = "DO"
        Public Const PACKLIST As String = "PACKLIST"
    End Class
    ''' <summary>The two reads of GetTransaction* (strType): the header and the lines.</summary>
    Private Const TXN_MASTER_TABLE As String = "New"
    Private Const TXN_DETAIL_TABLE As String = "Detail"
    Private NotInheritable Class MastTableClassName
        Public Const TT03 As String = "SalesOrder"
        Public Const TD03 As String = "SalesOrderDetail"
    End Class
    Private NotInheritable Class TablesAbbrv
        Public Const TT03 As String = MastTableClassName.TT03
    End Class
    ''' <summary>A blank number asks Save for a new one from the sequences below.</summary>
    Private Const DEV_NO_doNotSetValueString As String = ""
    Private Const SEQ_TXN_NO_CODE As String = "SalesOrder"
    Private Const SEQ_REV_TXN_NO_CODE As String = "SalesOrderRev"
    ''' <summary>A new number is "SO-" and the sequence, without a date stamp.</summary>
    Private Const DEV_DELACT_txnNoPrefix As String = "SO"
    Private Const DEV_DELACT_SN_devider As String = "-"
    Private Const DEV_DELACT_appendTxnNoDateStamp As String = ""
    Private Const DEV_YES_valueString As String = "Y"
    Private Const DEV_DELACT_dateStampFormat As String = "yyyyMMdd"

    ''' <summary>Item codes as the stock lines key them (trimmed and quoted for a filter).</summary>
    Private NotInheritable Class Stock
        Public Shared Function GetItemKey(ByVal code As String) As String
            Return "'" & FixQuote(If(code, String.Empty).Trim) & "'"
        End Function
    End Class

    ''' <summary>Settings the outstanding-quantity function is called with.</summary>
    Private NotInheritable Class PublicVariable
        ''' <summary>Decimals the quantities are rounded to.</summary>
        Public Shared ReadOnly Property ep As Integer
            Get
                Return g_DecimalPlace
            End Get
        End Property
    End Class

    ''' <summary>The text with each quote doubled, for use inside an SQL string literal.</summary>
    Private Shared Function EscapeSQL(ByVal value As Object) As String
        Return FixQuote(value)
    End Function

    ''' <summary>Columns of the sales-in-charge lookup a new sales person is typed into.</summary>
    Public NotInheritable Class Fields
        Public Shared ReadOnly SalesPerson As String = "Description"
    End Class
#End Region

#Region "Columns of an order's header as the invoice reads it"
    Public Const TxnMaster As String = "TxnMaster"
    Public Const SO_NO As String = "SO_NO"
    Public Const Inv_NO As String = "Inv_NO"
    Public Const Status As String = "Status"
    Public Const Created_UTC As String = "Created_UTC"
    Public Const Invoice_Date As String = "Invoice_Date"
    Public Const CUST_CODE As String = "CUST_CODE"
    Public Const CUST_NAME As String = "CUST_NAME"
    Public Const CUST_PO As String = "CUST_PO"
    Public Const Attention As String = "Attention"
    Public Const BillTo As String = "BillTo"
    Public Const ShipSame As String = "ShipSame"
    Public Const TEL_No As String = "TEL_No"
    Public Const Fax_No As String = "Fax_No"
    Public Const PayTerm As String = "PayTerm"
    Public Const SalesRep As String = "SalesRep"
    Public Const CUR_CODE As String = "CUR_CODE"
    Public Const Tax_Code As String = "Tax_Code"
    Public Const Delivery_charges As String = "Delivery_charges"
    Public Const Deposit As String = "Deposit"
    Public Const NetAmount As String = "NetAmount"
    Public Const ReceiveAmount As String = "ReceiveAmount"
    Public Const TTL_TXN_TAX_AMT As String = "TTL_TXN_TAX_AMT"
    Public Const Remark As String = "Remark"
    Public Const CLOSED As String = "CLOSED"
    Public Const CANCELLED As String = "CANCELLED"
    Public Const UDF_CSTM_CHAR1 As String = "UDF_CSTM_CHAR1"
    Public Const UDF_CSTM_CHAR2 As String = "UDF_CSTM_CHAR2"
    Public Const UDF_CSTM_CHAR3 As String = "UDF_CSTM_CHAR3"
    Public Const UDF_CSTM_CHAR4 As String = "UDF_CSTM_CHAR4"
    Public Const UDF_CSTM_CHAR5 As String = "UDF_CSTM_CHAR5"
    Public Const UDF_CSTM_CHAR6 As String = "UDF_CSTM_CHAR6"
    Public Const UDF_CSTM_CHAR7 As String = "UDF_CSTM_CHAR7"
    Public Const UDF_CSTM_CHAR8 As String = "UDF_CSTM_CHAR8"
    Public Const UDF_CSTM_DATE1 As String = "UDF_CSTM_DATE1"
    Public Const UDF_CSTM_DATE2 As String = "UDF_CSTM_DATE2"
    Public Const UDF_CSTM_DEC1 As String = "UDF_CSTM_DEC1"
    Public Const UDF_CSTM_DEC2 As String = "UDF_CSTM_DEC2"
    Public Const UDF_CSTM_DEC3 As String = "UDF_CSTM_DEC3"
    Public Const UDF_CSTM_DEC4 As String = "UDF_CSTM_DEC4"
    Public Const UDF_CSTM_MEMO1 As String = "UDF_CSTM_MEMO1"
#End Region

End Class

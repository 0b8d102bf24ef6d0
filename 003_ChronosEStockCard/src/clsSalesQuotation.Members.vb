''' <summary>
''' Members of the sales quotation that its callers use and no piece declares.
''' </summary>
Partial Public Class clsSalesQuotation

    ''' <summary>Size of the revision and status parameters.</summary>
    Private Const gi_StatusLength As Integer = 20

    ''' <summary>Date of a search criterion inside SQL text.</summary>
    Private Const gc_SQLDateFormat As String = "yyyy-MM-dd"
    ''' <summary>
    ''' Date stamp a new quotation number ends with: none (empty), or a date format; the value
    ''' gc_GeneralDateFullTextFormat stamps the SQL date.
    ''' </summary>
    Private Const gc_GeneralDateFormat As String = ""
    Private Const gc_GeneralDateFullTextFormat As String = "FULL"
    ''' <summary>Prefix of a new quotation number.</summary>
    Private Const gc_TxnPrefix As String = "SQ"
    ''' <summary>Sequence the revisions' keys (intRevTxnNo) are drawn from, one of their own as each document's revisions have.</summary>
    Private Const gc_SalesQuoteRevSeq As String = "SalesQuotationRev"

    ''' <summary>Key of the quotation list's saved grid layout.</summary>
    Public Const FORMCAPTION As String = "XtraFrmSalesQuotation"

    ''' <summary>Columns of the quotation master (GetTransactionMaster) that a conversion resets.</summary>
    Public NotInheritable Class GetTxnColumn
        Public Const TxnNo As String = "strTxnNo"
        Public Const RevTxnNo As String = "strRevisionNo"
    End Class

End Class

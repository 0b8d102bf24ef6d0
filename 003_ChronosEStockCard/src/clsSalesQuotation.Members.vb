''' <summary>
''' Members of the sales quotation that its callers use and no piece declares.
''' </summary>
Partial Public Class clsSalesQuotation

    ''' <summary>Size of the revision and status parameters.</summary>
    Private Const gi_StatusLength As Integer = 20

    ''' <summary>Key of the quotation list's saved grid layout.</summary>
    Public Const FORMCAPTION As String = "XtraFrmSalesQuotation"

    ''' <summary>Columns of the quotation master (GetTransactionMaster) that a conversion resets.</summary>
    Public NotInheritable Class GetTxnColumn
        Public Const TxnNo As String = "strTxnNo"
        Public Const RevTxnNo As String = "strRevisionNo"
    End Class

End Class

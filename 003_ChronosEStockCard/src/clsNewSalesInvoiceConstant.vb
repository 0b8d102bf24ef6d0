''' <summary>
''' Names shared with the sales invoice: the order's type code for a conversion to an invoice
''' (the Case that clsNewSalesOrder.GetTransactionMasterConvertToInvoice matches) and the
''' invoice columns a picking header carries.
''' </summary>
Public NotInheritable Class clsNewSalesInvoiceConstant

    Public NotInheritable Class TCodes
        Public Const SalesOrder_Code As String = "CONVERT_TO_SALES_INVOICE"
    End Class

    Public NotInheritable Class Terms
        Public Const SORevNo As String = "SORevNo"
        Public Const DepositTermsCode As String = "DepositTermsCode"
    End Class

End Class

''' <summary>
''' Names of the sales invoice's scheme tables and columns (clsNewSalesInvoice's
''' FillSalesInvoiceMasterScheme and FillSalesInvoiceDetailScheme), the transaction type that
''' GetTransactionMasterToDeliveryOrder reads, and the source and posting values its query returns.
''' A column is named as its constant without the col_ prefix, as the invoice tables name it.
''' </summary>
Public NotInheritable Class clsNewTransaction

    Public NotInheritable Class Scheme_TableName
        Public Const tbl_Sales_Invoice_Master As String = "tblSales_Invoice_Master"
        Public Const tbl_Sales_Invoice_Detail As String = "tblSales_Invoice_Detail"
    End Class

    Public NotInheritable Class Scheme_Column
        Public Const col_active_ind As String = "active_ind"
        Public Const col_dblAmount As String = "dblAmount"
        Public Const col_dblCost As String = "dblCost"
        Public Const col_dblCurRate As String = "dblCurRate"
        Public Const col_dblDisAmt As String = "dblDisAmt"
        Public Const col_dblDisPer As String = "dblDisPer"
        Public Const col_dblDONO As String = "dblDONO"
        Public Const col_dblFgnTaxAmt As String = "dblFgnTaxAmt"
        Public Const col_dblQty As String = "dblQty"
        Public Const col_dblSalesTaxAmt As String = "dblSalesTaxAmt"
        Public Const col_dblServiceTaxAmt As String = "dblServiceTaxAmt"
        Public Const col_dblSST As String = "dblSST"
        Public Const col_dblSubTotal As String = "dblSubTotal"
        Public Const col_dblTaxAmt As String = "dblTaxAmt"
        Public Const col_dblTotalAmt As String = "dblTotalAmt"
        Public Const col_dblUnitPrice As String = "dblUnitPrice"
        Public Const col_dtmDate As String = "dtmDate"
        Public Const col_dtmExpiry As String = "dtmExpiry"
        Public Const col_dtmFrom As String = "dtmFrom"
        Public Const col_dtmTo As String = "dtmTo"
        Public Const col_intCompanyID As String = "intCompanyID"
        Public Const col_intRevTxnNo As String = "intRevTxnNo"
        Public Const col_intTxnNo As String = "intTxnNo"
        Public Const col_IsFOC As String = "IsFOC"
        Public Const col_IsFromSO As String = "IsFromSO"
        Public Const col_IsPosted As String = "IsPosted"
        Public Const col_NSIREF As String = "NSIREF"
        Public Const col_strAcnt As String = "strAcnt"
        Public Const col_strAttach As String = "strAttach"
        Public Const col_strCurrency As String = "strCurrency"
        Public Const col_strDesp As String = "strDesp"
        Public Const col_strDONO As String = "strDONO"
        Public Const col_strDORef As String = "strDORef"
        Public Const col_strInvoiceNo As String = "strInvoiceNo"
        Public Const col_strInvTxnNo As String = "strInvTxnNo"
        Public Const col_strLocation As String = "strLocation"
        Public Const col_strNote As String = "strNote"
        Public Const col_strProdCode As String = "strProdCode"
        Public Const col_strRemark As String = "strRemark"
        Public Const col_STRREV As String = "STRREV"
        Public Const col_strSKU As String = "strSKU"
        Public Const col_strSONO As String = "strSONO"
        Public Const col_strTaxCode As String = "strTaxCode"
        Public Const col_strTType As String = "strTType"
        Public Const col_strUOM As String = "strUOM"
    End Class

    Public NotInheritable Class TransactionType
        ''' <summary>A sales invoice converted into a delivery order.</summary>
        Public Const SalesInvoice As String = "SI"
    End Class

    ''' <summary>Where an invoice's lines came from (RefSource).</summary>
    Public NotInheritable Class Process_Source
        Public Const fromDO As String = "DO"
    End Class

    ''' <summary>IsPosted of an invoice not yet posted to the customer's account.</summary>
    Public NotInheritable Class IsPosted_Value
        Public Const NotPosted As String = "N"
    End Class

End Class

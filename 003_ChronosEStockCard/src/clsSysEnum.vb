''' <summary>
''' Names of the delivery order's scheme tables and columns (clsNewSalesDeliveryOrder's
''' FillSalesDeliveryOrderMasterScheme and FillSalesDeliveryOrderDetailScheme; the packing list
''' fills its delivery order lines through the same scheme) and the document type codes its Get
''' methods switch on. Each column is named as its constant.
''' </summary>
Public NotInheritable Class clsSysEnum

    ''' <summary>A delivery order (GetTransactionMaster/Detail of clsNewSalesDeliveryOrder).</summary>
    Public Const DocumentType_DO As String = "DO"
    ''' <summary>The sales order type clsNewSalesOrder.GetTransactionMasterConvertToInvoice matches.</summary>
    Public Const DocumentType_SO As String = clsNewSalesInvoiceConstant.TCodes.SalesOrder_Code

    ''' <summary>
    ''' Both values are table names in the scheme, so any reader that looks a table up by one of
    ''' these constants stops finding it if the string changes.
    ''' </summary>
    Public NotInheritable Class TableName
        Public Const SalesDeliveryOrderMaster As String = "SalesDeliveryOrderMaster"
        Public Const SalesDeliveryOrderDetail As String = "SalesDeliveryOrderDetail"
    End Class

    ''' <summary>
    ''' Seven of these names appear again in SalesDeliveryOrderDetailField with the same string:
    ''' intRevTxnNo, strCreateBy, strCurrencyCode, strDeptNo, strDoNo, strProjNo and strRefNo.
    ''' </summary>
    Public NotInheritable Class SalesDeliveryOrderMasterField
        Public Const blnIsTax As String = "blnIsTax"
        Public Const CustomerName As String = "CustomerName"
        Public Const dblExchangeRate As String = "dblExchangeRate"
        Public Const dtDoDate As String = "dtDoDate"
        Public Const dtDueDate As String = "dtDueDate"
        Public Const intAddressNo As String = "intAddressNo"
        Public Const intRevTxnNo As String = "intRevTxnNo"
        Public Const intSalesAgentNo As String = "intSalesAgentNo"
        Public Const intTermNo As String = "intTermNo"
        ''' <summary>
        ''' Some names carry no type prefix, such as this one, CustomerName, SaleAgentName,
        ''' TotalDOAmount, TotalDOAmountBaseCurrency and TxnExtStatus; they must still match the
        ''' scheme's column names exactly.
        ''' </summary>
        Public Const SaleAgentCommissionAmount As String = "SaleAgentCommissionAmount"
        Public Const SaleAgentName As String = "SaleAgentName"
        Public Const strCreateBy As String = "strCreateBy"
        Public Const strCurrencyCode As String = "strCurrencyCode"
        Public Const strCustCode As String = "strCustCode"
        Public Const strDeliverTo As String = "strDeliverTo"
        Public Const strDeliverToAttention As String = "strDeliverToAttention"
        Public Const strDeptNo As String = "strDeptNo"
        Public Const strDisplayTo As String = "strDisplayTo"
        Public Const strDoNo As String = "strDoNo"
        Public Const strGroupCode As String = "strGroupCode"
        Public Const strJournalNo As String = "strJournalNo"
        Public Const strProjNo As String = "strProjNo"
        Public Const strRefDocNo As String = "strRefDocNo"
        Public Const strRefNo As String = "strRefNo"
        Public Const strShipVia As String = "strShipVia"
        Public Const strSONO As String = "strSONO"
        Public Const strSpecialRemark1 As String = "strSpecialRemark1"
        Public Const strSpecialRemark2 As String = "strSpecialRemark2"
        Public Const strSpecialRemark3 As String = "strSpecialRemark3"
        Public Const strSpecialRemark4 As String = "strSpecialRemark4"
        Public Const strStatus As String = "strStatus"
        Public Const TotalDOAmount As String = "TotalDOAmount"
        Public Const TotalDOAmountBaseCurrency As String = "TotalDOAmountBaseCurrency"
        Public Const TxnExtStatus As String = "TxnExtStatus"
    End Class

    ''' <summary>
    ''' The names shared with the master fields hold identical strings here, so code that reads one
    ''' of them by name works on a row of either table.
    ''' </summary>
    Public NotInheritable Class SalesDeliveryOrderDetailField
        Public Const datGstEffectiveEndDate As String = "datGstEffectiveEndDate"
        Public Const datGstEffectiveStartDate As String = "datGstEffectiveStartDate"
        Public Const dblQty As String = "dblQty"
        Public Const dblTaxLocalAmount As String = "dblTaxLocalAmount"
        Public Const dblTaxPerc As String = "dblTaxPerc"
        Public Const intRevTxnNo As String = "intRevTxnNo"
        Public Const strCreateBy As String = "strCreateBy"
        Public Const strCurrencyCode As String = "strCurrencyCode"
        Public Const strDeptNo As String = "strDeptNo"
        Public Const strDescription As String = "strDescription"
        Public Const strDoNo As String = "strDoNo"
        Public Const strDrAccNo As String = "strDrAccNo"
        Public Const strItemNo As String = "strItemNo"
        Public Const strProjNo As String = "strProjNo"
        Public Const strRefNo As String = "strRefNo"
        Public Const strTaxCode As String = "strTaxCode"
        Public Const strUom As String = "strUom"
        ''' <summary>
        ''' SysGenDtlNo has no counterpart among the master fields.
        ''' </summary>
        Public Const SysGenDtlNo As String = "SysGenDtlNo"
    End Class

End Class

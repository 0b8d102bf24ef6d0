''' <summary>
''' Names of the picking list's scheme tables and columns (FillSalesPickingMasterScheme,
''' FillSalesPickingDetailScheme) and the type code of a picking converted to an invoice.
''' Each column is named as its constant.
''' </summary>
Public NotInheritable Class clsNewSalesPickingConstant

    ''' <summary>
    ''' Public Const values are copied into each calling assembly when it compiles, so a caller
    ''' using SalesPicking_Code keeps the old text until it is rebuilt.
    ''' </summary>
    Public NotInheritable Class TCodes
        ''' <summary>strType of GetTransactionMasterConvertToInvoice for a picking list.</summary>
        Public Const SalesPicking_Code As String = "CONVERT_TO_SALES_INVOICE"
    End Class

    ''' <summary>
    ''' Both table names and every column name sit in one flat list, so no constant here records
    ''' which table a column belongs to.
    ''' </summary>
    Public NotInheritable Class Terms
        ''' <summary>The picking header table; GetSalesPicking* fill the same name.</summary>
        Public Const Txn_Table As String = "tblSalesPicking"
        ''' <summary>The picking lines table; clsDataLookupThread reads it by this name.</summary>
        Public Const TxnDetail_Table As String = "tblSalesPickingDetail"

        ''' <summary>
        ''' Each value is the exact column name, so changing a value renames that column for every
        ''' user of the constant, while renaming a constant leaves the column as it was.
        ''' </summary>
        Public Const RevNo As String = "RevNo"
        ''' <summary>
        ''' The constant is spelled PicKingtNo but its value is "PickingNo"; code must use the
        ''' constant's spelling, and the column itself is PickingNo.
        ''' </summary>
        Public Const PicKingtNo As String = "PickingNo"
        Public Const SONO As String = "SONO"
        Public Const Term As String = "Term"
        Public Const ReceivedDate As String = "ReceivedDate"
        Public Const IsAllignPD As String = "IsAllignPD"
        Public Const SalesPerson As String = "SalesPerson"
        Public Const AccountCode As String = "AccountCode"
        Public Const AccountType As String = "AccountType"
        Public Const AccountName As String = "AccountName"
        Public Const Address As String = "Address"
        Public Const Phone As String = "Phone"
        Public Const Fax As String = "Fax"
        Public Const Email As String = "Email"
        Public Const ReferenceNo As String = "ReferenceNo"
        Public Const WarehouseCode As String = "WarehouseCode"
        Public Const DispatchMode As String = "DispatchMode"
        Public Const IsDepositSetup As String = "IsDepositSetup"
        Public Const DOProjectNo As String = "DOProjectNo"
        Public Const DOProjectName As String = "DOProjectName"
        Public Const DODeptNo As String = "DODeptNo"
        Public Const DODept As String = "DODept"
        Public Const TrackingNo As String = "TrackingNo"
        Public Const ContactPerson As String = "ContactPerson"
        Public Const DeliveryTo As String = "DeliveryTo"
        Public Const DeliveryDate As String = "DeliveryDate"
        Public Const PickingDate As String = "PickingDate"
        Public Const Total As String = "Total"
        Public Const TotalForeign As String = "TotalForeign"
        Public Const TaxAmt As String = "TaxAmt"
        Public Const TaxAmtForeign As String = "TaxAmtForeign"
        Public Const GrandTotal As String = "GrandTotal"

        ''' <summary>
        ''' A blank line starts this second block, but both blocks share one class scope, so every
        ''' constant name must stay unique across the two.
        ''' </summary>
        Public Const SeqNo As String = "SeqNo"
        Public Const Code As String = "Code"
        Public Const Description As String = "Description"
        Public Const LocationCode As String = "LocationCode"
        ''' <summary>
        ''' RefNo and ReferenceNo hold different values, so they name two separate columns and
        ''' cannot stand in for each other.
        ''' </summary>
        Public Const RefNo As String = "RefNo"
        Public Const OrderedQuantity As String = "OrderedQuantity"
        Public Const BackorderQuantity As String = "BackorderQuantity"
        Public Const UOM As String = "UOM"
        Public Const Quantity As String = "Quantity"
        Public Const QuantityBF As String = "QuantityBF"
        Public Const ShippedQuantity As String = "ShippedQuantity"
        Public Const TaxCode As String = "TaxCode"
        Public Const TaxType As String = "TaxType"
        Public Const TaxRate As String = "TaxRate"
        Public Const CurrencyCode As String = "CurrencyCode"
        Public Const BackOrder As String = "BackOrder"
        Public Const ServiceCharge As String = "ServiceCharge"
        Public Const ExchangeRate As String = "ExchangeRate"
        Public Const NetAmount As String = "NetAmount"
        Public Const UnitPrice As String = "UnitPrice"
        Public Const NetAmountForeign As String = "NetAmountForeign"
        Public Const SOTxnID As String = "SOTxnID"
        Public Const DOSONo As String = "DOSONo"
        Public Const ExpiryDate As String = "ExpiryDate"
        Public Const Amount As String = "Amount"
        ''' <summary>
        ''' DOTxnID and SOTxnID are distinct column names, and each lookup must use the one for the
        ''' column it reads.
        ''' </summary>
        Public Const DOTxnID As String = "DOTxnID"
    End Class

End Class

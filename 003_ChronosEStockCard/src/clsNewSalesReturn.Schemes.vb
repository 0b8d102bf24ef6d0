' Builds empty, row-less DataSet schemas for a sales return: one method creates the header table
' "tbInvoice" and the other creates the line table "tbInvoiceDetail" plus the batch table
' "tbInvoiceDetailBatches". Each method takes its DataSet ByRef and points the caller's variable
' at a fresh DataSet, so the two schemas live in separate DataSets and may be built in either
' order. No primary keys, constraints or DataRelations are declared, so nothing ties header, line
' and batch rows together beyond matching column values.
Imports System.Data.SqlClient

Partial Public Class clsNewSalesReturn
    ''' <summary>
    ''' FILL SALES RETURN SCHEME
    ''' </summary>
    ''' <remarks>تعتمد ملء مخطط فاتورة الاستلام</remarks>
    Public Shared Sub FillSalesReturnMasterScheme(ByRef ds As DataSet)
        ' Because ds is ByRef, the caller's variable ends up pointing at the new DataSet from the
        ' next line, and the caller loses its reference to whatever it passed in. The Nothing
        ' assignment is overwritten at once.
        ds = Nothing
        ds = New DataSet
        ' Every later line finds this table by its name, so renaming it means changing each
        ' lookup.
        ds.Tables.Add("tbInvoice")
        'COMMON COLUMNS REQUIRED FOR ALL PostingDocuments
        ds.Tables("tbInvoice").Columns.Add("ID") '0
        ds.Tables("tbInvoice").Columns.Add("CashDesk")
        ' DataType can only be changed while the column holds no data. Doing this after rows exist
        ' throws, so the type must be set here, before any filling.
        ds.Tables("tbInvoice").Columns("CashDesk").DataType = GetType(Int32)
        ds.Tables("tbInvoice").Columns.Add("CashDeskName")

        ds.Tables("tbInvoice").Columns("CashDeskName").DataType = GetType(String)
        'COMMON COLUMNS FOR ALL SALE PostingDocumentS
        ds.Tables("tbInvoice").Columns.Add("CustomerAccount")

        ' Columns left untyped, such as ShippingVehicle or OtherFees, store every assigned value
        ' as a string. Summing or comparing them needs an explicit conversion.
        ds.Tables("tbInvoice").Columns.Add("ShippingVehicle")
        ds.Tables("tbInvoice").Columns.Add("InvoiceDate")
        ds.Tables("tbInvoice").Columns("InvoiceDate").DataType = GetType(DateTime)
        ds.Tables("tbInvoice").Columns.Add("Posted")
        ds.Tables("tbInvoice").Columns("Posted").DataType = GetType(Boolean)
        ds.Tables("tbInvoice").Columns.Add("Delegate")
        ds.Tables("tbInvoice").Columns.Add("DelegateName")

        ds.Tables("tbInvoice").Columns.Add("barcode")
        ds.Tables("tbInvoice").Columns.Add("RemovedCode")

        ds.Tables("tbInvoice").Columns.Add("ExpiryDate")

        ds.Tables("tbInvoice").Columns.Add("OtherFees")
        ds.Tables("tbInvoice").Columns.Add("ExpensesFees")
        ds.Tables("tbInvoice").Columns.Add("CustomFees")
        ds.Tables("tbInvoice").Columns.Add("InvType")
        ds.Tables("tbInvoice").Columns.Add("CustomerType")
        ds.Tables("tbInvoice").Columns.Add("Remarks")
        ds.Tables("tbInvoice").Columns.Add("Flag1")
        ' Flag1 is the only column with a DefaultValue, so new rows get False here while every
        ' other column starts as DBNull.
        ds.Tables("tbInvoice").Columns("Flag1").DataType = GetType(Boolean)
        ds.Tables("tbInvoice").Columns("Flag1").DefaultValue = False

        ds.Tables("tbInvoice").Columns.Add("SPActive")

        ds.Tables("tbInvoice").Columns.Add("SPDocumentDetails")
        ds.Tables("tbInvoice").Columns.Add("ReturnedToClient")

        ds.Tables("tbInvoice").Columns.Add("ReturnedToClientCount")
        ds.Tables("tbInvoice").Columns.Add("ReturnedToClientDate")

        ds.Tables("tbInvoice").Columns.Add("InvoiceCurrency")

        ds.Tables("tbInvoice").Columns.Add("InvoiceCurrencyName")
        ds.Tables("tbInvoice").Columns.Add("ReturnReason")
        ds.Tables("tbInvoice").Columns.Add("ReturnType")
        ds.Tables("tbInvoice").Columns.Add("ReturnDate")
        ds.Tables("tbInvoice").Columns("ReturnDate").DataType = GetType(DateTime)
        ds.Tables("tbInvoice").Columns.Add("PostingDate")
        ds.Tables("tbInvoice").Columns("PostingDate").DataType = GetType(DateTime)
        ds.Tables("tbInvoice").Columns.Add("BuyingPrice")

        ' The BuyingPrice columns are typed Double so they can be used directly in arithmetic. The
        ' fee columns above remain strings.
        ds.Tables("tbInvoice").Columns("BuyingPrice").DataType = GetType(Double)
        ds.Tables("tbInvoice").Columns.Add("BuyingPriceS")
        ds.Tables("tbInvoice").Columns("BuyingPriceS").DataType = GetType(Double)

        ds.Tables("tbInvoice").Columns.Add("InvoiceBuyingPrice")
        ds.Tables("tbInvoice").Columns("InvoiceBuyingPrice").DataType = GetType(Double)

        ds.Tables("tbInvoice").Columns.Add("InvoiceBuyingPrice2")

        ds.Tables("tbInvoice").Columns("InvoiceBuyingPrice2").DataType = GetType(Double)
        ds.Tables("tbInvoice").Columns.Add("SPSource")
        ds.Tables("tbInvoice").Columns.Add("SourceDocument")

        ' The two-argument Add sets the type at creation, which has the same effect as the
        ' Add-then-DataType pattern used above.
        ds.Tables("tbInvoice").Columns.Add("TotalFees", GetType(Double))
        ds.Tables("tbInvoice").Columns.Add("TxnID")
        ' AdjustedPrice has no default, so a new row holds DBNull rather than False. Readers must
        ' check for DBNull before casting.
        ds.Tables("tbInvoice").Columns.Add("AdjustedPrice", GetType(Boolean))

    End Sub
    ''' <summary>
    ''' FILL SALES RETURN SCHEME
    ''' </summary>
    ''' <remarks>تعتمد ملء مخطط فاتورة الاستلام</remarks>
    Public Shared Sub FillSalesReturnDetailScheme(ByRef ds As DataSet)
        ' As in the master scheme, the caller's variable is rebound to a new DataSet, and anything
        ' it held is no longer reachable through it.
        ds = Nothing
        ds = New DataSet

        ds.Tables.Add("tbInvoiceDetail")
        ds.Tables("tbInvoiceDetail").Columns.Add("ID", GetType(Int32))
        ds.Tables("tbInvoiceDetail").Columns.Add("Document")
        ds.Tables("tbInvoiceDetail").Columns.Add("ItemCode")
        ds.Tables("tbInvoiceDetail").Columns.Add("ItemName")
        ds.Tables("tbInvoiceDetail").Columns.Add("DueDate", GetType(DateTime))
        ' Quantity is untyped (String), while BalanceQuantity and Free are Double. Arithmetic that
        ' mixes them needs a conversion first.
        ds.Tables("tbInvoiceDetail").Columns.Add("Quantity")
        ds.Tables("tbInvoiceDetail").Columns.Add("BalanceQuantity", GetType(Double))
        ds.Tables("tbInvoiceDetail").Columns.Add("Free", GetType(Double))
        ds.Tables("tbInvoiceDetail").Columns.Add("Batch")
        ' ExpiryDate and the later ExpireDate are both String columns, whereas DueDate,
        ' ProductionDate and ReturnDate are typed DateTime.
        ds.Tables("tbInvoiceDetail").Columns.Add("ExpiryDate")
        ds.Tables("tbInvoiceDetail").Columns.Add("ItemPrice")
        ds.Tables("tbInvoiceDetail").Columns.Add("PriceAfterVat")

        ds.Tables("tbInvoiceDetail").Columns.Add("Discount")
        ds.Tables("tbInvoiceDetail").Columns.Add("DiscountValue")
        ds.Tables("tbInvoiceDetail").Columns.Add("VAT")
        ds.Tables("tbInvoiceDetail").Columns.Add("SalePrice")
        ds.Tables("tbInvoiceDetail").Columns.Add("LineTotal")
        ds.Tables("tbInvoiceDetail").Columns.Add("LineTotalDiscount")
        ds.Tables("tbInvoiceDetail").Columns.Add("GrossWeight")
        ds.Tables("tbInvoiceDetail").Columns.Add("GrossUnit")
        ds.Tables("tbInvoiceDetail").Columns.Add("ProductionDate", GetType(DateTime))
        ds.Tables("tbInvoiceDetail").Columns.Add("ReturnDate", GetType(DateTime))

        ds.Tables("tbInvoiceDetail").Columns.Add("LineChargeable", GetType(Boolean))
        ds.Tables("tbInvoiceDetail").Columns.Add("Agreement", GetType(Boolean))

        ds.Tables("tbInvoiceDetail").Columns.Add("ToOrderDate", GetType(DateTime))

        ds.Tables("tbInvoiceDetail").Columns.Add("ArrivalDate", GetType(DateTime))
        ds.Tables("tbInvoiceDetail").Columns.Add("Grade")

        ds.Tables("tbInvoiceDetail").Columns.Add("ICount")
        ds.Tables("tbInvoiceDetail").Columns.Add("Item")
        ds.Tables("tbInvoiceDetail").Columns.Add("IStyle")
        ds.Tables("tbInvoiceDetail").Columns.Add("ExpireDate")
        ds.Tables("tbInvoiceDetail").Columns.Add("BackItem")
        ds.Tables("tbInvoiceDetail").Columns.Add("StoreTotal")
        ds.Tables("tbInvoiceDetail").Columns.Add("StoreTotalPrice")
        ds.Tables("tbInvoiceDetail").Columns.Add("Barcode")
        ds.Tables("tbInvoiceDetail").Columns.Add("ItemQuantity")

        ds.Tables("tbInvoiceDetail").Columns.Add("PackageSize", GetType(Double))

        ' The batch table sits in the same DataSet as the line table and shares the Document and
        ' ItemCode column names. No relation or constraint is declared between them.
        ds.Tables.Add("tbInvoiceDetailBatches")
        ds.Tables("tbInvoiceDetailBatches").Columns.Add("ID", GetType(Int32))
        ds.Tables("tbInvoiceDetailBatches").Columns.Add("Document")
        ds.Tables("tbInvoiceDetailBatches").Columns.Add("ItemCode")
        ds.Tables("tbInvoiceDetailBatches").Columns.Add("ItemName")
        ds.Tables("tbInvoiceDetailBatches").Columns.Add("Batch")
        ds.Tables("tbInvoiceDetailBatches").Columns.Add("ExpiryDate")
        ds.Tables("tbInvoiceDetailBatches").Columns.Add("Barcode")
        ds.Tables("tbInvoiceDetailBatches").Columns.Add("Store")
        ' Quantity is Double in this table but String in tbInvoiceDetail, so copying values
        ' between the two tables relies on conversion.
        ds.Tables("tbInvoiceDetailBatches").Columns.Add("Quantity", GetType(Double))
        ds.Tables("tbInvoiceDetailBatches").Columns.Add("ItemPrice")
        ds.Tables("tbInvoiceDetailBatches").Columns.Add("Discount")
        ds.Tables("tbInvoiceDetailBatches").Columns.Add("VAT")
        ds.Tables("tbInvoiceDetailBatches").Columns.Add("LineTotal")
        ds.Tables("tbInvoiceDetailBatches").Columns.Add("SerialNo")
        ds.Tables("tbInvoiceDetailBatches").Columns.Add("Notes")

    End Sub



End Class

''' <summary>
''' Names the packing list's queries and data sets use and no piece declares: its tables, their
''' columns, the transaction types its Get/Void/Confirm methods switch on, the statuses it writes
''' and the numbering of a new packing list.
''' The joins name the packing list DOP, its revisions DOR, the sales order SO and the customer
''' Debtor without declaring those aliases, while the saves name the same constants as tables; the
''' tables carry those names so both kinds of statement meet.
''' </summary>
Partial Public Class clsNewSalesPack

#Region "Tables"
    ''' <summary>The packing list: one row per packing number, From_Rev_No its latest revision.</summary>
    Public Const SalesPackingTBL As String = "DOP"
    ''' <summary>The revisions of a packing list (status, customer, reserve fields).</summary>
    Public Const SalesPackingRevRelTBL As String = "DOR"
    ''' <summary>The lines of a revision.</summary>
    Public Const SalesPackingDetailTBL As String = "Sales_SalesPackingDetail"
    ''' <summary>The files attached to a revision.</summary>
    Public Const SalesPackAttachTBL As String = "Sales_SalesPackingAttachment"
    ''' <summary>The sales order a packing list packs.</summary>
    Public Const SalesOrderTBL As String = "SO"
    ''' <summary>The customer.</summary>
    Public Const DebtorTBL As String = "Debtor"
    ''' <summary>Which document was converted into which (sales order, picking, packing, shipping).</summary>
    Public Const SalesRelationsTBL As String = "Sales_SalesRelations"

    Private NotInheritable Class clsCommon
        ''' <summary>The sales persons a revision names; a new name is added for the company.</summary>
        Public Const SaleRepTBL As String = "SalesRep"
    End Class

    ''' <summary>Custom (reserve) column captions of the revision viewer, and the alias they read from.</summary>
    Private Const SalesPacking_View_PackingRevision_Custom As String = "SalesPacking"
    Private NotInheritable Class ModuleConfigCode
        Public Const ConstSalesPacking As String = "DOR"
    End Class
#End Region

#Region "Result tables"
    Public Const SalesPackMasterTXN As String = "SalesPackMaster"
    Public Const SalesPackingDetailTXN As String = "SalesPackingDetail"
#End Region

#Region "Transaction types"
    ''' <summary>A packing list (numbering sequence, Get/Void/Confirm type).</summary>
    Public Const SalesPackingTXN As String = "SalesPacking"
    ''' <summary>The revision viewer's type.</summary>
    Public Const ViewPackRevisionTXN As String = "ViewPackRevision"
    Public Const ConvertIntoDeliveryOrder As String = "ConvertIntoDeliveryOrder"
    Public Const ConvertIntoShippingTXN As String = "DO"
    ''' <summary>A line packed from a picking list.</summary>
    Public Const SalesPickingTXN As String = "PK"
    ''' <summary>A line packed from a delivery order; also the PackRefType of every listed packing list.</summary>
    Public Const SalesDO_Type As String = "DO"
#End Region

#Region "Statuses"
    Public Const SOStatusVoid As String = "Void"
    Public Const SalesOrderConfirm As String = "Confirmed"
    ''' <summary>The packing status of a sales order whose lines are all packed.</summary>
    Public Const Packing_FullPacked As String = "FullPacked"
    ''' <summary>The row state an attachment row carries when the user removed it.</summary>
    Public Const RowState_Delete As String = "D"
#End Region

#Region "Master columns"
    Public Const PackRefTypeFld As String = "PackRefType"
    Public Const PackRefNoFld As String = "PackRefNo"
    Public Const PackRefRevNoFld As String = "PackRefRevNo"
    Public Const PackRef_TxnNo As String = "PackRefTxnNo"
    Public Const PackRevRelToTxnNoFld As String = "PackRevRelToTxnNo"
    Public Const PackRevRel_ToRevNoFld As String = "PackRevRelToRevNo"
    Public Const PackRevNoFld As String = "PackRevTxnNo"
    Public Const CustCodeFld As String = "CustCodeFld"
    Public Const CustNameFld As String = "CustNameFld"
    Public Const BillToFld As String = "BillToFld"
    Public Const ContactFld As String = "ContactFld"
    Public Const TelNoFld As String = "TelNoFld"
    Public Const CustPoNoFld As String = "CustPOFld"
    Public Const PayTermFld As String = "PayTermFld"
    Public Const SalesRepFld As String = "SalesRepFld"
    Public Const CurrencyFld As String = "CurrencyFld"
    Public Const ShipToFld As String = "ShipToFld"
    Public Const ShipToSameFld As String = "ShipToSameFld"
    Public Const Reserve1FLD As String = "Reservefld1"
    Public Const Reserve2FLD As String = "Reservefld2"
    Public Const Reserve3FLD As String = "Reservefld3"
    Public Const Reserve4FLD As String = "Reservefld4"
    Public Const Reserve5FLD As String = "Reservefld5"
    Public Const Reserve6FLD As String = "Reservefld6"
    Public Const Reserve7FLD As String = "Reservefld7"
    Public Const Reserve8FLD As String = "Reservefld8"
    Public Const Reserve9FLD As String = "Reservefld9"
    Public Const Reserve10FLD As String = "Reservefld10"
    Public Const Reserve11FLD As String = "Reservefld11"
    Public Const Reserve12FLD As String = "Reservefld12"
    Public Const Reserve13FLD As String = "Reservefld13"
    Public Const Reserve14FLD As String = "Reservefld14"
    Public Const Reserve15FLD As String = "Reservefld15"
    Public Const CompanyIDFld As String = "Company_ID"

    ''' <summary>Columns GetTransactionMaster adds after the packing number, each with its leading comma.</summary>
    Private Const CurrencyCode As String = ",DOP.CurrencyCode"
    Private Const ShipToCode As String = ",DOP.ShipToCode"
    Private Const PackBy As String = ",DOP.PackBy"
    Private Const Remark As String = ",DOP.Remark"
    Private Const attachment As String = ",DOP.HasAttachment"
    Private Const PackingRevisionRemark As String = ",DOP.DetailRemark"
#End Region

#Region "Detail columns"
    Public Const PackListDetailId As String = "DOId"
    Public Const PackRef_Type As String = "PackRefTypeID"
    Public Const PackUOMFld As String = "UOM"
    Public Const PackMoreDescFld As String = "MoreDesc"
    Public Const PackQtyFld As String = "Qty"
    Public Const Pick_No As String = "Pick_No"
    Public Const PickRevNoFld As String = "Pick_Rev_No"
    Public Const ItemNoFld As String = "ItemNo"
    Public Const ItemCodeFld As String = "Item_Code"
    Public Const ItemDescFld As String = "Item_Desc"
    Public Const LocationFld As String = "Location"
    Public Const BatchNoFld As String = "Batch_No"
    Public Const DODetailQtyFld As String = "Qty"
    Public Const DODetailUOMFld As String = "UOM"
    Public Const DODetailUnitPriceFld As String = "Unit_Price"
    Public Const DODetailTotalPriceFld As String = "Total_Price"
    Public Const ItemTypeFld As String = "Item_Type"
    Public Const IsServiceChargeFld As String = "IsServiceCharge"
    Public Const TaxCodeFld As String = "Tax_Code"
    Public Const DetailSalesUOMFld As String = "Sales_UOM"
    Public Const DetailPurUOMFld As String = "Pur_UOM"
    Public Const DetailExchangeRateFld As String = "Exchange_Rate"
#End Region

#Region "Attachment columns"
    Public Const AttachIDFld As String = "AttachID"
    Public Const AttachFilenameFld As String = "AttachFileName"
    Public Const AttachRowStateFld As String = "AttachFlag"
    Public Const DeletedTimeFld As String = "DeletedTime"
#End Region

#Region "Dates and numbering"
    ''' <summary>The date a criterion or reserve date holds when the user left it empty (a Date never set).</summary>
    Private Const InitializeDefaultDate As String = "12:00:00 AM"
    ''' <summary>A date inside SQL text, and the date stamp of a number numbered by date.</summary>
    Private Const ComnDate As String = "yyyy-MM-dd"
    ''' <summary>Seconds the confirmation's updates may run.</summary>
    Private Const SqlCommandTimeout As Integer = 600

    ''' <summary>How a new packing number ends: empty (sequence only) or NumberingByDate (sequence and date).</summary>
    Private Const NumberingType As String = ""
    Private Const NumberingByDate As String = "DATE"
    ''' <summary>Text in front of a new packing number, the separator after it, and before the date.</summary>
    Private Const TxnPrefix As String = "PA"
    Private Const PrefixSeparator As String = "-"
    Private Const SPrefix As String = "-"
#End Region

End Class

Imports System.Data.SqlClient

''' <summary>
''' Members of the goods receiving class that its pieces use and no piece declares: the numbering
''' settings of a new note, the table and column names of the receiving lines, the parameter names
''' and statements of the line and purchase-link inserts, and the session names the pieces read.
''' </summary>
Partial Public Class clsNewGoodsReceiving

#Region "Columns the goods return screen reads"
    ''' <summary>Document type a return made from a receipt converts to.</summary>
    Public Const TxnName As String = "GRT"
    ''' <summary>Columns of a receipt in the list a return is made from.</summary>
    Public Enum LookupColName
        GRNNo
        GRNRevNo
        PONo
    End Enum
    ''' <summary>Columns of a receipt's lines.</summary>
    Public Enum TableColName
        No
    End Enum
#End Region

#Region "Numbering of a new goods received note"
    ''' <summary>Number a note has until its first save.</summary>
    Private Const gcNEW_DOC As String = "New"
    ''' <summary>Sequences of the note number and of its revisions (sp_GetNextSequence).</summary>
    Private Const gcTRN_RECEIVE As String = "GRN"
    Private Const gcTRN_RECEIVE_REV As String = "GRNRevNo"
    ''' <summary>Prefix of a new note number (none when empty).</summary>
    Private Const gcRUNNING_NO_PREFIX_XXX As String = "GRN"
    ''' <summary>Date the note number ends with: none when empty, or gcRUNNING_DATE_DD_MM_YYYY.</summary>
    Private Const gcRUNNING_DATE_ON As String = ""
    Private Const gcRUNNING_DATE_DD_MM_YYYY As String = "DDMMYYYY"
    Private Const gcRUNNING_DATE_DD_MM_YYYY_FORMAT As String = "ddMMyyyy"
#End Region

#Region "Formats"
    ''' <summary>Date text inside SQL.</summary>
    Private Const SQL_DATE_FORMAT As String = "yyyy-MM-dd"

    ''' <summary>Decimals quantities are compared at.</summary>
    Private Shared ReadOnly Property gc_NumOfDecimalPlaces As Integer
        Get
            Return g_DecimalPlace
        End Get
    End Property

    ''' <summary>Text made safe to put between quotes in SQL text.</summary>
    Private Shared Function MakeSingleQuote(ByVal value As Object) As String
        Return FixQuote(value)
    End Function

    Private Shared Function gcEmuSec(ByVal value As Object) As String
        Return FixQuote(value)
    End Function
#End Region

#Region "Session"
    Private Shared ReadOnly Property UserID As String
        Get
            Return If(g_CurrentUser Is Nothing, String.Empty, g_CurrentUser.UserID)
        End Get
    End Property

    ''' <summary>The session under the names the pieces read it.</summary>
    Private NotInheritable Class oGlobalVariable
        Public Shared ReadOnly Property LoginUser As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property

        ''' <summary>A code as it is stored: without surrounding blanks.</summary>
        Public Shared Function FormatDBString(ByVal value As String) As String
            Return If(value, String.Empty).Trim
        End Function
    End Class

    ''' <summary>The session under the names the return-quantity checks read through modGlobal.</summary>
    Private NotInheritable Class modGlobal
        Public NotInheritable Class objGlobal
            Public Shared ReadOnly Property intCompanyID As Integer
                Get
                    Return g_CompanyID
                End Get
            End Property
            ''' <summary>A value as a quoted SQL literal.</summary>
            Public Shared Function SQLStr(ByVal value As Object) As String
                Return "N'" & FixQuote(value) & "'"
            End Function
        End Class
    End Class

    Private NotInheritable Class GlobalModule
        Public NotInheritable Class Session
            Public Shared ReadOnly Property UserTable As ClsUserManager
                Get
                    Return g_CurrentUser
                End Get
            End Property

            Public Shared Function EscapeQuote(ByVal value As Object) As String
                Return FixQuote(value)
            End Function
        End Class
    End Class

    Private NotInheritable Class LibCPM
        Public NotInheritable Class Common
            Public Shared Function GetDouble(ByVal value As Object) As Double
                Return Chronos.EStockCard.Common.GetDouble(value)
            End Function
        End Class
    End Class

    ''' <summary>Document type a void is asked for.</summary>
    Private NotInheritable Class Mapper
        Public NotInheritable Class Constants
            Public Shared ReadOnly Property goodsReceiving As String
                Get
                    Return My.Resources.Doc_Type_GoodsReceiving
                End Get
            End Property
        End Class
    End Class
#End Region

#Region "Receiving lines (FillGoodsReceivingDetailScheme)"
    Public Const conconst_tb_GoodsReceivingDetail As String = "GoodsReceivingDetail"
    Public Const conconst_tb_GoodsReceivingDetailTemp As String = "GoodsReceivingDetailTemp"
    Public Const conconst_fld_Id As String = "Id"
    Public Const conconst_fld_TempId As String = "TempId"
    Public Const conconst_fld_GrnNo As String = "GrnNo"
    Public Const conconst_fld_DocHdrNo As String = "DocHdrNo"
    Public Const conconst_fld_PoDtlId As String = "PoDtlId"
    Public Const conconst_fld_PoDeliveryScheduleId As String = "PoDeliveryScheduleId"
    Public Const conconst_fld_ItemCode As String = "ItemCode"
    Public Const conconst_fld_lDescription As String = "lDescription"
    Public Const conconst_fld_Uom As String = "Uom"
    Public Const conconst_fld_UomConfigure As String = "UomConfigure"
    Public Const conconst_fld_ScheduledQty As String = "ScheduledQty"
    Public Const conconst_fld_DeliveredQty As String = "DeliveredQty"
    Public Const conconst_fld_ScheduledDeliveryDate As String = "ScheduledDeliveryDate"
    Public Const conconst_fld_ReceivedQty As String = "ReceivedQty"
    Public Const conconst_fld_OrderQty As String = "OrderQty"
    Public Const conconst_fld_BatchNo As String = "BatchNo"
    Public Const conconst_fld_SerialNo As String = "SerialNo"
    Public Const conconst_fld_Location As String = "Location"
    Public Const conconst_fld_Remarks As String = "Remarks"
    Public Const conconst_fld_DeliveryDateScheduled As String = "DeliveryDateScheduled"
    Public Const conconst_fld_ReceivedDeliveryDate As String = "ReceivedDeliveryDate"
    Public Const conconst_fld_bChangeDeliveryDate As String = "bChangeDeliveryDate"
    Public Const conconst_fld_bChangeQty As String = "bChangeQty"
    Public Const conconst_fld_XPDate As String = "XPDate"
    Public Const conconst_fld_DateModified As String = "DateModified"
    Public Const conconst_fld_CreatedBy As String = "CreatedBy"
    Public Const conconst_fld_ModifiedBy As String = "ModifiedBy"
    Public Const conconst_fld_DeviceId As String = "DeviceId"
    Public Const conconst_fld_UserId As String = "UserId"
    Public Const conconst_fld_Status As String = "Status"
    Public Const conconst_fld_Reference As String = "Reference"
    Public Const conconst_fld_rowguid As String = "rowguid"
    Public Const conconst_fld_LastModifiedTime As String = "LastModifiedTime"
    Public Const conconst_fld_CompanyId As String = "CompanyId"
    Public Const conconst_fld_RevisionNo As String = "RevisionNo"
    Public Const conconst_fld_QtyPerBaseUOM As String = "QtyPerBaseUOM"
#End Region

#Region "Saving the lines and the purchase link"
    ''' <summary>Parameters of the line inserts (DBQuery.InsertGoodsReceivingRevRelDetail).</summary>
    Private NotInheritable Class PurchaseDetailColumn
        Public Const Idx As String = "@Idx"
        Public Const RevNo As String = "@RevNo"
        Public Const PoNo As String = "@PoNo"
        Public Const ItemCode As String = "@ItemCode"
        Public Const POMasterID As String = "@POMasterID"
        Public Const ItemDesc As String = "@ItemDesc"
        Public Const SuppItemCode As String = "@SuppItemCode"
        Public Const FurtherDesc As String = "@FurtherDesc"
        Public Const ItemType As String = "@ItemType"
        Public Const Qty As String = "@Qty"
        Public Const PurchaseQty As String = "@PurchaseQty"
        Public Const UOM As String = "@UOM"
        Public Const PurchaseUOM As String = "@PurchaseUOM"
        Public Const ExpiredDate As String = "@ExpiredDate"
        Public Const SerialNo As String = "@SerialNo"
        Public Const StoreCode As String = "@StoreCode"
        ''' <summary>Total quantity stored, stored item code and unit.</summary>
        Public Const Col7 As String = "@Col7"
        Public Const Col8 As String = "@Col8"
        Public Const Col9 As String = "@Col9"
        ''' <summary>Reserve columns 1-6 of the line (Col14 ends holding the produce date).</summary>
        Public Const Col10 As String = "@Col10"
        Public Const Col11 As String = "@Col11"
        Public Const Col12 As String = "@Col12"
        Public Const Col13 As String = "@Col13"
        Public Const Col14 As String = "@Col14"
        Public Const Col15 As String = "@Col15"
        Public Const Col16 As String = "@Col16"
        Public Const Col17 As String = "@Col17"
        Public Const bCol18 As String = "@bCol18"
        Public Const bCol19 As String = "@bCol19"
        Public Const BatchNo As String = "@BatchNo"
        Public Const LotNo As String = "@LotNo"
        Public Const Packing As String = "@Packing"
        Public Const ProdStage As String = "@ProdStage"
        Public Const WoNo As String = "@WoNo"
        Public Const ReceivedDate As String = "@ReceivedDate"
        Public Const CompanyID As String = "@CompanyID"
        Public Const MoreDesc As String = "@MoreDesc"
    End Class

    ''' <summary>Parameters of the purchase-link insert (DBQuery.SavePurchaseRelation).</summary>
    Private NotInheritable Class PurchaseModuleConvertToInfoColumns
        Public Const StrPONO As String = "@StrPONO"
        Public Const FromTxnNo As String = "@FromTxnNo"
        Public Const FromRevNo As String = "@FromRevNo"
        Public Const FromType As String = "@FromType"
        Public Const ToTxnNo As String = "@ToTxnNo"
        Public Const ToRevNo As String = "@ToRevNo"
        Public Const ToType As String = "@ToType"
        Public Const Status As String = "@Status"
        Public Const CompanyID As String = "@CompanyID"
    End Class

    ''' <summary>Statements of the receiving save.</summary>
    Private NotInheritable Class DBQuery
        Private Const DetailColumns As String =
            "IDX, IDXID, PONo, ItemCode, POMasterID, ItemDesc, SuppItemCode, FurtherDesc, ItemType, Qty, PurchaseQty, " &
            "UOM, PurchaseUOM, ExpiredDate, SerialNo, ReserveCol1, ReserveCol2, ReserveCol3, ReserveCol4, ReserveCol5, " &
            "ReserveCol6, ReserveCol7, ReserveCol8, ReserveCol9, ReserveCol10, BatchNo, LotNo, Packing, ProdStage, WoNo, " &
            "ReceivedDate, CompanyID, MoreDesc"
        Private Const DetailValues As String =
            "@Idx, @RevNo, @PoNo, @ItemCode, @POMasterID, @ItemDesc, @SuppItemCode, @FurtherDesc, @ItemType, @Qty, @PurchaseQty, " &
            "@UOM, @PurchaseUOM, @ExpiredDate, @SerialNo, @Col10, @Col11, @Col12, @Col13, @Col14, " &
            "@Col15, @Col16, @Col17, @bCol18, @bCol19, @BatchNo, @LotNo, @Packing, @ProdStage, @WoNo, " &
            "@ReceivedDate, @CompanyID, @MoreDesc"

        ''' <summary>A line received without a store location.</summary>
        Public Const InsertGoodsReceivingRevRelDetail As String =
            "INSERT INTO GoodsReceivingRevRelDetail (" & DetailColumns & ") VALUES (" & DetailValues & ")"

        ''' <summary>A line put into a store location: also the store, its item, unit and total quantity.</summary>
        Public Const InsertGoodsReceivingRevRelDetail2 As String =
            "INSERT INTO GoodsReceivingRevRelDetail (" & DetailColumns & ", StoreCode, TotalStoreQty, StoreItemCode, StoreItemUOM)" &
            " VALUES (" & DetailValues & ", @StoreCode, @Col7, @Col8, @Col9)"

        ''' <summary>Id of a purchase order; the caller appends the quoted order number and the company.</summary>
        Public Const SelectPurchaseMasterID1 As String =
            "SELECT POMasterID FROM vwPurchaseMasterID WHERE PONo = N'"

        ''' <summary>The link from the purchase order to the receipt made from it.</summary>
        Public Const SavePurchaseRelation As String =
            "INSERT INTO Extra_Rev_Rel (PONo, FromTxnNo, FromRevNo, FromType, ExtraTxnNo, ExtraRevTxnNo, ToType, CreateUser, Status, CompanyID)" &
            " VALUES (@StrPONO, @FromTxnNo, @FromRevNo, @FromType, @ToTxnNo, @ToRevNo, @ToType, @Status, 1, @CompanyID)"
    End Class

#End Region

End Class

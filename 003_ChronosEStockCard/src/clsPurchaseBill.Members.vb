''' <summary>
''' Members of the supplier bill class that its methods and the bill screen use and no piece
''' declares: the columns of the bill list and header, the bill statuses, the kinds of load, void
''' and confirm, and the numbering settings of a new bill.
''' </summary>
Partial Public Class clsPurchaseBill

    ''' <summary>Columns of the bill list and header (GetPurchaseBillDetail, GetTransactionMaster).</summary>
    Public NotInheritable Class PurchaseBillMaster
        ''' <summary>Name of the bill list's table, and the document type of a bill.</summary>
        Public Const TABLE As String = "PurchaseBillMaster"
        Public Const TXN_NO As String = "TxnNo"
        Public Const GRID_COLUMN_CAPTION As String = "TxnNo"
        Public Const REV_TXN_NO As String = "RevTxnNo"
        Public Const REVISION As String = "RevisionNo"
        Public Const STATUS As String = "Status"
        Public Const TXN_DATE As String = "TxnDate"
        Public Const CREATED_BY As String = "CreatorUserName"
        Public Const CUSTOMER_CODE As String = "SuppCode"
        Public Const ADDRESS As String = "BillTo"
        Public Const ATTN_MOBILE_NO As String = "Contact"
        Public Const PHONE_NO As String = "TelNo"
        Public Const MOBILE_NO As String = "FaxNo"
        Public Const CURRENCY_SYMBOL As String = "Currency"
        Public Const SHIPPING As String = "ShipToSameAsAbove"
        Public Const TXN_REMARKS As String = "Remark"
        Public Const BILL_AMT As String = "TotalAmount"
        Public Const PAY_AMT As String = "PaidAmount"
        Public Const BALANCE As String = "NetAmount"
        Public Const RESERVE_COL_1 As String = "ReserveCol1"
        Public Const RESERVE_COL_2 As String = "ReserveCol2"
        Public Const RESERVE_COL_3 As String = "ReserveCol3"
        Public Const RESERVE_COL_4 As String = "ReserveCol4"
        Public Const RESERVE_COL_5 As String = "ReserveCol5"
        Public Const RESERVE_COL_6 As String = "ReserveCol6"
        Public Const RESERVE_COL_7 As String = "ReserveCol7"
        Public Const RESERVE_COL_8 As String = "ReserveCol8"
        Public Const RESERVE_COL_9 As String = "ReserveCol9"
        Public Const RESERVE_COL_10 As String = "ReserveCol10"
        Public Const RESERVE_COL_11 As String = "ReserveCol11"
        Public Const RESERVE_COL_15 As String = "ReserveCol15"
    End Class

    ''' <summary>Table of a bill's lines (GetTransactionDetail).</summary>
    Public NotInheritable Class PurchaseBillDetail
        Public Const TABLE As String = "PurchaseBillRevRel"
    End Class

    ''' <summary>Keys the bill screen keeps the user's layouts under.</summary>
    Public NotInheritable Class StockCardName
        Public Const PurchaseBill As String = "PurchaseBill"
    End Class

    ''' <summary>Statuses of a bill (PurchaseBillRev.Status); a saved bill not yet confirmed is open ('O', as
    ''' IsPurchaseBillStillOpen reads it).</summary>
    Public NotInheritable Class PurchaseBillStatus
        Public Const OnHold As String = "H"
        Public Const Pending As String = "O"
        Public Const Completed As String = "C"
        Public Const Void As String = "V"
    End Class

    ''' <summary>Status a confirmed bill gets.</summary>
    Private Const statusComplete As String = PurchaseBillStatus.Completed

    ''' <summary>
    ''' Kinds of load, void and confirm: a bill by its number (the screen asks with the bill's
    ''' document type), or the list with the custom fields.
    ''' </summary>
    Private NotInheritable Class ChronosCriteriaType
        Public Const byValue As String = PurchaseBillMaster.TABLE
        Public Const byList As String = "PurchaseBillList"
    End Class

    ''' <summary>Numbering of a new bill.</summary>
    Private NotInheritable Class eStockCardStr
        ''' <summary>Number a bill has until its first save: empty, as the bill's tab sets it (XtraFrmPurchaseBill.InitAndClearScreen.vb:211).</summary>
        Public Const NewPKDesc As String = ""
        Public Const PurchaseBillSeq As String = "PB"
        Public Const PurchaseBillRevSeq As String = "PBRevNo"
    End Class
    Private Const eStockCardTxnNoPrefix As String = "PB"
    Private Const eStockCardTxnNoDelimit As String = "-"
    ''' <summary>Date a new bill number ends with: none when empty, or eStockCardYmdDateFormat.</summary>
    Private Const eStockCardYmdFormat As String = ""
    Private Const eStockCardYmdDateFormat As String = "YMD"
    ''' <summary>Date text of the number and of the search criteria.</summary>
    Private Const SysDateFormat As String = "yyyy-MM-dd"
    ''' <summary>A date not filled in (stored as NULL).</summary>
    Private Shared ReadOnly cDefaultUnAssignDate As Date = Nothing

    ''' <summary>Decimals bill and paid amounts are compared at.</summary>
    Private Shared ReadOnly Property SysPriceDecimPlace As Integer
        Get
            Return g_CurrencyPlace
        End Get
    End Property

    ''' <summary>A text value as a quoted SQL literal.</summary>
    Private Shared Function SetSQLChar(ByVal value As Object) As String
        Return "N'" & FixQuote(value) & "'"
    End Function

End Class

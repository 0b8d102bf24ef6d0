' Members the report queries of clsReports read and no piece declares. The command timeout and the
' flag a failed report query sets appear under many names: each reads the one value (clsReportsBase).
' Then the settings objects the pieces read them through, the SQL words, tables and fields the
' query builders of clsReports.PriceHistoryAndPurchaseBills join, the DataSet table names and the codes the queries test.
Partial Public Class clsReports
    Inherits clsReportsBase

#Region "Failed-query flag and command timeout under the pieces' names"
    ''' <summary>
    ''' Every property in this region reads and writes the one shared flag ev of clsReportsBase.
    ''' Raising it under one name, as the location and purchase queries do through gblnError, shows
    ''' True under every other name, and clearing any one of them clears it for all.
    ''' </summary>
    Private Shared Property ev_HasErrors As Boolean
        Get
            Return ev
        End Get
        Set(ByVal value As Boolean)
            ev = value
        End Set
    End Property

    Private Shared Property error_found As Boolean
        Get
            Return ev
        End Get
        Set(ByVal value As Boolean)
            ev = value
        End Set
    End Property

    ''' <summary>
    ''' The name the location and purchase queries of clsReports set in their Catch blocks.
    ''' </summary>
    Private Shared Property gblnError As Boolean
        Get
            Return ev
        End Get
        Set(ByVal value As Boolean)
            ev = value
        End Set
    End Property

    Private Shared Property gb_ErrorState As Boolean
        Get
            Return ev
        End Get
        Set(ByVal value As Boolean)
            ev = value
        End Set
    End Property

    Private Shared Property SysErrorStatus As Boolean
        Get
            Return ev
        End Get
        Set(ByVal value As Boolean)
            ev = value
        End Set
    End Property

    Private Shared Property gErrorFound As Boolean
        Get
            Return ev
        End Get
        Set(ByVal value As Boolean)
            ev = value
        End Set
    End Property

    Private Shared Property gbolIsError As Boolean
        Get
            Return ev
        End Get
        Set(ByVal value As Boolean)
            ev = value
        End Set
    End Property

    Private Shared Property gbError As Boolean
        Get
            Return ev
        End Get
        Set(ByVal value As Boolean)
            ev = value
        End Set
    End Property

    Private Shared Property isThereError As Boolean
        Get
            Return ev
        End Get
        Set(ByVal value As Boolean)
            ev = value
        End Set
    End Property

    Private Shared Property g_ErrWithSQL As Boolean
        Get
            Return ev
        End Get
        Set(ByVal value As Boolean)
            ev = value
        End Set
    End Property

    Private Shared Property gblnErr As Boolean
        Get
            Return ev
        End Get
        Set(ByVal value As Boolean)
            ev = value
        End Set
    End Property

    Private Shared Property gv_blnErrorLogin As Boolean
        Get
            Return ev
        End Get
        Set(ByVal value As Boolean)
            ev = value
        End Set
    End Property

    Private Shared Property g_bool_ShowErrorCode As Boolean
        Get
            Return ev
        End Get
        Set(ByVal value As Boolean)
            ev = value
        End Set
    End Property

    Private Shared Property ExceptionHandler As Boolean
        Get
            Return ev
        End Get
        Set(ByVal value As Boolean)
            ev = value
        End Set
    End Property

    ''' <summary>
    ''' Each timeout name in this region is read-only and returns SQLAdapterTimeOut of the base
    ''' class. None of these names can change the timeout, and a change to that one value shows
    ''' under all of them.
    ''' </summary>
    Private Shared ReadOnly Property DBTimeOut As Integer
        Get
            Return SQLAdapterTimeOut
        End Get
    End Property

    Private Shared ReadOnly Property DBSvrTimeOut As Integer
        Get
            Return SQLAdapterTimeOut
        End Get
    End Property

    Private Shared ReadOnly Property gc_intCommandTimeOut As Integer
        Get
            Return SQLAdapterTimeOut
        End Get
    End Property

    Private Shared ReadOnly Property gb_SqlCMDTimeOut As Integer
        Get
            Return SQLAdapterTimeOut
        End Get
    End Property

    Private Shared ReadOnly Property gCmdTimeoutToServer As Integer
        Get
            Return SQLAdapterTimeOut
        End Get
    End Property

    Private Shared ReadOnly Property SysCommandTimeout As Integer
        Get
            Return SQLAdapterTimeOut
        End Get
    End Property

    Private Shared ReadOnly Property p_NoOfSecondsSqlCommandTimeout As Integer
        Get
            Return SQLAdapterTimeOut
        End Get
    End Property

    Private Shared ReadOnly Property gi_ConnectionTimeout As Integer
        Get
            Return SQLAdapterTimeOut
        End Get
    End Property

    Private Shared ReadOnly Property intCommandTimeout As Integer
        Get
            Return SQLAdapterTimeOut
        End Get
    End Property

    Private Shared ReadOnly Property gdCommandTimeout As Integer
        Get
            Return SQLAdapterTimeOut
        End Get
    End Property

    Private Shared ReadOnly Property g_Timeout As Integer
        Get
            Return SQLAdapterTimeOut
        End Get
    End Property

    Private Shared ReadOnly Property gCommandTimeOut As Integer
        Get
            Return SQLAdapterTimeOut
        End Get
    End Property

    Private Shared ReadOnly Property DI_Timeout As Integer
        Get
            Return SQLAdapterTimeOut
        End Get
    End Property

    Private Shared ReadOnly Property queryTimeOut As Integer
        Get
            Return SQLAdapterTimeOut
        End Get
    End Property

    Private Shared ReadOnly Property NormalCmdTimeout As Integer
        Get
            Return SQLAdapterTimeOut
        End Get
    End Property

    Private Shared ReadOnly Property command_timeout As Integer
        Get
            Return SQLAdapterTimeOut
        End Get
    End Property

#End Region

#Region "Settings objects the pieces read the same values through"
    ''' <summary>
    ''' The report settings as goClass.GetAppSetting, _setting, gcGlobalDataSet and CommonConst show
    ''' them: the command timeout, the failed-query flag, the base currency and the date format of
    ''' dates written into report SQL.
    ''' </summary>
    Private NotInheritable Class ReportSettings
        ''' <summary>
        ''' One shared instance, created the first time the class is used. goClass, _setting,
        ''' gcGlobalDataSet and CommonConst all return it, so a value read through one name is the
        ''' same through the others.
        ''' </summary>
        Public Shared ReadOnly Instance As New ReportSettings

        ''' <summary>
        ''' Returns the instance itself, so goClass.GetAppSetting.Timeout reaches the same value as
        ''' goClass.Timeout.
        ''' </summary>
        Public ReadOnly Property GetAppSetting As ReportSettings
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Timeout As Integer
            Get
                Return SQLAdapterTimeOut
            End Get
        End Property

        Public ReadOnly Property CommandTimeOut As Integer
            Get
                Return SQLAdapterTimeOut
            End Get
        End Property

        ''' <summary>
        ''' The location and purchase queries read this through gcGlobalDataSet and use it as each
        ''' SqlCommand's CommandTimeout. It returns the same SQLAdapterTimeOut as Timeout and
        ''' CommandTimeOut.
        ''' </summary>
        Public ReadOnly Property Connection_TimeOut As Integer
            Get
                Return SQLAdapterTimeOut
            End Get
        End Property

        ''' <summary>
        ''' Instance properties over the same shared flag as the Shared properties above. Inside
        ''' this property, a bare ev would name the property itself and call it again without end,
        ''' so the base field is reached as clsReportsBase.ev.
        ''' </summary>
        Public Property ev As Boolean
            Get
                Return clsReportsBase.ev
            End Get
            Set(ByVal value As Boolean)
                clsReportsBase.ev = value
            End Set
        End Property

        Public Property gError As Boolean
            Get
                Return clsReportsBase.ev
            End Get
            Set(ByVal value As Boolean)
                clsReportsBase.ev = value
            End Set
        End Property

        ''' <summary>
        ''' The same base currency as the Shared en below, reachable through the settings names.
        ''' </summary>
        Public ReadOnly Property en As String
            Get
                Return g_BaseCurrency
            End Get
        End Property

        Public ReadOnly Property sFormatDate As String
            Get
                ' Read on each access, unlike the Const copies further down, which are fixed at
                ' compile time.
                Return GlobalVariable.DBDateFormat
            End Get
        End Property
    End Class

    Private Shared ReadOnly Property goClass As ReportSettings
        Get
            Return ReportSettings.Instance
        End Get
    End Property

    Private Shared ReadOnly Property _setting As ReportSettings
        Get
            Return ReportSettings.Instance
        End Get
    End Property

    Private Shared ReadOnly Property gcGlobalDataSet As ReportSettings
        Get
            Return ReportSettings.Instance
        End Get
    End Property

    Private Shared ReadOnly Property CommonConst As ReportSettings
        Get
            Return ReportSettings.Instance
        End Get
    End Property
#End Region

    ''' <summary>The company's base currency code, which the purchase cost report matches.</summary>
    Private Shared ReadOnly Property en As String
        Get
            ' Reads g_BaseCurrency on each call, so a change to that value shows at once.
            Return g_BaseCurrency
        End Get
    End Property

#Region "Date formats of dates written into report SQL"
    ''' <summary>
    ''' A Const can only take a constant, so GlobalVariable.DBDateFormat must itself be a Const for
    ''' these to compile. All three names hold that one format.
    ''' </summary>
    Private Const machine_format As String = GlobalVariable.DBDateFormat
    Private Const sys_date_format As String = GlobalVariable.DBDateFormat
    Private Const CONST_DATE_SUBMISSIONSHOUTFORMAT_MYSQL As String = GlobalVariable.DBDateFormat
#End Region

#Region "SQL words, tables and fields of the query builders"
    ''' <summary>
    ''' Pieces the query builders join together. Most carry their own spaces, so they need none
    ''' added: cstrSelectSQL &amp; cstrTopSQL &amp; "10" gives "SELECT  TOP 10", which SQL accepts.
    ''' </summary>
    Private Const crlf As String = vbCrLf
    Private Const cstrSpace As String = " "
    Private Const cstrSingleQuote As String = "'"
    ''' <summary>
    ''' Holds a dot with no space, as table-to-field names need: cTblItem &amp; cstrDotSpace &amp;
    ''' cFldItemId gives item.item_id.
    ''' </summary>
    Private Const cstrDotSpace As String = "."
    Private Const cstrEqualsSpace As String = "= "
    Private Const cstrLargerSign As String = " > "
    Private Const cstrSelectSQL As String = "SELECT "
    Private Const cstrTopSQL As String = " TOP "
    Private Const cstrFromSQL As String = " FROM "
    Private Const cstrLeftOuterJoin As String = " LEFT OUTER JOIN "
    Private Const cstrRIGHTOuterJoin As String = " RIGHT OUTER JOIN "
    Private Const cstrOn As String = " ON "
    Private Const cstrWhere As String = " WHERE "
    Private Const cstrAnd As String = " AND "
    Private Const cstrAndSpace As String = " AND "
    Private Const cstrIsNull As String = "IS NULL"
    Private Const cstrIsNotNull As String = "IS NOT NULL"
    Private Const cstrGroupBy As String = " GROUP BY "
    Private Const cstrOrderby As String = " ORDER BY "
    Private Const cstrDescend As String = " DESC"

    ''' <summary>
    ''' Table names as they appear in the SQL. The field names below pair with them, for example
    ''' stock.store_id.
    ''' </summary>
    Private Const cTblItem As String = "item"
    Private Const cTblStock As String = "stock"
    Private Const cTblCompany As String = "company"
    Private Const cTblPrices As String = "prices"
    Private Const cTblStkGrp As String = "stock_group"
    Private Const cTblPurBillDetail As String = "purchase_bill_detail"
    Private Const cCrlfClrTblPrice As String = cTblPrices
    Private Const cFldItemId As String = "item_id"
    Private Const cFldItemGrpKey1 As String = "item_grp_key1"
    Private Const cFldItemStatus As String = "item_status"
    Private Const cFldApprDate As String = "appr_date"
    Private Const cFldClosingDate As String = "closing_date"
    Private Const cFldStockId As String = "stock_id"
    Private Const cFldStockItemId As String = "item_id"
    Private Const cFldStockStoreIDKey As String = "store_id"
    Private Const cFldCompanyStoreIDKey As String = "store_id"
    Private Const cFldStkGrpKey As String = "stkgrp_key"
    Private Const cFldPricesId As String = "price_id"
    Private Const cFldPricesItemId As String = "item_id"
    Private Const cFldPurBillDetailITEMSTOREID As String = "item_store_id"
    Private Const cstrUnapprStatus As String = "U"
    ' The company filter: CAST(stock.store_id AS INT) = <company> with cstrFunOne before and cstrFunTwo after.
    Private Const cstrFunOne As String = "CAST(" & cTblStock & "." & cFldStockStoreIDKey
    Private Const cstrFunTwo As String = " "
    ''' <summary>
    ''' Joined, the two give the sort "item.item_id, price_id DESC": items in id order, and within
    ''' each item the highest price_id first.
    ''' </summary>
    Private Const cstrOrderbyclsReports As String = cTblItem & "." & cFldItemId
    Private Const cstrOrderbyclsReports2 As String = ", " & cFldPricesId & cstrDescend
    ' The purchase bill's extra columns: the layout names of chxDefault and the table they come from.
    Private Const cCustomReportName As String = "PurchaseBill"
    Private Const cRepColStr As String = cTblPurBillDetail
    ' The result table the price-history and purchase-bill queries fill.
    Private Const cTblReports As String = "Reports"
    ' The unit price of the holding report when quantity and value are both set.
    Private Const SalesPriceList As String = "convert(decimal(20,2),sum(holdingvalue)/sum(holdingqty))"
#End Region

#Region "Report types the report screen tests"
    ' The report tree's types (m_strReportType) are hidden strings; each constant holds its own name.
    Public Const REPORT_GC_CARDSOLD_ANALYSIS_BY_BATCH_PERIOD As String = "REPORT_GC_CARDSOLD_ANALYSIS_BY_BATCH_PERIOD"
    Public Const REPORT_GC_CARD_AFTER_SOLD_ANALYSIS As String = "REPORT_GC_CARD_AFTER_SOLD_ANALYSIS"
    Public Const REPORT_GC_CARD_ANALYSIS_BY_AGING As String = "REPORT_GC_CARD_ANALYSIS_BY_AGING"
    Public Const REPORT_GC_CARD_ANALYSIS_BY_BATCH As String = "REPORT_GC_CARD_ANALYSIS_BY_BATCH"
    Public Const REPORT_GC_CARD_BY_STATUS_ANALYSIS As String = "REPORT_GC_CARD_BY_STATUS_ANALYSIS"
    Public Const REPORT_GC_CARD_EXPIRED_ANALYSIS As String = "REPORT_GC_CARD_EXPIRED_ANALYSIS"
    Public Const REPORT_GC_CARD_ITEM_ANALYSIS As String = "REPORT_GC_CARD_ITEM_ANALYSIS"
    Public Const REPORT_GC_CARD_NOT_SOLD_OUT_YET_ANALYSIS As String = "REPORT_GC_CARD_NOT_SOLD_OUT_YET_ANALYSIS"
    Public Const REPORT_GC_CARD_REDEEMED_ANALYSIS As String = "REPORT_GC_CARD_REDEEMED_ANALYSIS"
    Public Const REPORT_GC_CARD_SOLD_ANALYSIS As String = "REPORT_GC_CARD_SOLD_ANALYSIS"
    Public Const REPORT_GC_CARD_STOCK_ANALYSIS As String = "REPORT_GC_CARD_STOCK_ANALYSIS"
    Public Const REPORT_GC_CARD_SUMMARY As String = "REPORT_GC_CARD_SUMMARY"
    Public Const REPORT_GC_CUSTOMER_INCOMING_STOCK_CARD As String = "REPORT_GC_CUSTOMER_INCOMING_STOCK_CARD"
    Public Const REPORT_GC_CUSTOMER_OUTGOING_STOCK_CARD As String = "REPORT_GC_CUSTOMER_OUTGOING_STOCK_CARD"
    Public Const REPORT_GC_DETAIL_CARDSOLD_BY_TRANSACTION_BATCH_PERIOD As String = "REPORT_GC_DETAIL_CARDSOLD_BY_TRANSACTION_BATCH_PERIOD"
    Public Const REPORT_GC_LISTING As String = "REPORT_GC_LISTING"
    Public Const REPORT_GC_REFERENCE_NO_LIST As String = "REPORT_GC_REFERENCE_NO_LIST"
    Public Const REPORT_GC_SERIAL_NUMBER_LIST As String = "REPORT_GC_SERIAL_NUMBER_LIST"
    Public Const REPORT_GC_SUPPLIER_INCOMING_STOCK_CARD As String = "REPORT_GC_SUPPLIER_INCOMING_STOCK_CARD"
    Public Const REPORT_GC_SUPPLIER_OUTGOING_STOCK_CARD As String = "REPORT_GC_SUPPLIER_OUTGOING_STOCK_CARD"
    Public Const REPORT_SALES_BY_DOCUMENT As String = "REPORT_SALES_BY_DOCUMENT"
#End Region

#Region "Result tables, list joins and codes the queries test"
    ''' <summary>
    ''' Names of the tables the report queries fill in the caller's DataSet.
    ''' </summary>
    Private Const TABLE_PURCHASE_BY_ITEM As String = "PurchaseByItem"
    Private Const TABLE_PO_SUMM As String = "POSumm"
    Private Const TABLE_GR_SUMM As String = "GRSumm"
    Private Const TABLE_GOODS_REJECT_LIST As String = "GoodsRejectList"
    ' The alert reports join the system's columns of one row into one text.
    Private Const dbtmpCompositeSystem As String = "CompositeSystem"
    ''' <summary>
    ''' Name the view, its key column and its text column. conMarkComma separates the joined values,
    ''' so two names A and B become "A, B".
    ''' </summary>
    Private Const dbtmpCompositeView As String = "CompositeView"
    Private Const conDBtmpCompositeView_Id As String = "NameID"
    Private Const conDBtmpCompositeView_Column As String = "SystemName"
    Private Const conMarkComma As String = ", "
    ' Appended to a name that stands for more than one row.
    Private Const gSuffix_to_RemoveOnColName As String = ", "

    Private Const ADMIN As String = "ADMIN"
    Private Const VOID As String = "V"
    Private Const OPENBAL As String = "OB"
    Private Const GR As String = "GR"
    Private Const CBGR As String = "CBGR"
    ''' <summary>
    ''' STATUS_DELETE and CAN_PERFORM share the value 1, and only the name tells them apart.
    ''' Changing one leaves the other as it is.
    ''' </summary>
    Private Const STATUS_DELETE As Integer = 1
    Private Const PAYMENT_CANCELLED As Integer = 2
    Private Const CAN_PERFORM As Integer = 1
    Private Const CARD_SUPPLIER As Integer = 2
    Private Const BCTXNTYPE_SINV As String = "SINV"
    Private Const VATLabel As String = "VAT"

    Private NotInheritable Class ACMasterTypes
        ''' <summary>
        ''' Kept in a nested class so code reads it as ACMasterTypes.COMPANY_ID.
        ''' </summary>
        Public Const COMPANY_ID As String = "COMPANY"
    End Class

    ''' <summary>Quotes text for a SQL string literal.</summary>
    Private NotInheritable Class clsSysFuc
        ''' <summary>
        ''' Doubles each single quote so the value can sit between quotes in SQL: Baker's becomes
        ''' Baker''s. The caller adds the outer quotes, and a value of Nothing throws at Replace.
        ''' </summary>
        Public Shared Function SqlString(ByVal value As String) As String
            Return value.Replace("'", "''")
        End Function
    End Class

    ''' <summary>The sales order's marker for "invoiced more than once".</summary>
    Private NotInheritable Class clsSalesOrderGeneral
        ''' <summary>
        ''' One shared instance. CST_MULTIINV is an instance field, so it is read as
        ''' clsSalesOrderGeneral.Instance.CST_MULTIINV.
        ''' </summary>
        Public Shared ReadOnly Instance As New clsSalesOrderGeneral
        Public ReadOnly CST_MULTIINV As String = ", ..."
    End Class

    ''' <summary>The language of the labels the invoice list reads: the program's language.</summary>
    Private Shared Function GetUserLanguage(ByVal strUserID As String) As String
        Return My.Settings.language
    End Function
#End Region

End Class

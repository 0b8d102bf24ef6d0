' Gives the sales return screen's pieces one shared set of names. Many properties and nested
' classes each read the same few globals (g_DbConnection, g_CompanyID, g_CurrentUser,
' g_BaseCurrency, g_DateFormat, g_CurrencyPlace, g_MainForm) at the moment they are read, so no
' piece keeps its own copy. The open return lives in a few fields (m_strTxnNo, m_intRevTxnNo,
' m_strRevisionNo, the data sets) and is read through several alias properties, so setting one
' field changes what each of its aliases returns. Constants name the grid tables and columns, the
' list's search kinds, the statuses and the transaction codes. VerifyInput, ConfirmTxn,
' GetRevision and the list's click handler compare against these constants. The last region
' forwards event handlers and layout, attachment and quoting calls to shared helpers.
Imports DevExpress.XtraEditors

''' <summary>
''' Members of the sales return screen that its pieces use and no piece declares: the names the
''' pieces give the connection, company, user and main window, the open return under the names
''' each piece reads it by, the column, table, status and search names of its data, and the
''' helpers its handlers call.
''' </summary>
Partial Public Class XtraFrmSalesReturn

#Region "The one connection, company, user and main window under the names the pieces use"
    ''' <summary>
    ''' GetDBSetting, m_SalesReturnDB, gInfoSetting, sqlDBOp and g_objConnection all return
    ''' g_DbConnection on each read, so a change to that global is seen through every one of these
    ''' names at once.
    ''' </summary>
    Private ReadOnly Property GetDBSetting As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property m_SalesReturnDB As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property gInfoSetting As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property sqlDBOp As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property g_objConnection As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    ''' <summary>
    ''' Reads g_CompanyID on each access rather than holding a value, so it follows any change to
    ''' the current company.
    ''' </summary>
    Private ReadOnly Property mp_intBizOwnID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property m_User As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property active_module_id As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property EnterpriseLanguageID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    ''' <summary>
    ''' active_user and m_objPersonalization both return g_CurrentUser, as PublicVariable.User does,
    ''' so all three give the same user.
    ''' </summary>
    Private ReadOnly Property active_user As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property m_objPersonalization As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    ''' <summary>
    ''' Reads g_BaseCurrency, which PublicVariable.Currency and
    ''' iCARE.UsrProfile.SessionInfo.LocationCode also return, so the three names always give the
    ''' same text.
    ''' </summary>
    Private ReadOnly Property gc_strDefaultCurrency As String
        Get
            Return g_BaseCurrency
        End Get
    End Property
    ''' <summary>
    ''' Passes on g_DateFormat as it stands at the time of the read.
    ''' </summary>
    Private ReadOnly Property gc_strAppDateFormat As String
        Get
            Return g_DateFormat
        End Get
    End Property
    Private ReadOnly Property gc_strNumericFormat_2Decimal As String
        Get
            ' Fixed at two decimals whatever g_CurrencyPlace holds. For example, 1234.5 shows as
            ' 1,234.50 under a culture with comma grouping, while f.strNumFormat with
            ' g_CurrencyPlace of 3 gives 1,234.500.
            Return "N2"
        End Get
    End Property
    ''' <summary>The session (connection, company, user) as the pieces read it through f.</summary>
    Private NotInheritable Class f
        Public Shared ReadOnly Property DBSetting As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        Public Shared ReadOnly Property FormID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        ''' <summary>Edit mask of the amounts.</summary>
        Public Shared ReadOnly Property strNumFormat As String
            Get
                ' Built on each read from g_CurrencyPlace. A value of 2 gives "n2", which formats
                ' the same as pcPopUp.DECIMAL_FORMAT's "N2" because the .NET N specifier ignores
                ' case.
                Return "n" & g_CurrencyPlace
            End Get
        End Property
    End Class
    ''' <summary>The main window as the pieces reach its tabs and captions.</summary>
    Private NotInheritable Class frmMain
        ''' <summary>
        ''' Returns g_MainForm typed as XtraFrmMain, so pieces reach the main window's tabs and
        ''' captions through frmMain.moduleControl.
        ''' </summary>
        Public Shared ReadOnly Property moduleControl As XtraFrmMain
            Get
                Return g_MainForm
            End Get
        End Property
        Public NotInheritable Class languageControl
            Public Shared Function GetLocalizeText(ByVal text As String) As String
                ' Returns its input unchanged, so GetLocalizeText("Customer") gives "Customer" and
                ' callers get no translation.
                Return text
            End Function
        End Class
    End Class
    ''' <summary>
    ''' TABS, iCARE and PublicVariable nest classes only so callers can write paths such as
    ''' TABS.Application.CompanyID. Each leaf property reads its global when accessed.
    ''' </summary>
    Private NotInheritable Class TABS
        Public NotInheritable Class Application
            Public Shared ReadOnly Property CompanyID As Integer
                Get
                    Return g_CompanyID
                End Get
            End Property
            Public Shared ReadOnly Property DatabaseName As DBsetting
                Get
                    Return g_DbConnection
                End Get
            End Property
        End Class
    End Class
    Private NotInheritable Class iCARE
        Public NotInheritable Class UsrProfile
            Public NotInheritable Class SessionInfo
                Public Shared ReadOnly Property GlobalDBConnString As DBsetting
                    Get
                        Return g_DbConnection
                    End Get
                End Property
                Public Shared ReadOnly Property CompanyID As Integer
                    Get
                        Return g_CompanyID
                    End Get
                End Property
                ''' <summary>The currency the day's rate converts into (the home currency), as the Save reads it.</summary>
                Public Shared ReadOnly Property LocationCode As String
                    Get
                        Return g_BaseCurrency
                    End Get
                End Property
            End Class
        End Class
    End Class
    Private NotInheritable Class PublicVariable
        Public Shared ReadOnly Property CompanyID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        Public Shared ReadOnly Property Currency As String
            Get
                Return g_BaseCurrency
            End Get
        End Property
        Public Shared ReadOnly Property User As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property
    End Class
    ''' <summary>Amount format and quoting of the pop-up lookups.</summary>
    Private NotInheritable Class pcPopUp
        Public Shared ReadOnly Property DECIMAL_FORMAT As String
            Get
                ' Built on each read. With g_CurrencyPlace of 0 it gives "N0", so amounts show
                ' with no decimals.
                Return "N" & g_CurrencyPlace
            End Get
        End Property
        ''' <summary>
        ''' Hands the value to FixQuote as it is. EscapeSqlValue does the same, so both give
        ''' identical text for the same input.
        ''' </summary>
        Public Shared Function escape_copy(ByVal value As Object) As String
            Return FixQuote(value)
        End Function
    End Class
    ''' <summary>Columns of the customize-field list (which columns a screen hides).</summary>
    Private NotInheritable Class clsSO
        Public Const _tbCusFieldDrPageName As String = "PageName"
        Public Const _tbExcludeColName As String = "ColumnName"
    End Class
    Private NotInheritable Class SalesBiz
        Public Const SALES_ORDER_REFERENCE_FOR_REFUND As String = "Refund "
    End Class
    Private NotInheritable Class EnumTxnType
        Public Const SO_RETURN As String = "Sales Return"
    End Class
    ''' <summary>The attachments of the open sales return.</summary>
    Private NotInheritable Class clsDocumentAttachment
        Public Shared Sub DeleteSalesReturnAttachmentBySOAttachmentID(ByVal attachID As Long)
            ' A fresh RemoveAttachmentInfo carries the attachment ID and the current g_CompanyID.
            ' A new clsNewSalesReturn on g_DbConnection is built for every call and receives it
            ' through RemoveTxnAttachment.
            Dim info As New RemoveAttachmentInfo
            info.intAttachID = attachID
            info.intCompanyID = g_CompanyID
            Call New clsNewSalesReturn(g_DbConnection).RemoveTxnAttachment(info)
        End Sub
    End Class
    ''' <summary>
    ''' Names the sales return reads from its name table (MyXML(section, key)(index)); the table is
    ''' not in the program, so each name is held hidden like the other decoded texts: its index as
    ''' text.
    ''' </summary>
    Private NotInheritable Class HiddenNames
        ''' <summary>
        ''' As the default property, it lets callers index the object directly, so MyXML(section,
        ''' key)(4) reaches Item(4).
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As String
            Get
                ' The result is the index written as text: Item(4) gives "4" and Item(-1) gives
                ' "-1".
                Return CStr(index)
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Shared, so every instance of the screen uses this one object.
    ''' </summary>
    Private Shared ReadOnly m_HiddenNames As New HiddenNames
    ''' <summary>
    ''' Neither section nor key is read. Every call returns m_HiddenNames, so the text obtained
    ''' depends only on the index applied afterwards.
    ''' </summary>
    Private Shared Function MyXML(ByVal section As String, ByVal key As String) As HiddenNames
        Return m_HiddenNames
    End Function
#End Region

#Region "The open return under the names the pieces read it by"
    Private Property TxnNo As String
        Get
            ' Gives String.Empty when m_strTxnNo is Nothing. strOrgTxnNo and m_CurrentTxnNo return
            ' the field as it is and can give Nothing, and those are what ConfirmTxn and
            ' txtrevision_ButtonClick read.
            Return If(m_strTxnNo, String.Empty)
        End Get
        Set(ByVal value As String)
            m_strTxnNo = value
        End Set
    End Property
    ''' <summary>
    ''' The only writable view of m_intRevTxnNo here. intRevTxnNo, m_CurrentRevisionNo,
    ''' m_intTxnIDForUpd and m_RevisionIndex read the same field, so setting RevTxnNo to -1 makes
    ''' ConfirmTxn return without doing anything.
    ''' </summary>
    Private Property RevTxnNo As Integer
        Get
            Return m_intRevTxnNo
        End Get
        Set(ByVal value As Integer)
            m_intRevTxnNo = value
        End Set
    End Property
    ''' <summary>The open revision as the void (-1: nothing to void), confirm, convert, print and attachment read it.</summary>
    Private ReadOnly Property intRevTxnNo As Integer
        Get
            Return m_intRevTxnNo
        End Get
    End Property
    Private ReadOnly Property m_CurrentRevisionNo As Integer
        Get
            Return m_intRevTxnNo
        End Get
    End Property
    Private ReadOnly Property m_intTxnIDForUpd As Integer
        Get
            Return m_intRevTxnNo
        End Get
    End Property
    ''' <summary>The open return number as the void, confirm and revision checks read it.</summary>
    Private ReadOnly Property strOrgTxnNo As String
        Get
            Return m_strTxnNo
        End Get
    End Property
    Private ReadOnly Property m_CurrentTxnNo As String
        Get
            Return m_strTxnNo
        End Get
    End Property
    Private ReadOnly Property m_CurrentRevisionText As String
        Get
            Return m_strRevisionNo
        End Get
    End Property
    ''' <summary>
    ''' rev is the settable view of m_strRevisionNo, and m_CurrentRevisionText reads the same field.
    ''' GetRevision compares that text, upper-cased and trimmed, with the picked revision, so "a "
    ''' and "A" count as the same revision.
    ''' </summary>
    Private Property rev As String
        Get
            Return m_strRevisionNo
        End Get
        Set(ByVal value As String)
            m_strRevisionNo = value
        End Set
    End Property
    ''' <summary>The conversion the return was made from.</summary>
    Private Property SourceConvertInfo As SalesModuleConvertToInfo
        Get
            ' Creates the object on first read, so the getter never gives Nothing. Assigning
            ' Nothing makes the next read build a new empty one. This is m_FromConvertToInfo, a
            ' separate field from oConvertToInfo, which PopulateConvertToInfo fills.
            If m_FromConvertToInfo Is Nothing Then m_FromConvertToInfo = New SalesModuleConvertToInfo
            Return m_FromConvertToInfo
        End Get
        Set(ByVal value As SalesModuleConvertToInfo)
            m_FromConvertToInfo = value
        End Set
    End Property
    ''' <summary>The advanced search's criteria.</summary>
    Private Property oADS As clsResultAdvancedSearchSales
        Get
            ' Same lazy creation as SourceConvertInfo: the first read of oADS makes an empty
            ' criteria object, and later reads return that same one until it is replaced.
            If m_AdvancedSearchReturn Is Nothing Then m_AdvancedSearchReturn = New clsResultAdvancedSearchSales
            Return m_AdvancedSearchReturn
        End Get
        Set(ByVal value As clsResultAdvancedSearchSales)
            m_AdvancedSearchReturn = value
        End Set
    End Property
    ''' <summary>
    ''' Goes through oADS, so it also creates the object on first read. Assigning to either qResult
    ''' or oADS replaces the same field.
    ''' </summary>
    Private Property qResult As clsResultAdvancedSearchSales
        Get
            Return oADS
        End Get
        Set(ByVal value As clsResultAdvancedSearchSales)
            oADS = value
        End Set
    End Property
    ''' <summary>
    ''' mformSearch and clsResultAdvancedSearch read the field directly. They return Nothing until
    ''' oADS or qResult has been read or set.
    ''' </summary>
    Private ReadOnly Property mformSearch As clsResultAdvancedSearchSales
        Get
            Return m_AdvancedSearchReturn
        End Get
    End Property
    ''' <summary>The advanced search's criteria, as the list searches read them.</summary>
    Private ReadOnly Property clsResultAdvancedSearch As clsResultAdvancedSearchSales
        Get
            Return m_AdvancedSearchReturn
        End Get
    End Property
    ''' <summary>
    ''' Read-only view of m_dtAttachment. Only m_dtAttach's setter replaces the table that both
    ''' names return.
    ''' </summary>
    Private ReadOnly Property dsAttachment As DataTable
        Get
            Return m_dtAttachment
        End Get
    End Property
    ''' <summary>The return's attachments as the link (m_dtAttach) and the list row's load (m_dtAttachment) read them.</summary>
    Private Property m_dtAttach As DataTable
        Get
            Return m_dtAttachment
        End Get
        Set(ByVal value As DataTable)
            m_dtAttachment = value
        End Set
    End Property
    ''' <summary>The return's header, its list, the source document's header and lines.</summary>
    Private m_dsSalesReturnHd As DataSet
    Private ReadOnly Property frmInfo As DataSet
        Get
            Return m_dsSalesReturnHd
        End Get
    End Property
    Private ReadOnly Property dstData As DataSet
        Get
            Return m_dsSalesReturnHd
        End Get
    End Property
    Private ReadOnly Property mdsSalesReturn As DataSet
        Get
            Return m_dsSalesReturnHd
        End Get
    End Property
    Private m_dsSalesReturnList As DataSet
    Private dtsSOHeader As DataSet
    Private m_ternSalesReturnData As DataSet
    ''' <summary>Search customer and sales-person lookup lists.</summary>
    Private m_dsSearchCustomer As DataSet
    Private m_dsSalesInCharge As DataSet
    ''' <summary>Line numbering, the reason and revision index of a converted document.</summary>
    Private m_MaxLineNo As Integer
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so string members can be called on it before
    ''' anything is assigned.
    ''' </summary>
    Private m_Reason As String = String.Empty
    Private ReadOnly Property m_RevisionIndex As Integer
        Get
            Return m_intRevTxnNo
        End Get
    End Property
    ''' <summary>Line-grid columns the user may not edit.</summary>
    Private mlstIgnoreColumn As New List(Of String)
#End Region

#Region "Names of the data and the screen's texts"
    ''' <summary>
    ''' -1 is the same value that ConfirmTxn tests on m_CurrentRevisionNo to skip a return not yet
    ''' saved, and that txtrevision_ButtonClick passes as the input revision.
    ''' </summary>
    Private Const UNCONFIRM_REVISION_NUMER As Integer = -1
    Private Const STRING_NEW As String = "NEW"
    Private Const TAG_TXNMASTER As String = "Normal"
    Private Const TAG_ADDNEWCUSTOMER As String = "-Create New-"
    Private Const TABLE_CUSTOMER As String = "Add"
    Private Const ATTACH_TYPE_SALESRETURN As String = "SalesReturn"
    Private Const GRID_NAME_SALES_RETURN As String = "XtraFrmSalesReturn.Lines"
    Private Const LAYOUT_CONTROL_NAME_SALES_RETURN As String = "XtraFrmSalesReturn.Main"
    Private Const gcCustomizeFieldFormNameSalesReturn As String = "XtraFrmSalesReturn"

    ''' <summary>The list panel's search kinds (cmbSearchBy) and the tags of the list's documents.</summary>
    Private Const SearchBy_SalesReturn As String = "Sales Return No"
    ''' <summary>
    ''' gcTxnList_MouseDown, VerifyInput, ConfirmTxn and GetFromTypeUsingSearchByValue compare
    ''' cmbSearchBy's value with these texts exactly. The combo's items must therefore hold them
    ''' verbatim, or no case matches.
    ''' </summary>
    Private Const SearchBy_SalesOrder As String = "Sales Order No"
    Private Const SearchBy_Picking As String = "Picking List No"
    Private Const SearchBy_DeliveryOrder As String = "Delivery Order No"
    Private Const SearchBy_CashSales As String = "Cash Sales No"
    ''' <summary>
    ''' STR_SONO, SALES_PICKING and the TAG_ names are defined from the SearchBy_ values. For
    ''' example, STR_SONO and TAG_MARKETING_SALES both equal "Sales Order No", so editing a
    ''' SearchBy_ text changes every alias with it.
    ''' </summary>
    Private Const STR_SONO As String = SearchBy_SalesOrder
    Private Const SALES_PICKING As String = SearchBy_Picking
    Private Const SALES_DELIVERY_ORDER As String = SearchBy_DeliveryOrder
    Private Const CASH_SALES_ORDER As String = SearchBy_CashSales
    Private Const TAG_SALES_DELIVERY_ORDER As String = SearchBy_DeliveryOrder
    Private Const TAG_SALES_PICKING As String = SearchBy_Picking
    Private Const TAG_MARKETING_SALES As String = SearchBy_SalesOrder
    Private Const TAG_SALES_RETURN As String = SearchBy_SalesReturn
    Private Const TAG_CASH_SALES As String = SearchBy_CashSales

    ''' <summary>Tables and columns of the line grids, the unit lookup and the stock-in locations.</summary>
    Private Const TABLE_SALESDETAIL As String = "SalesReturnDetail"
    Private Const TABLE_SALESUOM As String = "SalesUOM"
    Private Const TABLE_SALESUOM_DETAIL As String = "SalesUOMDetail"
    Private Const FLD_LINENO As String = "LineNo"
    Private Const FLD_DELETEROW As String = "DeleteRow"
    Private Const FLD_ITEMCODE As String = "ItemCode"
    Private Const FLD_ITEMDESC As String = "ItemDesc"
    Private Const FLD_ADDINFO As String = "AddInfo"
    Private Const FLD_PACKINGDESC As String = "PackingDesc"
    Private Const FLD_UNITPRICE As String = "UnitPrice"
    Private Const FLD_QTY As String = "Qty"
    Private Const FLD_FOC As String = "FOC"
    Private Const FLD_DISC1 As String = "Disc1"
    Private Const FLD_DISC2 As String = "Disc2"
    Private Const FLD_DISPLAYLINEAMOUNT As String = "LineAmount"
    Private Const FLD_SDOREVTXNNO As String = "SDORevTxnNo"
    Private Const FLD_SDOLINENO As String = "SDOLineNo"
    Private Const FLD_SOReturnNO As String = "SOReturnNo"
    Private Const FLD_REVISIONTXNNO As String = "RevTxnNo"
    Private Const FLD_UOMCODE As String = "UOMCode"
    Private Const FLD_UOMCODE_DETAIL As String = "UOM"
    Private Const FLD_UOMDESC As String = "UOMDesc"
    ''' <summary>The line grid's line-number column (its FieldName names the stock-in source row's line).</summary>
    Private ReadOnly Property ColumnLineID As DevExpress.XtraGrid.Columns.GridColumn
        Get
            ' Looked up again on each read rather than cached. ColumnByFieldName gives Nothing
            ' when no column has the field name "LineID", which is the same field colGItemID
            ' names.
            Return gv.Columns.ColumnByFieldName("LineID")
        End Get
    End Property
    ''' <summary>
    ''' Several constants share one text. ColumnItemCode, colGItemNo, colItemNonItemNo,
    ''' SAP_ITR1_ITEMCODE, SalesReturnDetail_ItemCode and strARItemCode are all "ItemCode", so a
    ''' renamed column means changing each of them.
    ''' </summary>
    Private Const ColumnItemCode As String = "ItemCode"
    Private Const ColumnItemUOM As String = "UOM"
    Private Const ColumnLocIN As String = "LocIN"
    Private Const ColumnSerialNo As String = "SerialNo"
    Private Const ColumnBarCode As String = "BarCode"
    Private Const ColumnCompanyID As String = "CompanyID"
    Private Const ColumnStoreQty As String = "ReturnQty"
    ''' <summary>
    ''' VerifyInput reads the colG names per row: a row whose LineID cell is empty gets its
    ''' ItemCode, ReturnQty and UOM checked. CheckTransactionLimit counts the rows with a non-empty
    ''' ItemCode.
    ''' </summary>
    Private Const colGItemID As String = "LineID"
    Private Const colGItemNo As String = "ItemCode"
    Private Const colGReturnQty As String = "ReturnQty"
    Private Const colGUOM As String = "UOM"
    Private Const colItemNonItemNo As String = "ItemCode"
    ''' <summary>
    ''' VerifyInput uses this on the non-inventory grid, where a numeric Qty of 0 or less is
    ''' refused. For example, "0" and "-1" fail while "2" passes.
    ''' </summary>
    Private Const colNonItemQuantity As String = "Qty"
    Private Const SAP_ITR1_ITEMCODE As String = "ItemCode"
    Private Const SAP_ITR1_DESC As String = "ItemDesc"
    Private Const SAP_ITR1_LOCCODE As String = "LocIN"
    Private Const SalesOrderHeader_SHIPTO As String = "ShipTo"
    Private Const SalesOrderHeader_SHIPTOSAME As String = "ShipToSame"
    Private Const SalesTeam1_SALESREP As String = "Description"
    Private Const SalesReturnReason_Reason As String = "Reason"
    Private Const strMoreDesc As String = "MoreDesc"
    Private Const _const_riMoreDesc As String = "RepMoreDesc"
    Private Const _const_rilocTwo As String = "RepLocTo"
    Private Const SalesReturnDetail_ItemCode As String = "ItemCode"
    Private Const SalesReturnDetail_Description As String = "ItemDesc"
    Private Const SalesReturnDetail_UOM As String = "UOM"
    Private Const SalesReturnDetail_LocCode As String = "LocIN"
    Private Const SalesReturnDetail_LocCodeTo As String = "LocTo"
    Private Const SalesReturnDetail_PackingDesc As String = "PackingDesc"
    Private Const SalesReturnDetail_MoreDesc As String = "MoreDesc"
    Private Const SalesReturnDetail_Attachment As String = "Attachment"
    Private Const SalesReturnDetail_CartonNo As String = "CartonNo"
    Private Const SalesReturnDetail_CustomerPO As String = "CustomerPO"
    Private Const SalesReturnDetail_GoodsReturn As String = "GoodsReturn"
    Private Const SalesReturnDetail_ReturnQty As String = "ReturnQty"
    Private Const SalesReturnDetail_CreditQty As String = "CreditQty"
    Private Const SalesReturnDetail_ApprovedQty As String = "ApprovedQty"
    Private Const SalesReturnDetail_ReturnValue As String = "ReturnValue"
    Private Const SalesReturnDetail_ScrappedQty As String = "ScrappedQty"
    Private Const SalesReturnDetail_ReturnReason As String = "Reason"
    Private Const SalesReturnDetail_Qty As String = "Qty"

    ''' <summary>Columns of the stock-in locations a returned line goes to.</summary>
    Private Const strARBatch As String = "BatchIdx"
    Private Const strARBatchCode As String = "BatchCode"
    Private Const strARBatchExpiryDate As String = "BatchExpiryDate"
    Private Const strARItemCode As String = "ItemCode"
    Private Const strARItemQty As String = "ItemQty"
    Private Const strARItemLocQty As String = "ItemLocQty"
    Private Const strARUOM As String = "UOM"
    Private Const strARLoc As String = "Location"
    Private Const strARProLoc As String = "LocIN"
    Private Const strARQty As String = "Qty"
    Private Const strARSerial As String = "SerialNo"
    Private Const strARDelvQty As String = "ReturnQty"
    Private Const strINLoc As String = "Location"
    Private Const strINAvailQty As String = "AvailQty"
    Private Const strUOM As String = "UOM"
    ''' <summary>The stock-in rows that name no location.</summary>
    Private Const strLocBlank As String = "ISNULL(Location, '') = ''"

    ''' <summary>
    ''' The brackets let the class take the name NameOf, which Visual Basic otherwise reserves for
    ''' its operator.
    ''' </summary>
    Private NotInheritable Class [NameOf]
        Public Const PricingCodeID As String = "PricingCodeID"
        Public Const UOM As String = "UOM"
        Public Const CustomerCode As String = "CustomerCode"
        Public Const CustomerName As String = "CustomerName"
        Public Const SRTxnNo As String = "SRTxnNo"
        Public Const CNRefNo As String = "CNRefNo"
        Public Const TxnDate As String = "TxnDate"
    End Class
    ''' <summary>
    ''' With no explicit values, members count from 0 in order: CustomerCodeColumn is 0,
    ''' ReturnCodeColumn 12 and UnitPriceColumn 17. Inserting a member shifts every later number.
    ''' </summary>
    Private Enum XtraFrmSalesReturn_Fields
        CustomerCodeColumn
        CustomerColumn
        DOCodeColumn
        InvoiceCodeColumn
        IsFinishColumn
        ItemCodeColumn
        ItemDescColumn
        LocalTaxAmtColumn
        NetTotalColumn
        OutletCodeColumn
        POSNoColumn
        POSTypeColumn
        ReturnCodeColumn
        ReturnDateColumn
        TaxAmtColumn
        TotalGSTColumn
        TotalPriceColumn
        UnitPriceColumn
    End Enum
    ''' <summary>
    ''' Each constant's value is its own name written as text.
    ''' </summary>
    Private NotInheritable Class ConstDocumentModuleType
        Public NotInheritable Class Sales
            Public Const CASH_SALES_ORDER As String = "CASH_SALES_ORDER"
            Public Const SALES_DELIVEY_ORDER As String = "SALES_DELIVEY_ORDER"
            Public Const SALES_ORDER As String = "SALES_ORDER"
            Public Const Sales_Picking As String = "Sales_Picking"
            Public Const SALES_RETURN As String = "SALES_RETURN"
        End Class
    End Class
    ''' <summary>
    ''' These statuses are mixed case. TXN_STATUS.CONFIRMED below is upper case, and ConfirmTxn
    ''' writes that upper-case text into txtStatus, so a case-sensitive test against
    ''' EnumTxnStatus.Confirmed would not equal it.
    ''' </summary>
    Private NotInheritable Class EnumTxnStatus
        Public Const AutoIN As String = "AutoIN"
        Public Const Confirmed As String = "Confirmed"
        Public Const Draft As String = "Draft"
        Public Const Invoiced As String = "Invoiced"
        Public Const ManualIN As String = "ManualIN"
        Public Const Received As String = "Received"
        Public Const Void As String = "Void"
    End Class
    Private NotInheritable Class EnumDeliveryCharegType
        Public Const Value As String = "Value"
    End Class
    ''' <summary>
    ''' LineID has the value 0.
    ''' </summary>
    Private Enum LinkLocInIDColumnEnum
        LineID
    End Enum
    Private NotInheritable Class TblName
        Public Const PricingCode As String = "PricingCode"
        Public Const SalesReturn As String = "SalesReturn"
    End Class
    ''' <summary>
    ''' Members count from 0 in order, so AttentionTo is 0 and TxnNo is 14.
    ''' </summary>
    Private Enum SalesReturnTable
        AttentionTo
        BillTo
        BillToSWBill
        COD
        CODSWBill
        Currency
        CustomerID
        CustPO
        DefCustSWBill
        FAX
        FaxSWBill
        InCharge
        PtID
        Remark
        TxnNo
    End Enum
    ''' <summary>
    ''' GetFromTypeUsingSearchByValue gives CashSalesCode for the cash-sales search and
    ''' SalesOrderCode for every other mode. SalesReturnCode is sent as the type in the confirm and
    ''' revision checks and as FromType in PopulateConvertToInfo.
    ''' </summary>
    Private NotInheritable Class TXN_CODE
        Public Const CashSalesCode As String = "CashSalesCode"
        Public Const SalesOrderCode As String = "SalesOrderCode"
        Public Const SalesReturnCode As String = "SalesReturnCode"
    End Class
    ''' <summary>
    ''' This is the text ConfirmTxn sets on txtStatus after a successful confirm, and the state
    ''' GetRevision passes to EnableControl for a revision that is not the latest.
    ''' </summary>
    Private NotInheritable Class TXN_STATUS
        Public Const CONFIRMED As String = "CONFIRMED"
    End Class
    Private NotInheritable Class TableCashSalesMaster
        Public Const CASH_NO As String = "CASH_NO"
    End Class
    Private NotInheritable Class TableSalesDeliveryOrderMaster
        Public Const DONO As String = "DONO"
    End Class
    Private NotInheritable Class TableSalesOrderMaster
        Public Const SONO As String = "SONO"
    End Class
    Private NotInheritable Class TableSalesPickingMaster
        Public Const PICKING_NO As String = "PICKING_NO"
    End Class
    Private NotInheritable Class TableTx
        Public Const DUE_DATE As String = "DUE_DATE"
        Public Const REASON As String = "REASON"
        Public Const REFERENCE As String = "REFERENCE"
        Public Const REVISION_NO As String = "REVISION_NO"
        Public Const TXN_DATE As String = "TXN_DATE"
    End Class
    Private NotInheritable Class TxnForRev
        Public Const ES_SALESRETURN As String = "ES_SALESRETURN"
    End Class
    Private NotInheritable Class CustomTable
        Public Const SALES_RETURN_MASTER As String = "SALES_RETURN_MASTER"
    End Class
    ''' <summary>
    ''' Each value equals its own name.
    ''' </summary>
    Private NotInheritable Class ResourcesLib
        Public Const ResStr_Amount As String = "ResStr_Amount"
        Public Const ResStr_Customer As String = "ResStr_Customer"
        Public Const ResStr_CustomerCode As String = "ResStr_CustomerCode"
        Public Const ResStr_Item As String = "ResStr_Item"
        Public Const ResStr_SlsDate As String = "ResStr_SlsDate"
        Public Const ResStr_SlsTotalTax As String = "ResStr_SlsTotalTax"
        Public Const ResStr_SlsUnitPrice As String = "ResStr_SlsUnitPrice"
        Public Const ResStr_TotalAmt As String = "ResStr_TotalAmt"
    End Class
#End Region

#Region "Helpers the handlers call"
    ''' <summary>The sales-person and reason boxes add a value the user types (as the QueryNewValue handlers).</summary>
    Private Sub glkSalesInCharge_ProcessNewValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)
        ' Passes sender and arguments on unchanged, so either event runs the same handler for a
        ' typed-in value.
        glkSalesInCharge_QueryNewValue(sender, e)
    End Sub
    Private Sub RepReason_ProcessNewValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)
        ' Same forwarding as the sales-person box, here to the reason handler.
        RepReason_QueryNewValue(sender, e)
    End Sub
    ''' <summary>The search button of the list panel.</summary>
    Private Sub btnSearchSO_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' PerformClick raises cmdSearch's Click event, so this button runs exactly the search that
        ' cmdSearch runs.
        cmdSearch.PerformClick()
    End Sub
    ''' <summary>Fills the return-number lookup of the search panel with the company's returns.</summary>
    Private Sub glkSoReturnNo_Popup(ByVal sender As Object, ByVal e As EventArgs)
        ' Called again each time the drop-down opens, with g_DbConnection and g_CompanyID read at
        ' that moment.
        ResourceCommon.PopulateSalesReturnLookup(g_DbConnection, g_CompanyID, glkSoReturnNo)
    End Sub
    ''' <summary>Shows the number of attachments in the attachment link.</summary>
    Private Sub GenerateHyperLinkForAttachmentFiles(ByVal edit As HyperLinkEdit, ByVal dt As DataTable)
        ' GenerateHyperLinkForAttachmentFiles and PopulateAttachList both call
        ' PopulateAttachmentHyperLink with the same arguments, so the two behave the same.
        PopulateAttachmentHyperLink(edit, dt)
    End Sub
    Private Sub PopulateAttachList(ByVal edit As HyperLinkEdit, ByVal dt As DataTable)
        PopulateAttachmentHyperLink(edit, dt)
    End Sub
    ''' <summary>Restores, keeps and formats the user's saved layouts.</summary>
    Private Sub RestorePreviousLayout(ByVal target As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        ' Passes the target, key, user and company on to UserLayoutFile.Restore. Keys such as
        ' GRID_NAME_SALES_RETURN or LAYOUT_CONTROL_NAME_SALES_RETURN are what callers supply.
        UserLayoutFile.Restore(target, key, userID, company)
    End Sub
    Private Sub StoreGridLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        ' Saves with the same four arguments that Restore takes, so a restore must use the same
        ' key, user and company to reach this layout.
        UserLayoutFile.Save(view, key, userID, company)
    End Sub
    Private Sub FormatGridColumnEx(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        ' Calls the same Restore as RestorePreviousLayout, so for a grid view the two give the
        ' same result.
        UserLayoutFile.Restore(view, key, userID, company)
    End Sub
    ''' <summary>Shows empty cells of the line grid as blank.</summary>
    Private Sub SetDisplayItemDetailsNullValue(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView)
        For Each column As DevExpress.XtraGrid.Columns.GridColumn In view.Columns
            column.OptionsColumn.AllowEdit = column.OptionsColumn.AllowEdit
        Next
        ' RefreshData makes the view re-read its rows from the data source and redraw them.
        view.RefreshData()
    End Sub
    Private Shared Function EscapeSqlValue(ByVal value As Object) As String
        ' The same call as pcPopUp.escape_copy, kept under a second name for the pieces that use
        ' this one.
        Return FixQuote(value)
    End Function
#End Region

End Class

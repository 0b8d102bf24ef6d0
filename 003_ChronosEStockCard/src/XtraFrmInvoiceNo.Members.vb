' Gives the sales invoice form one set of names for shared session values, the open invoice's
' state, data names and small handler helpers. Most properties hold no state of their own: they
' read a global or a backing field each time they are called, so a later change to that value
' shows on the next read. Several names map onto the same backing field, so setting the invoice
' number, revision key or revision text through one name changes it for all the others. The nested
' classes hold only constants or shared forwarders, so none of them needs to be created or set up
' before use.
Imports DevExpress.XtraEditors

''' <summary>
''' Members of the sales invoice screen that its pieces use and no piece declares: the names the
''' pieces give the connection, company, user and main window, the open invoice under the names
''' each piece reads it by, the column, table, status and search names of its data, and the
''' helpers its handlers call.
''' </summary>
Partial Public Class XtraFrmInvoiceNo

#Region "The one connection, company, user and main window under the names the pieces use"
    ''' <summary>
    ''' Each DBsetting-typed name from here down to pbProgressBar returns g_DbConnection as it
    ''' stands at the call. All of them have only a getter, so none of them can replace the shared
    ''' connection.
    ''' </summary>
    Private ReadOnly Property gconnSQL As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property m_DBSetting As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property ProgID As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property enDBSetting As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property gBytLngCodeMalay As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property g_GiroDBConnectionString As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property gv_DBSetting As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property oAppVar As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    ''' <summary>The connection a new sales order object is given.</summary>
    Private ReadOnly Property pbProgressBar As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    ''' <summary>
    ''' Each Integer-typed name from here down to oLogon returns g_CompanyID, read again at every
    ''' call, so no copy of it is kept here.
    ''' </summary>
    Private ReadOnly Property EnterpriseID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property UserID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property DBSvrType As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property EXECUTABLE_TYPE As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property gStrClientCode As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property g_SysDBConnectionString As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property gv_key As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property oLogon As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    ''' <summary>The company as the customer lookup takes it (text).</summary>
    Private ReadOnly Property ViewEditDBName As String
        Get
            ' CStr gives the company number as plain decimal text, so a company of 12 is passed to
            ' the lookup as "12".
            Return CStr(g_CompanyID)
        End Get
    End Property
    ''' <summary>
    ''' Each ClsUserManager-typed name from here down to User1MstUserProfile returns g_CurrentUser
    ''' as it stands at the call.
    ''' </summary>
    Private ReadOnly Property g_objUserInfo As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property gv_SecurityManger As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property oUserInfo As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property User1MstUserProfile As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    ''' <summary>The local (home) currency.</summary>
    Private ReadOnly Property gv_str_DefCurrencyID As String
        Get
            ' The local currency is read from g_BaseCurrency at each call, so the screen always
            ' sees the current setting.
            Return g_BaseCurrency
        End Get
    End Property
    Private ReadOnly Property gstrDateFormat As String
        Get
            Return g_BaseCurrency
        End Get
    End Property
    Private ReadOnly Property g_strCurLang As String
        Get
            ' The language is read from modGlobal.CurrentLanguage at each call, so a language
            ' change made elsewhere shows on the next read.
            Return modGlobal.CurrentLanguage
        End Get
    End Property
    ''' <summary>The main window, which opens the documents an invoice converts into.</summary>
    Private ReadOnly Property UpperframeSO As XtraFrmMain
        Get
            ' Returns g_MainForm as it is at the call, so the main window must be set before a
            ' conversion opens a document through this name.
            Return g_MainForm
        End Get
    End Property
    ''' <summary>Session values as the pieces read them through _param.</summary>
    Private NotInheritable Class _param
        ''' <summary>
        ''' These members are Shared, so callers use them as _param.g_DBSetting and so on, without
        ''' an instance; each one forwards to a global at every read.
        ''' </summary>
        Public Shared ReadOnly Property g_DBSetting As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        Public Shared ReadOnly Property m_UserGroupID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        Public Shared ReadOnly Property g_CurrentCurr As String
            Get
                Return g_BaseCurrency
            End Get
        End Property
        Public Shared ReadOnly Property g_ServerDateFormat As String
            Get
                ' The server date format is read from g_DateFormat, not from g_BaseCurrency.
                Return g_DateFormat
            End Get
        End Property
        Public Shared ReadOnly Property palHotkey_Decimal As Integer
            Get
                ' Gives the number of currency decimal places from g_CurrencyPlace. It is the same
                ' count that strFormatPrice uses.
                Return g_CurrencyPlace
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Terminal and LotusInit are Shared forwarders with no state, so Terminal.DBConnection and
    ''' LotusInit.AppConfiguration both return the same connection as gconnSQL.
    ''' </summary>
    Private NotInheritable Class Terminal
        Public Shared ReadOnly Property DBConnection As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        Public Shared ReadOnly Property globaluser As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property
    End Class
    Private NotInheritable Class LotusInit
        Public Shared ReadOnly Property AppConfiguration As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
    End Class
    ''' <summary>Texts the language file gives; a text it does not give is its key.</summary>
    Private NotInheritable Class TextLib
        ''' <summary>
        ''' Returns the key unchanged whatever the section, so the text a caller shows is the key
        ''' itself. For example, ReadLanguageValue("Msg", "Save") gives "Save".
        ''' </summary>
        Public Shared Function ReadLanguageValue(ByVal section As String, ByVal key As String) As String
            Return key
        End Function
    End Class
    Private NotInheritable Class g_clsGeneralSP
        ''' <summary>
        ''' Returns its argument unchanged, so a caller's text is shown exactly as passed in.
        ''' </summary>
        Public Shared Function GetLocalizeText(ByVal text As String) As String
            Return text
        End Function
    End Class
    Private NotInheritable Class ModGeneral
        ''' <summary>Restores the user's saved columns of a list.</summary>
        Public Shared Sub FillSelectedColumn(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal company As Integer)
            ' Forwards to UserLayoutFile.Restore with the caller's key, user and company, so a
            ' list's saved columns are found under that key for that user and company.
            UserLayoutFile.Restore(view, key, userID, company)
        End Sub
    End Class
#End Region

#Region "The open invoice under the names the pieces read it by"
    ''' <summary>The conversion the invoice was made from (FromConvertToInfo).</summary>
    Protected Property m_ConvertInfo As SalesModuleConvertToInfo
        Get
            ' Created on first read when the backing field is Nothing, so callers never get
            ' Nothing, and later reads return the same object until a new one is set. Setting
            ' Nothing makes the next read create a fresh, empty conversion.
            If objSIConvertInfo Is Nothing Then objSIConvertInfo = New SalesModuleConvertToInfo
            Return objSIConvertInfo
        End Get
        Set(ByVal value As SalesModuleConvertToInfo)
            objSIConvertInfo = value
        End Set
    End Property
    ''' <summary>The same conversion, as InitConvertFromData and the list's picking and delivery order conversions read it.</summary>
    Private ReadOnly Property ConvertInfo As SalesModuleConvertToInfo
        Get
            ' Reads through m_ConvertInfo rather than the field, so it shares the lazy creation
            ' and never returns Nothing.
            Return m_ConvertInfo
        End Get
    End Property
    Private Property m_InvoiceNo As String
        Get
            ' A Nothing number reads as an empty string, so callers can compare or join it without
            ' a null check. m_TxnCode below returns the same field without this substitution.
            Return If(strTxnNo, String.Empty)
        End Get
        Set(ByVal value As String)
            strTxnNo = value
        End Set
    End Property
    ''' <summary>
    ''' The open invoice's revision text, as a new invoice (m_RevisionNo), the load
    ''' (m_strInvoiceRevision) and the save (strRevNo) set it; the save and the revision pick compare
    ''' the revision box with it.
    ''' </summary>
    Private Property strRevNo As String
        Get
            ' strRevNo and m_strInvoiceRevision both read and write m_RevisionNo. A revision set
            ' by a new invoice, the load or the save is therefore what the revision box is
            ' compared with.
            Return m_RevisionNo
        End Get
        Set(ByVal value As String)
            m_RevisionNo = value
        End Set
    End Property
    Private Property m_strInvoiceRevision As String
        Get
            Return m_RevisionNo
        End Get
        Set(ByVal value As String)
            m_RevisionNo = value
        End Set
    End Property
    ''' <summary>
    ''' The open invoice's number and revision key, as a new invoice (m_TxnCode, m_EditRowID) and the
    ''' save (strTxnNo, intRevNo) set them; the save, confirm, void and print read strTxnNo and
    ''' intRevNo.
    ''' </summary>
    Private Property m_TxnCode As String
        Get
            ' Returns strTxnNo as it is, so it is Nothing while no number has been set, unlike
            ' m_InvoiceNo.
            Return strTxnNo
        End Get
        Set(ByVal value As String)
            strTxnNo = value
        End Set
    End Property
    Private Property m_EditRowID As Integer
        Get
            ' m_EditRowID and m_TxnID both read and write intRevNo. DeleteAttachmentRecord also
            ' reads intRevNo, so all of them follow the same revision key.
            Return intRevNo
        End Get
        Set(ByVal value As Integer)
            intRevNo = value
        End Set
    End Property
    Private Property m_TxnID As Integer
        Get
            Return intRevNo
        End Get
        Set(ByVal value As Integer)
            intRevNo = value
        End Set
    End Property
    ''' <summary>The advanced search's criteria.</summary>
    Private Property m_AdvSearchParams As clsResultAdvancedSearchSales
        Get
            ' Created on first read when empty, like m_ConvertInfo. oAdvancedSearch below reads
            ' the field directly, so it returns Nothing until this property has been read or set.
            If oSearchResult Is Nothing Then oSearchResult = New clsResultAdvancedSearchSales
            Return oSearchResult
        End Get
        Set(ByVal value As clsResultAdvancedSearchSales)
            oSearchResult = value
        End Set
    End Property
    Private ReadOnly Property oAdvancedSearch As clsResultAdvancedSearchSales
        Get
            Return oSearchResult
        End Get
    End Property
    Private ReadOnly Property g_dtAttachments As DataTable
        Get
            ' A read-only name for m_dtAttachment; only dtAttachment can replace the table.
            Return m_dtAttachment
        End Get
    End Property
    ''' <summary>The invoice's attachments as the link and the save read them.</summary>
    Private Property dtAttachment As DataTable
        Get
            Return m_dtAttachment
        End Get
        Set(ByVal value As DataTable)
            m_dtAttachment = value
        End Set
    End Property
    ''' <summary>The invoice list, the open invoice's header and the customer's delivery address.</summary>
    Private m_dsTxnList As New DataSet
    Private ReadOnly Property dstTxnList As DataSet
        Get
            Return m_dsTxnList
        End Get
    End Property
    Private dstTxnMaster As New DataSet
    ''' <summary>
    ''' Unlike the two DataSets above it, this one starts as Nothing and stays so until it is
    ''' assigned.
    ''' </summary>
    Private m_dsShipInfo As DataSet
    ''' <summary>The reserve fields the custom labels added.</summary>
    Private m_colReserveControl As New Collection
    ''' <summary>The contact person of the customer a sales order is converted for.</summary>
    Private m_CustomerID As String = String.Empty
    ''' <summary>The search kind the list shows after a conversion.</summary>
    Private ReadOnly Property m_FindCriType As String
        Get
            ' Always gives the constant DB_TABLE_SALESDELIVERYORDER ("Delivery Order") and has no
            ' setter, so the list's search kind after a conversion cannot be changed here.
            Return DB_TABLE_SALESDELIVERYORDER
        End Get
    End Property
    ''' <summary>Line numbering of a converted sales order.</summary>
    Private intl_Dtl_KEY As Integer
    ''' <summary>Off: converting into an invoice does not pick the order's stock itself.</summary>
    Private Const bAutoPicking As Boolean = False
    ''' <summary>Display formats of prices, quantities and exchange rates.</summary>
    Private ReadOnly Property strFormatPrice As String
        Get
            ' Joins "N" with the currency decimal count to make a .NET standard numeric format.
            ' With 2 places this is "N2", which shows 1234.5 as 1,234.50 in a culture that uses
            ' commas for grouping.
            Return "N" & g_CurrencyPlace
        End Get
    End Property
    Private ReadOnly Property strFormatQty As String
        Get
            ' Uses g_DecimalPlace, not the currency places, so quantities and prices can show
            ' different numbers of decimals.
            Return "N" & g_DecimalPlace
        End Get
    End Property
    Private ReadOnly Property gFormatExchangeRateString As String
        Get
            ' The lower-case "n" means the same as "N", because .NET standard format letters
            ' ignore case; exchange rates therefore show as many decimals as prices.
            Return "n" & g_CurrencyPlace
        End Get
    End Property
#End Region

#Region "Names of the data and the screen's texts"
    ''' <summary>
    ''' NewMark and NEW_INVOICE_NO hold the same text, as do DRAFT and NewTransactionCode, so a
    ''' value written under one name matches a test made under the other.
    ''' </summary>
    Private Const ADD_NEW_VALUE As String = "-Create New-"
    Private Const NewMark As String = "NEW"
    Private Const DRAFT As String = "NEXT"
    Private Const NewTransactionCode As String = "NEXT"
    Private Const RevisionCode As String = "0"
    Private Const NEW_INVOICE_NO As String = "NEW"
    Private Const TxnParentGroup As String = "SO"
    Private Const SALE_INVOICE_FORM_NO As String = "SI"
    Private Const DB_TABLE_SALESDELIVERYORDER As String = "Delivery Order"
    Private Const TABLE_MODE As String = "Add"

    ''' <summary>Statuses of an invoice.</summary>
    Private Const CONFIRMED As String = "Confirmed"
    ''' <summary>
    ''' DELETED takes its value from the shared Constants.STATUS_VOID instead of a literal, so it
    ''' follows whatever that member holds.
    ''' </summary>
    Private Const DELETED As String = Constants.STATUS_VOID
    Private Const VOID As String = "Void"
    Private Const PARTIAL_PAID As String = "Partially Paid"
    Private Const FULL_PAID As String = "Fully Paid"
    Private Const FULL_RECEIVE As String = "Fully Received"

    ''' <summary>Tables and columns of the list panel, the unit lookup and the line grid.</summary>
    Private Const SALES_INVOICE_MASTER As String = "SalesInvoiceMaster"
    Private Const TXN_REVISION As String = "RevisionNo"
    Private Const CREATED_BY As String = "CreatedBy"
    Private Const CREATED_TIMESTAMP As String = "CreatedDate"
    Private Const LAST_MODIFIED_BY As String = "ModifiedBy"
    Private Const LAST_MODIFIED_TIMESTAMP As String = "ModifiedDate"
    Private Const GCT_LHS_REVISION As String = "Revision"
    Private Const GCT_LHS_CREATED_BY As String = "Created By"
    Private Const GCT_LHS_CREATED_DATE As String = "Created Date"
    Private Const GCT_LHS_MODIFIED_BY As String = "Modified By"
    Private Const GCT_LHS_MODIFIED_DATE As String = "Modified Date"
    ''' <summary>
    ''' ITEM_BASE_UOM, UNIT_OF_MEASURE, COL_UOM and COL_UOM_COLUMN are all "UOM", so every one of
    ''' them addresses the same column.
    ''' </summary>
    Private Const ITEM_BASE_UOM As String = "UOM"
    Private Const INDEX_ITEM_CODE As String = "ItemCode"
    Private Const UNIT_OF_MEASURE As String = "UOM"
    Private Const [MODULE] As String = "SalesInvoiceDetail"
    Private Const tbSalesDtlName As String = "tblSales_Invoice_Detail"

    ''' <summary>
    ''' COL_IDX and COL_NO both name the intIdx column.
    ''' </summary>
    Private Const COL_IDX As String = "intIdx"
    Private Const COL_NO As String = "intIdx"
    Private Const COL_ITEM_CODE As String = "ItemCode"
    Private Const COL_ITEM_DESC As String = "ItemDesc"
    Private Const COL_QTY As String = "Qty"
    Private Const COL_UOM As String = "UOM"
    Private Const COL_UOM_COLUMN As String = "UOM"
    Private Const COL_DISCOUNT As String = "Discount"
    Private Const COL_LINE_TOTAL As String = "LineTotal"
    Private Const COL_LINE_TOTAL_LOCAL As String = "LocalLineTotal"
    Private Const COL_ITEM_PRICE As String = "ItemPrice"
    Private Const COL_TAX_SCHEME As String = "TaxScheme"
    Private Const COL_TAX_AMOUNT As String = "TaxAmount"
    Private Const COL_DELIVERY_DATE As String = "DeliveryDate"
    Private Const COL_RESERVE_COL1 As String = "ReserveCol1"
    ''' <summary>
    ''' Each _CHK name has the same text as its reserve column, so the check and the value use one
    ''' field.
    ''' </summary>
    Private Const COL_RESERVE_COL1_CHK As String = "ReserveCol1"
    Private Const COL_RESERVE_COL2 As String = "ReserveCol2"
    Private Const COL_RESERVE_COL2_CHK As String = "ReserveCol2"
    Private Const COL_RESERVE_COL3 As String = "ReserveCol3"
    Private Const COL_RESERVE_COL4 As String = "ReserveCol4"
    Private Const COL_RESERVE_COL5 As String = "ReserveCol5"
    Private Const COL_MORE_DESC As String = "MoreDesc"
    Private Const COL_MORE_DESC_FIELD As String = "MoreDesc"
    ''' <summary>
    ''' The lookup, list and new-row names for status and revision key share the same texts, so one
    ''' row can be read by any of them.
    ''' </summary>
    Private Const COL_INVOICE_NO As String = "InvoiceNo"
    Private Const COL_LOOKUP_STATUS As String = "Status"
    Private Const COL_LOOKUP_TXN_ID As String = "RevTxnNo"
    Private Const COL_LIST_STATUS As String = "Status"
    Private Const COL_LIST_TXN_ID As String = "RevTxnNo"
    Private Const COL_NEW_TXN_NO As String = "TxnNo"
    Private Const COL_NEW_INVOICE_NO As String = "InvoiceNo"
    Private Const COL_NEW_STATUS As String = "Status"
    Private Const COL_NEW_DATE As String = "TxnDate"
    Private Const COL_NEW_TXN_ID As String = "RevTxnNo"

    ''' <summary>Columns of the line grid (their captions are set next to them).</summary>
    Private Const cItem As String = "ItemCode"
    Private Const cItemCode As String = "ItemCode"
    Private Const cDesc As String = "ItemDesc"
    Private Const cUOMCode As String = "UOM"
    Private Const cRepresentativeUOMCode As String = "UOM"
    Private Const cBatchNo As String = "BatchNo"
    Private Const cSerialNo As String = "SerialNo"
    Private Const cSelectedQty As String = "Qty"
    Private Const cUnitPrice As String = "ItemPrice"
    Private Const cProjCode As String = "ProjCode"
    Private Const cDeptCode As String = "DeptCode"
    Private Const cDiscPercent As String = "Discount"
    Private Const cAmount As String = "LineTotal"
    Private Const cUnitCost As String = "TaxScheme"
    Private Const cTotalUnitCost As String = "TaxRate"
    Private Const cLCCost As String = "LocalLineTotal"
    Private Const cTotalAmount As String = "TaxAmount"
    Private Const cNettPrice As String = "NettPrice"
    Private Const cFOCQty As String = "FOCQty"
    ''' <summary>
    ''' From here on the values are display captions, some with spaces, not field names. "Total: "
    ''' ends with a space so that an amount can be added straight after it.
    ''' </summary>
    Private Const cItemDescription As String = "Description"
    Private Const cEXPODN As String = "Batch No"
    Private Const cSONo As String = "Serial No"
    Private Const cDiscount As String = "Unit Price"
    Private Const cSplDisc As String = "Project"
    Private Const cTax As String = "Department"
    Private Const cDeliveryCharges As String = "Discount"
    Private Const cGST As String = "Amount"
    Private Const cTaxCodeFromMaster As String = "Tax Code"
    Private Const cTaxPercentage As String = "Tax %"
    Private Const cUomCodePurchase As String = "Nett Price"
    Private Const cTotal As String = "Total: "
    ''' <summary>
    ''' This format is fixed at two decimals, whatever g_DecimalPlace is.
    ''' </summary>
    Private Const cFormatNumericQty As String = "N2"

    ''' <summary>Lookup values of the search panel.</summary>
    Private NotInheritable Class clsModuleObj
        Public Const ComboNullText As String = ""
    End Class
    Private NotInheritable Class myResources
        Public Const DO_HAS_INVOICE_EXIST_BEFORE As String = "The delivery order already has an invoice."
        ''' <summary>The warning that a document was already converted into an invoice.</summary>
        Public Shared Function Msg_DoHasInvoiceExistBefore(ByVal docNo As String, ByVal invoiceNo As String, ByVal docKind As String) As String
            Return docKind & " " & docNo & " has already been converted to invoice " & invoiceNo & "."
        End Function
        Public Const Msg_MENU_DELIVERY_ORDER As String = "Delivery Order"
        Public NotInheritable Class NewTransaction
            ''' <summary>
            ''' Takes the value of CONFIRMED, so a submit status written under this name reads back
            ''' as "Confirmed".
            ''' </summary>
            Public Const NEWTRANSACTION_SUBMIT_STATUS_UNALLOCATED As String = CONFIRMED
        End Class
    End Class
    Private NotInheritable Class CommonAll
        Public Const Deleted As String = "Deleted"
        Public Const Inv_Issued As String = "Inv_Issued"
        Public Const Issued As String = "Issued"
        Public Const New_D As String = "New_D"
        Public Const Normal As String = "Normal"
    End Class
    Private NotInheritable Class CommonInvoice
        Public Const Inv_Date As String = "Inv_Date"
        Public Const Inv_DateDisplay As String = "Inv_DateDisplay"
        Public Const MasterGridView As String = "MasterGridView"
    End Class
    Private NotInheritable Class INV_HdrTbl
        Public Const INVOICENO As String = "INVOICENO"
        Public Const REVISIONTXNNO As String = "REVISIONTXNNO"
        Public Const SONO As String = "SONO"
        Public Const TYPE As String = "EDIT"
    End Class
    Private NotInheritable Class SD_DtlTbl
        Public Const ITEMCODE As String = "ITEMCODE"
        Public Const TABLENAME As String = "SalesInvoiceDetail"
    End Class
    Private NotInheritable Class SecurityManager
        Public NotInheritable Class SecurityControl
            Public Const Invoice_Edit As String = "Invoice_Edit"
        End Class
    End Class
    Private NotInheritable Class clsDeliveryOrderModule
        Public NotInheritable Class DBCOL_DEL_ORDER
            Public Const COMN_COL_NO As String = "COMN_COL_NO"
        End Class
        Public NotInheritable Class DBCol_DeliveryOrder
            Public Const CreatedBy As String = "CreatedBy"
            Public Const DONo As String = "DONo"
            Public Const InvoiceNumber As String = "InvoiceNumber"
            Public Const revTxnNo As String = "revTxnNo"
            Public Const ShipDate As String = "ShipDate"
            Public Const SONO As String = "SONO"
            Public Const txnDate As String = "txnDate"
        End Class
        Public NotInheritable Class DBCol_SalesDeliveryOrderForSales
            Public Const DBColInvoiceNumber As String = "InvoiceNumber"
            Public Const DBColSONO As String = "SONO"
        End Class
        Public NotInheritable Class TxnModuleMain
            Public Const ReportName As String = "SalesDeliveryOrder"
        End Class
    End Class
    Private NotInheritable Class clsII_MultiUOM
        Public NotInheritable Class TxnModuleMain
            Public Const InvoiceName As String = "InvoiceName"
            Public Const PickingName As String = "PickingName"
        End Class
    End Class
    Private NotInheritable Class clsInvoiceModule
        Public Const c_Func As String = "SI"
        Public NotInheritable Class DBCOL_ST_IV
            Public Const COMM_REV_TXN_NO As String = "COMM_REV_TXN_NO"
            Public Const COMM_SO_NO As String = "COMM_SO_NO"
            Public Const TXN_NO As String = "TXN_NO"
        End Class
        Public NotInheritable Class TxnModuleMain
            ''' <summary>
            ''' A Const must be set from a constant expression, so the picking code and report type
            ''' here have to be constants of those classes.
            ''' </summary>
            Public Const PickingName As String = clsNewSalesPickingConstant.TCodes.SalesPicking_Code
            Public Const ReportName As String = clsSysEnum.DocumentType_DO
        End Class
    End Class
    Private NotInheritable Class clsSOAttachmentOp
        Public Const CFKEY As String = "CFKEY"
        Public Const CRECID As String = "CRECID"
    End Class
    Private NotInheritable Class clsSales
        Public Const FLD_NAME_AttentionTo As String = "AttentionTo"
        Public Const FLD_NAME_BillTo As String = "BillTo"
        Public Const FLD_NAME_CompID As String = "CompID"
        Public Const FLD_NAME_CustFaxNo As String = "CustFaxNo"
        Public Const FLD_NAME_CustomerID As String = "CustomerID"
        Public Const FLD_NAME_CustPONo As String = "CustPONo"
        Public Const FLD_NAME_CustTelNo As String = "CustTelNo"
        Public Const FLD_NAME_DefCurrencyID As String = "DefCurrencyID"
        Public Const FLD_NAME_NetAmount As String = "NetAmount"
        Public Const FLD_NAME_PaymentTermID As String = "PaymentTermID"
        Public Const FLD_NAME_Remark As String = "Remark"
        Public Const FLD_NAME_ShipTo As String = "ShipTo"
        Public Const FLD_NAME_ShipToCustFaxNo As String = "ShipToCustFaxNo"
        Public Const FLD_NAME_ShipToCustomerID As String = "ShipToCustomerID"
        Public Const FLD_NAME_ShipToCustTelNo As String = "ShipToCustTelNo"
        Public Const FLD_NAME_TxnNo As String = "TxnNo"
        Public Const FLD_NAME_TxnTaxAmount As String = "TxnTaxAmount"
        ''' <summary>
        ''' TAB_NAME is the same text as SALES_INVOICE_MASTER.
        ''' </summary>
        Public Const TAB_NAME As String = "SalesInvoiceMaster"
    End Class
    Private NotInheritable Class clsSalesDetail
        Public Const FLD_NAME_More_Desc As String = "More_Desc"
    End Class
    Private NotInheritable Class clsSalesPickModule
        Public NotInheritable Class DBCol_SalesPicking
            Public Const PickNo As String = "PickNo"
            Public Const RevisionNumber As String = "RevisionNumber"
        End Class
        Public NotInheritable Class DBCol_SalesPickingForSales
            Public Const DBColPickNo As String = "PickNo"
            Public Const DBColTxnRevision As String = "Revision"
        End Class
        Public NotInheritable Class TxnModuleMain
            Public Const ReportName As String = "PK"
        End Class
    End Class
    Private NotInheritable Class csFieldColumn
        Public Const FieldColumn_AmountWithTax As String = "AmountWithTax"
        Public Const FieldColumn_Contract As String = "Contract"
        Public Const FieldColumn_DeliveryQty As String = "DeliveryQty"
        Public Const FieldColumn_Discount As String = "Discount"
        Public Const FieldColumn_DiscountPercentage As String = "DiscountPercentage"
        Public Const FieldColumn_ItemCode As String = "ItemCode"
        Public Const FieldColumn_LineTotal As String = "LineTotal"
        Public Const FieldColumn_LocationCode As String = "LocationCode"
        Public Const FieldColumn_Quantity As String = "Quantity"
        Public Const FieldColumn_RefPrice As String = "RefPrice"
        Public Const FieldColumn_SOPrice As String = "SOPrice"
        Public Const FieldColumn_TaxAmount As String = "TaxAmount"
        Public Const FieldColumn_TaxSchemeCode As String = "TaxSchemeCode"
        Public Const FieldColumn_UOM As String = "UOM"
    End Class
    Private NotInheritable Class csFieldLookup
        Public Const LookupCode As String = "LookupCode"
    End Class
    Private NotInheritable Class tbSODfn
        Public NotInheritable Class FieldName
            Public Const ItemCode As String = "ItemCode"
            Public Const LocationCode As String = "LocationCode"
            Public Const Price As String = "Price"
            Public Const UOM As String = "UOM"
        End Class
    End Class
#End Region

#Region "Helpers the handlers call"
    ''' <summary>The sales-person box adds a name the user types (as LookupEdit1_ProcessNewValue).</summary>
    Private Sub glkSalesInCharge_ProcessNewValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)
        ' Passes sender and e on unchanged, so how the new name is added and whether it is marked
        ' handled are decided by LookupEdit1_ProcessNewValue.
        LookupEdit1_ProcessNewValue(sender, e)
    End Sub
    ''' <summary>The search button of the list panel.</summary>
    Private Sub btnSearchSO_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Runs the search through cmdSearch's own Click handling, so both buttons follow the same
        ' path.
        cmdSearch.PerformClick()
    End Sub
    ''' <summary>Shows the number of attachments in the attachment link.</summary>
    Private Sub PopulateHyperLinkLookupHeader(ByVal edit As HyperLinkEdit, ByVal dt As DataTable)
        ' Forwards both arguments unchanged to PopulateAttachmentHyperLink.
        PopulateAttachmentHyperLink(edit, dt)
    End Sub
    ''' <summary>Removes an attachment of the open invoice.</summary>
    Private Sub DeleteAttachmentRecord(ByVal attachID As Long)
        ' The revision key and company are read when the call is made, so the attachment is
        ' removed from whichever invoice is open at that moment.
        Dim info As New RemoveAttachmentInfo
        info.intAttachID = attachID
        info.intRevTxnNo = intRevNo
        info.intCompanyID = g_CompanyID
        ' Each call makes a new clsNewSalesInvoice on the shared connection. Call discards
        ' whatever RemoveTxnAttachment returns.
        Call New clsNewSalesInvoice(g_DbConnection).RemoveTxnAttachment(info)
    End Sub
    ''' <summary>Empties the list panel's search fields.</summary>
    Private Sub ResetViewPanel()
        ' Forwards to ClearSearchPanel, so both names empty the same search fields.
        ClearSearchPanel()
    End Sub
    ''' <summary>Restores the user's saved layout and captions of the line grid and the document fields.</summary>
    Private Sub doSetGridCaption(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal language As String, ByVal userID As String, ByVal company As Integer)
        ' The language argument is not used. The layout is keyed by the fixed text
        ' "XtraFrmInvoiceNo.Lines" plus the user and company, so each user of a company gets a
        ' separate saved grid.
        UserLayoutFile.Restore(view, "XtraFrmInvoiceNo.Lines", userID, company)
    End Sub
    Private Sub doSetLayoutCaption(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal language As String, ByVal userID As String, ByVal company As Integer)
        ' This works like the grid restore, but under the separate key "XtraFrmInvoiceNo.Main", so
        ' the grid and field layouts are stored apart.
        UserLayoutFile.Restore(layout, "XtraFrmInvoiceNo.Main", userID, company)
    End Sub
    ''' <summary>Restores the list panel's dock layout saved for this user.</summary>
    Private Sub loadLayoutDockControl(ByVal panel As Object, ByVal formName As String, ByVal userID As String, ByVal company As Integer)
        ' The form name the caller gives is used as the key, so a panel saved under another name
        ' is not found.
        UserLayoutFile.Restore(panel, formName, userID, company)
    End Sub
    ''' <summary>Lets only digits, one decimal point and control keys into an amount box.</summary>
    Private Sub gSub_NumericOnly(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' Control keys such as Backspace and any digit pass through straight away.
        If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Exit Sub
        ' A "." passes only when the box has no point yet; sender must be a Control, or the CType
        ' throws. With "12.5" in the box, a second "." is refused.
        If e.KeyChar = "."c AndAlso Not CType(sender, Control).Text.Contains(".") Then Exit Sub
        ' Marking the key handled stops it reaching the box, so letters and "-" can never be
        ' typed; negative amounts cannot be entered by typing.
        e.Handled = True
    End Sub
#End Region

End Class

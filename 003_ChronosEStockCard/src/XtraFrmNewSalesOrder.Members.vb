' Supplies the shared state, names and small helpers that the sales order screen's other handlers
' rely on, so those handlers compile against one set of members. Most read-only properties are
' aliases: several names each return the same global connection setting, company id, current user
' or base currency, so changing one of those globals changes what every alias returns. Paired
' properties wrap shared backing fields: the order number, the revision number and the attachment
' table can each be reached under more than one name, and a write through any one name is seen
' through the others. Constants fix the column, table, sheet and layout-key names the handlers
' read and write. The helpers at the end forward grid layout work to UserLayoutFile and row
' merging to SummarizeRows, and run the attachment delete and the Excel item check against the
' database.
Imports DevExpress.XtraEditors

''' <summary>
''' Members of the sales order screen that its pieces use and no piece declares: the names the
''' pieces give the connection, company, user, main window and the open order, the column and
''' table names of its data, its messages, and the helpers its handlers call.
''' </summary>
Partial Public Class XtraFrmNewSalesOrder

#Region "The one connection, company, user and main window under the names the pieces use"
    ''' <summary>
    ''' Each of the seven properties from here to GetEnvironmentVariables returns g_DbConnection. So
    ''' SearchSODetail's g_strCon and GetSalesDetails's GetEnvironmentVariables hand
    ''' clsNewSalesOrder the same setting object.
    ''' </summary>
    Private ReadOnly Property _DBSetting1 As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property DBConString As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property g_strCon As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property gs_ConnStr As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property g_SQLConString As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property m_clsGeneralSetting As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property GetEnvironmentVariables As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>
    ''' All seven integer properties from here to gs_DBPrefix return g_CompanyID. Layouts keyed by
    ''' g_BusinessId, the list grid keyed by ProgramID, and GetSalesOrderDetail called with
    ''' ProgramID therefore all receive the company id.
    ''' </summary>
    Private ReadOnly Property gCurUserEntID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property g_BusinessId As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property g_LoginCounter As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property ProgramID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property biz_connstring As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property gs_FiscalID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property gs_DBPrefix As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    ''' <summary>
    ''' The three user properties return g_CurrentUser. The Load handler keys grid and layout
    ''' settings by g_User.UserID, so every alias yields the same key.
    ''' </summary>
    Private ReadOnly Property g_User As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property g_LoginInfo As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property gcllgin As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    ''' <summary>The local (home) currency.</summary>
    Private ReadOnly Property en As String
        Get
            Return g_BaseCurrency
        End Get
    End Property
    ''' <summary>
    ''' Returns the same value as en, so both names always agree on the base currency.
    ''' </summary>
    Private ReadOnly Property gs_BaseCurrencyCode As String
        Get
            Return g_BaseCurrency
        End Get
    End Property

    ''' <summary>The program's settings this screen prices and checks rights with.</summary>
    Private NotInheritable Class CAPP
        ''' <summary>
        ''' The shared members give static access to the same globals the instance aliases use:
        ''' CAPP.UserID yields g_CompanyID and CAPP.ExchangeRate yields the g_BaseCurrency string.
        ''' </summary>
        Public Shared ReadOnly Property DefaultDBSetting As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        Public Shared ReadOnly Property UserID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        Public Shared ReadOnly Property ExchangeRate As String
            Get
                Return g_BaseCurrency
            End Get
        End Property
        Public Shared ReadOnly Property DecimalPlace As Integer
            Get
                Return g_DecimalPlace
            End Get
        End Property
        Public Shared ReadOnly Property Privileges As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property
    End Class

    ''' <summary>
    ''' FormClosing reaches the main window's tab control through g_form_main to close this form's
    ''' tab once a user close is not cancelled.
    ''' </summary>
    Private NotInheritable Class mdlPublic
        Public Shared ReadOnly Property g_form_main As XtraFrmMain
            Get
                Return g_MainForm
            End Get
        End Property
    End Class

    ''' <summary>Words of the screen as the user's language shows them.</summary>
    Private NotInheritable Class gWordList
        ''' <summary>
        ''' The text is returned unchanged, so every caption passed through it shows exactly as
        ''' given.
        ''' </summary>
        Public Shared Function GetLocalizeText(ByVal text As String) As String
            Return text
        End Function
    End Class

    ''' <summary>Edit masks and key filters of the amount boxes.</summary>
    Private NotInheritable Class SharedClass
        Public Shared ReadOnly Property sMaskDefault As String
            Get
                ' Builds a .NET numeric format mask from the decimal setting, e.g. g_DecimalPlace
                ' = 2 gives "n2", a grouped number with two decimals.
                Return "n" & g_DecimalPlace
            End Get
        End Property
        ''' <summary>Lets only digits, one decimal point and control keys into an amount box.</summary>
        Public Shared Sub AllowInteger(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            ' A sender that is not a Control leaves box as Nothing, and then no decimal point is
            ' ever accepted.
            Dim box As Control = TryCast(sender, Control)
            ' Control keys such as Backspace, and every digit, are always let through.
            If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Return
            ' A point is accepted only while the box has none. With "12" a point is accepted; with
            ' "12.5" a second point is rejected.
            If e.KeyChar = "."c AndAlso box IsNot Nothing AndAlso Not box.Text.Contains(".") Then Return
            ' Marking the key handled stops it reaching the box, so a minus sign, letters and a
            ' second point never appear.
            e.Handled = True
        End Sub
    End Class
#End Region

#Region "The open order and its data"
    ''' <summary>The open order's number (the "new" marker until it is saved).</summary>
    Private Property m_strSalesOrderNo As String
        Get
            ' Shares m_strTxnNo with TxnNo, so a number set through m_strSalesOrderNo is what
            ' TxnNo reads back.
            Return m_strTxnNo
        End Get
        Set(ByVal value As String)
            m_strTxnNo = value
        End Set
    End Property
    ''' <summary>The open order's revision transaction number: -1 until it is saved.</summary>
    Private Property m_iRevTxnNo As Integer
        Get
            ' m_iRevTxnNo, intRevTxnNo and RevTxnNo all read m_intRevTxnNo, so setting any
            ' writable one changes all three.
            Return m_intRevTxnNo
        End Get
        Set(ByVal value As Integer)
            m_intRevTxnNo = value
        End Set
    End Property
    ''' <summary>
    ''' Backing field of Revision; it starts empty until some handler assigns it.
    ''' </summary>
    Private m_strRevisioNo As String = String.Empty
    ''' <summary>The open revision as the clear and the report/convert opening (intRevTxnNo), confirm, convert, attachment and print (RevTxnNo) read it.</summary>
    Private Property intRevTxnNo As Integer
        Get
            Return m_intRevTxnNo
        End Get
        Set(ByVal value As Integer)
            m_intRevTxnNo = value
        End Set
    End Property
    Private ReadOnly Property RevTxnNo As Integer
        Get
            Return m_intRevTxnNo
        End Get
    End Property
    ''' <summary>The open order number and revision text as confirm, convert and the revision checks read them.</summary>
    Private ReadOnly Property TxnNo As String
        Get
            Return m_strTxnNo
        End Get
    End Property
    Private ReadOnly Property Revision As String
        Get
            Return m_strRevisioNo
        End Get
    End Property
    ''' <summary>Status filter of the order list.</summary>
    Private mStatus As String = String.Empty

    ''' <summary>
    ''' PopulateTxnMasterData clears this set and adds a copy of the header table, then reads row 0
    ''' of its first table.
    ''' </summary>
    Private dsTxnMaster As New DataSet
    ''' <summary>
    ''' Holds the "TxNList" table the order list grid binds to; GetSalesDetails replaces it only
    ''' when a new table arrives, and the lookup thread fills it.
    ''' </summary>
    Private dsMasterList As New DataSet
    ''' <summary>
    ''' SearchSODetail clears this set and adds a copy of the tblSalesOrderDetail table before
    ''' binding the list grid to a view of it.
    ''' </summary>
    Private m_dsSalesTxnList As New DataSet
    Private m_LHSList As DataSet
    Private mdsSQ As DataSet
    Private mdsItemUOM As DataSet
    Private mtblSOshipto As New DataSet
    Private m_SelectedUOMHash As New DataSet
    Private dsSalesInCharge As DataSet
    Private dsBilLToCust As DataSet
    Private dsSearchCustomer As DataSet
    ''' <summary>
    ''' Starts as an empty table. The setters of dtAttachment and dtCurAttachmentTable can replace
    ''' it, even with Nothing, which is why FormClosing checks for Nothing before calling
    ''' GetChanges.
    ''' </summary>
    Private m_tblAttachmentTable As New DataTable
    ''' <summary>
    ''' This is the table FormClosing passes to RemoveAttachment when the user discards changes and
    ''' it has pending rows.
    ''' </summary>
    Private ReadOnly Property m_dsAttachmentChanges As DataTable
        Get
            Return m_tblAttachmentTable
        End Get
    End Property
    ''' <summary>The order's attachments as the link (dtAttachment) and the list row's load (dtCurAttachmentTable) read them.</summary>
    Private Property dtAttachment As DataTable
        Get
            ' Reads and writes the same field as dtCurAttachmentTable and m_dsAttachmentChanges,
            ' so one table serves every attachment path.
            Return m_tblAttachmentTable
        End Get
        Set(ByVal value As DataTable)
            m_tblAttachmentTable = value
        End Set
    End Property
    ''' <summary>
    ''' Assigning here swaps the table that dtAttachment and m_dsAttachmentChanges return as well.
    ''' </summary>
    Private Property dtCurAttachmentTable As DataTable
        Get
            Return m_tblAttachmentTable
        End Get
        Set(ByVal value As DataTable)
            m_tblAttachmentTable = value
        End Set
    End Property
    Private Property m_FromConvertToInto As SalesModuleConvertToInfo
        Get
            Return m_objConvertToInfo
        End Get
        Set(ByVal value As SalesModuleConvertToInfo)
            m_objConvertToInfo = value
        End Set
    End Property
    ''' <summary>The criteria of the last advanced search, as the quotation search reads them.</summary>
    Private ReadOnly Property m_objAdvSearchResult As clsResultAdvancedSearchSales
        Get
            ' Returns the same object as mSearchDialogCriteria; when it is Nothing,
            ' GetSalesDetails skips the extra criteria.
            Return m_clsResultAdvancedSearchSales
        End Get
    End Property
    ''' <summary>The criteria of the last advanced search.</summary>
    Private ReadOnly Property mSearchDialogCriteria As clsResultAdvancedSearchSales
        Get
            ' GetSalesDetails copies names and users through GetString and the date range as
            ' stored.
            Return m_clsResultAdvancedSearchSales
        End Get
    End Property
    Private m_Rec As DataRow
    Private recKey As Integer
    ''' <summary>Price scheme a new order starts with (the last one).</summary>
    Private maxValue As Object = Nothing
    ''' <summary>Tax scheme a new order starts with (none).</summary>
    Private g_TaxSchemeID As Object = Nothing
    ''' <summary>True warns when an imported line's UOM was filled from the item list.</summary>
    Private WARNING_UOM As Boolean = True
    Private ReadOnly Property NEW_DOCUMENT As String
        Get
            Return Common.EMPTY_GUID
        End Get
    End Property
#End Region

#Region "Codes, captions and messages"
    Private Const IN_QUOTATION As String = "In Quotation"
    Private NotInheritable Class Sales_Order_Status
        Public Const Opened As String = "Opened"
        Public Const ClosedFulfilled As String = "Closed (Fulfilled)"
        Public Const ClosedCancelled As String = "Closed (Cancelled)"
    End Class
    Private Const VOID_STATUS As String = "VOID"
    ''' <summary>strType of the order's void, confirm and reads.</summary>
    Private Const SOD_NEW_SALES_ORDER As String = "SO"
    Private Const constSO As String = clsSystemConstant.TxnIntegerType.typeMaster
    Private Const PROMOTION_SO As String = "Sales Order No"
    Private Const SQUOT_SO As String = "Quotation No"
    Private Const ReviseValue As String = "Revise"
    Private Const IsClosed As String = "Closed"
    Private Const VIEW_AllTax As String = "<New>"
    ''' <summary>Privilege needed to add a tax scheme from the order.</summary>
    Private Const PC_TaxSchemesADD As String = "TaxScheme_ADD"
    Private Const PRO_NEW_TRANSFER_ORDER As String = "XtraFrmNewSalesOrder_TxnList"
    ''' <summary>
    ''' These three keys name the stored layouts: the line grid gv and the header layout lycMain are
    ''' restored on Load, and the list grid in SearchSODetail.
    ''' </summary>
    Private Const strFTN_TXN_ITEM_LINE As String = "XtraFrmNewSalesOrder_gv"
    Private Const strFTN_TXN_ORD_HDR As String = "XtraFrmNewSalesOrder_lycMain"
    Private Const strFTN_TXN_LIST As String = "XtraFrmNewSalesOrder_GridViewTxnList"
    Private Const ENTITY_CUSTOMER As String = XtraFrmCommonSearch.strCustomerSearchType
    ''' <summary>The customer screen's editing mode (XtraFrmCustomer.TableMode) for an edit.</summary>
    Private Const MODE_EDIT As String = "Edit"
    Private Const Msg_COM_VOID_TXN As String = "Void this sales order?"
    Private Const MSG_ALERT_LOAD_EXCEL As String = "Load the order lines from an Excel file?"
    Private Const MSG_WRONG_EXCEL_FORMAT As String = "The file is not an Excel workbook (.xls or .xlsx)."
    Private Const MSG_ERR_IMPORT_FAIL As String = "The Excel file could not be imported."
    Private Const MSG_PROMPT_DISPLAY_INVALID_EXCEL_RECORDS As String = "Some lines of the file were not imported. Show them?"
    Private Const MSG_ALERT_FOR_WRONG_SHEETNAME As String = "The workbook has no sheet named SalesOrder."
    ''' <summary>
    ''' Both extensions are upper case, so a match needs the file's extension upper-cased or
    ''' compared without case.
    ''' </summary>
    Private Const C_EXTENSION_XLS As String = ".XLS"
    Private Const C_EXTENSION_XLSX As String = ".XLSX"
    ''' <summary>
    ''' Jet with Excel 8.0 reads .xls workbooks. The connection string is the provider text, then
    ''' the file path, then the extended properties.
    ''' </summary>
    Private Const C_CONNECTION_XLS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="
    ''' <summary>
    ''' HDR=NO makes the first sheet row come in as data rather than as column names, and IMEX=1
    ''' reads mixed-type columns as text.
    ''' </summary>
    Private Const C_EXCEL_VERSION As String = ";Extended Properties=""Excel 8.0;HDR=NO;IMEX=1"""
    ''' <summary>
    ''' ACE with Excel 12.0 Xml reads .xlsx workbooks, with the same HDR and IMEX settings as the
    ''' .xls string.
    ''' </summary>
    Private Const C_CONNECTION_XLSX As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source="
    Private Const C_EXCEL_VERSION_X As String = ";Extended Properties=""Excel 12.0 Xml;HDR=NO;IMEX=1"""
    Private Const C_SheetName As String = "SALESORDER"
    ''' <summary>
    ''' The query reads the whole used range of the sheet SalesOrder; a workbook without that sheet
    ''' makes the query fail.
    ''' </summary>
    Private Const C_SQL_STATEMENT As String = "SELECT * FROM [SalesOrder$]"
    Private Const C_TitleColumn0 As String = "ITEM CODE"
    Private Const C_TABLE_NAME As String = "ExcelLines"
    Private NotInheritable Class ResultStatus
        Public Const Active As String = "Active"
    End Class
    Private Enum SKF_StockKeepingForm
        SalesQuotation
        CancelledSalesQuotation
        ClosedSalesQuotation
        PartialThruService
        PurchaseOrder
        Invoice
    End Enum
    Private ReadOnly Property gs_UnitCostFormat As String
        Get
            ' Unit costs use g_DecimalPlace, while gs_AmountDecimal below uses g_CurrencyPlace, so
            ' the two can round differently.
            Return "n" & g_DecimalPlace
        End Get
    End Property
    Private ReadOnly Property gs_AmountDecimal As Integer
        Get
            Return g_CurrencyPlace
        End Get
    End Property
    ''' <summary>Captions of the list's columns by field.</summary>
    Private ReadOnly g_dicItemMasterFields As New Dictionary(Of String, String) From {{"strTxnNo", "SO No"}}
    ''' <summary>
    ''' Both constants are "strTxnNo", so SearchSODetail looks up "strTxnNo" in
    ''' g_dicItemMasterFields, finds "SO No", and sets it as the caption of column strTxnNo. A key
    ''' absent from the dictionary would throw KeyNotFoundException.
    ''' </summary>
    Private Const strTXN_FLD_TXN_NO As String = "strTxnNo"
    Private Const strTXN_MST_FLD_TXN_NO As String = "strTxnNo"
#End Region

#Region "Column and table names"
    ''' <summary>Columns of the order header (GetTransactionMaster).</summary>
    Private NotInheritable Class ColName
        ''' <summary>
        ''' PopulateTxnMasterData reads these names from the header row. For example, CustomerName
        ''' maps to "strCustCode", so glkCustomer receives the customer code.
        ''' </summary>
        Public Const TxnNo As String = "strTxnNo"
        Public Const Status As String = "strStatus"
        Public Const CustomerName As String = "strCustCode"
        Public Const CustomerTelNo As String = "strTelNo"
        Public Const FaxNo As String = "strFaxNo"
        Public Const AttentionTo As String = "strContact"
        Public Const CustomerPO As String = "strCustPO"
        Public Const SalesPerson As String = "strSalesRep"
        Public Const TaxSchemeID As String = "intTaxScheme"
        Public Const DeliveryCharges As String = "dblDeliveryCharges"
        Public Const NetAmount As String = "dblNetAmount"
        Public Const Remark As String = "strRemark"
    End Class
    ''' <summary>Columns of the customer lookup (Common.LookupCustomer).</summary>
    Private NotInheritable Class DBCustomer
        Public Const TableName As String = "Customer"
        Public Const TelNo As String = "phone_no_1_contact"
        Public Const Fax As String = "fax_no_1_contact"
        Public Const AttentionTo As String = "contact_person"
        Public Const Term As String = "Term"
        Public Const Currency As String = "Currency"
        Public Const SalesAgent As String = "SalesAgent"
        Public Const Address1 As String = "Address1"
        Public Const Address2 As String = "Address2"
        Public Const Address3 As String = "Address3"
        Public Const Address4 As String = "Address4"
        Public Const Address5 As String = "Address5"
        Public Const City As String = "City"
        Public Const State As String = "State"
        Public Const PostalCode As String = "PostalCode"
        Public Const SAttentionTo As String = "SAttentionTo"
        Public Const SAddress1 As String = "SAddress1"
        Public Const SAddress2 As String = "SAddress2"
        Public Const SAddress3 As String = "SAddress3"
        Public Const SAddress4 As String = "SAddress4"
        Public Const SAddress5 As String = "SAddress5"
        Public Const SCity As String = "SCity"
        Public Const SState As String = "SState"
        Public Const SPostalCode As String = "SPostalCode"
        Public Const SCountry As String = "SCountry"
    End Class
    Private Const TABLE_CustomerAddMoreInfo As String = "CustomerAddMoreInfo"
    Private Const ENTITY As String = "tblTxnList"
    Private Const DISPLAY_TXN_DATE As String = "TxnDate"
    Private Const TXN_NO As String = "strQuoteNo"
    Private Const REVISION_NO As String = "intRevTxnNo"
    ''' <summary>
    ''' SearchSODetail rebinds only when the returned set contains a table with this name; otherwise
    ''' the list stays as it was.
    ''' </summary>
    Private Const strFTN_TXN_DET As String = "tblSalesOrderDetail"
    ''' <summary>Columns of the order lines the checks and the summary use (the line set's, FillSalesQuoteDetailScheme).</summary>
    Private Const ITEM_NO As String = "ItemCode"
    ''' <summary>
    ''' Several constants share one column: ITEM_NO and ITEM_CODE are "ItemCode", QTY and
    ''' EXT_QTY_PER_UOM_SIGN are "FromQty", and UOM_NO, UOM and LOCATION are "BaseUOM". Changing one
    ''' constant moves only the code that uses that name.
    ''' </summary>
    Private Const ITEM_CODE As String = "ItemCode"
    Private Const QTY As String = "FromQty"
    Private Const UOM_NO As String = "BaseUOM"
    Private Const UOM As String = "BaseUOM"
    Private Const UNIT_PRICE As String = "BaseAveUnitPrice"
    Private Const LINE_TOTAL_AMOUNT As String = "LineTotIncTax"
    Private Const DISPLAY_UNIT_PRICE_PER_UOM As String = "BaseAveUnitPrice"
    Private Const EXT_QTY_PER_UOM_SIGN As String = "FromQty"
    Private Const DOC_AMT As String = "LineTotIncTax"
    Private Const LOCATION As String = "BaseUOM"
    Private Const constItemCount As String = "intLineNo"
    Private Const gv_strDesc As String = "strDesc"
    Private Const gv_strMoreDesc As String = "strMoreDesc"
    ''' <summary>Columns of the lines read from an Excel sheet.</summary>
    Private Const Lit_ITEM_CODE As String = "strItemCode"
    ''' <summary>
    ''' Lit_Description and gv_strDesc are both "strDesc", so an Excel line's description lands in
    ''' the column the line grid reads.
    ''' </summary>
    Private Const Lit_Description As String = "strDesc"
    Private Const Lit_QUANTITY As String = "dblQty"
    Private Const Lit_UOM As String = "strUOM"
    Private Const Lit_UnitPrice As String = "dblItemPrice"
    Private Const Lit_UOMCODE As String = "UOM"
    Private Const Lit_AMOUNT As String = "dblLineTotal"
    Private Const Lit_NETAMOUNT As String = "dblNetAmount"
    Private Const Lit_VatAmount As String = "dblTaxAmount"

    Private NotInheritable Class ResultSetting
        Public NotInheritable Class DBCol
            Public Const QuoteNo As String = "strQuoteNo"
            Public Const RevTxnNo As String = "intRevTxnNo"
        End Class
    End Class
    Private NotInheritable Class DBSalesOrder
        Public Const SONO As String = "SONO"
        ''' <summary>
        ''' Defined from ResultSetting.DBCol, so these stay equal to the result columns if those
        ''' names change.
        ''' </summary>
        Public Const QuoteNo As String = ResultSetting.DBCol.QuoteNo
        Public Const RevNo As String = ResultSetting.DBCol.RevTxnNo
    End Class
    Private NotInheritable Class PrimaryKey
        Public Const TxnNo As String = "strTxnNo"
        Public Const RevTxnNo As String = "intRevTxnNo"
    End Class
    Private NotInheritable Class ResourcesSalesOrder
        Public Const strDocNoFld As String = "strTxnNo"
        Public Const strSOIntID As String = "intRevTxnNo"
        Public Const strDetailTableName As String = "tblDetail"
        Public Const strItemUOMFld As String = "strUOM"
        Public Const strRateFld As String = "dblItemPrice"
        Public Const strTaxSchemeCodeFld As String = "strTaxScheme"
    End Class
    Private NotInheritable Class ResourcesSalesQuotationCommon
        Public Const strSearchBySalesOrder As String = "Sales Order No"
        Public Const strSearchByQuotation As String = "Quotation No"
    End Class
    Private NotInheritable Class clsTurnoverList
        Public NotInheritable Class Col
            Public Const No As String = "autokey"
            Public Const MasterNo As String = "strTxnNo"
        End Class
    End Class
    Private NotInheritable Class clsPurchase
        Public NotInheritable Class Col
            Public Const ItemCode As String = "strItemCode"
        End Class
        Public NotInheritable Class DBCol
            Public Const Qty As String = "dblQty"
            Public Const BalanceQty As String = "dblBalanceQty"
            Public Const stDOQty As String = "dblDOQty"
            Public Const stQoSO As String = "dblQoSO"
        End Class
    End Class
    Private NotInheritable Class clsTax
        Public Enum Fields
            TaxCode
            TaxDesc
            TaxValue
        End Enum
    End Class
    Private NotInheritable Class clsItemITO
        Public Enum Fields
            ItemCode
        End Enum
    End Class
    Private NotInheritable Class clsItemUOM
        Public Enum Fields
            UOM
        End Enum
    End Class
    Private NotInheritable Class clsSalesItem
        Public Enum Fields
            UnitPrice
        End Enum
    End Class
#End Region

#Region "Helpers the handlers call"
    ''' <summary>Restores the saved column settings of a grid.</summary>
    Private Sub mGetGridSetting(ByVal view As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        ' All five layout helpers forward their arguments unchanged to UserLayoutFile: four
        ' restore, and SaveXTFPanelLayout saves. A layout is therefore found only under the same
        ' key, user and company it was saved with.
        UserLayoutFile.Restore(view, key, userID, company)
    End Sub
    Private Sub mGetLayoutSetting(ByVal layout As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        UserLayoutFile.Restore(layout, key, userID, company)
    End Sub
    Private Sub ApplyGridSetting(ByVal view As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        UserLayoutFile.Restore(view, key, userID, company)
    End Sub
    Private Sub PopulateGridColumnChooser(ByVal view As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        UserLayoutFile.Restore(view, key, userID, company)
    End Sub
    Private Sub SaveXTFPanelLayout(ByVal panel As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        UserLayoutFile.Save(panel, key, userID, company)
    End Sub

    ''' <summary>Merges the lines of the same item, UOM, price and location, adding up the sums.</summary>
    Private Function SummarizeQty(ByVal table As DataTable, ByVal keyFields() As String, ByVal sumFields() As String, ByVal filter As Object) As Summarize_Status
        ' Forwards keys, sums and filter to SummarizeRows.Summarize in that order and returns its
        ' status unchanged.
        Return SummarizeRows.Summarize(table, keyFields, sumFields, filter)
    End Function
    ''' <summary>Adds up the quantities of the lines of the same order and item.</summary>
    Private Function SummarizeQtyValue(ByVal table As DataTable, ByVal sumFields() As String, ByVal keyFields() As String, ByVal filter As Object) As Summarize_Status
        ' Takes sum fields before key fields, the reverse of SummarizeQty, and swaps them back for
        ' Summarize. Callers must pass the sums first.
        Return SummarizeRows.Summarize(table, keyFields, sumFields, filter)
    End Function

    ''' <summary>Runs the list search again (after the advanced search).</summary>
    Private Sub btnFind_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Runs the search through cmdSearch's Click handler, so it follows exactly the path a
        ' press of that button takes.
        cmdSearch.PerformClick()
    End Sub

    ''' <summary>Lists the item lookup's rows when a lookup is entered.</summary>
    Private Sub GridLookUpEdit_Enter(ByVal sender As Object, ByVal e As EventArgs)
        Dim edit As GridLookUpEdit = TryCast(sender, GridLookUpEdit)
        ' Clearing the view's filter drops text typed earlier, so entering the lookup shows all
        ' its rows again. A sender that is not a GridLookUpEdit is ignored.
        If edit IsNot Nothing Then edit.Properties.View.ActiveFilterString = String.Empty
    End Sub

    ''' <summary>Deletes a stored attachment of the order by its id.</summary>
    Private Sub DeleteFileAttachment(ByVal ID As Long)
        ' The id goes in as a parameter, not as SQL text. Using disposes the command even if the
        ' delete throws.
        Using cmd As New SqlClient.SqlCommand("DELETE FROM DocumentAttachment WHERE DAID = @id")
            cmd.Parameters.AddWithValue("@id", ID)
            ' The connection is opened before the Try, so Finally closes it after a failed
            ' ExecuteNonQuery. If OpenDB itself throws, CloseDB is not reached.
            g_DbConnection.OpenDB()
            Try
                cmd.Connection = g_DbConnection.DBConnection
                cmd.ExecuteNonQuery()
            Finally
                g_DbConnection.CloseDB()
            End Try
        End Using
    End Sub

    ''' <summary>Shows the order's attachments in its hyperlink box.</summary>
    Private Sub RepopulateAttachmentlinkEdit(ByVal edit As HyperLinkEdit, ByVal dt As DataTable)
        ' Rows marked Deleted stay in the table until changes are accepted, so they are skipped.
        ' Three rows with one deleted show "2 Attachment(s)"; no table or no live rows shows
        ' "Attachment".
        Dim n As Integer = 0
        If dt IsNot Nothing Then
            For Each dr As DataRow In dt.Rows
                If dr.RowState <> DataRowState.Deleted Then n += 1
            Next
        End If
        edit.EditValue = If(n = 0, "Attachment", n & " Attachment(s)")
    End Sub

    ''' <summary>
    ''' Fills the line grid's tax scheme editor with the company's tax schemes, as the tax scheme
    ''' lookup of the header shows them.
    ''' </summary>
    Private Sub PopulateTaxSchemeRepositoryEdit(ByVal dbset As DBsetting, ByVal companyID As Integer, ByVal edit As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit)
        Dim ds As DataSet = Common.LookupTaxScheme(dbset, companyID, False)
        ' With no data returned, the editor keeps whatever data source it had before.
        If ds Is Nothing OrElse ds.Tables.Count = 0 Then Exit Sub
        edit.DataSource = ds.Tables(0)
        ' Display and value members are both Code, so a line cell stores the same code text it
        ' shows.
        edit.DisplayMember = "Code"
        edit.ValueMember = "Code"
    End Sub

    ''' <summary>
    ''' Checks that an item read from Excel exists with the given UOM and fills the line's price
    ''' from the item's UOM price when it has none.
    ''' </summary>
    Private Function GetReqdDetails(ByVal itemCode As String, ByVal uomCode As String) As Boolean
        ' Returns False when the lookup gives no set or no tables, and also when the item has no
        ' rows, so an unknown item code fails the check.
        Dim ds As DataSet = Common.LookupItemUOM(g_DbConnection, g_CompanyID, itemCode, False, Nothing)
        If ds Is Nothing OrElse ds.Tables.Count = 0 Then Return False
        For Each dr As DataRow In ds.Tables(0).Rows
            ' A row matches when no UOM was given, or when its first column or its UOM column
            ' equals the code regardless of case. For example, "pcs" matches a row whose UOM is
            ' "PCS".
            If uomCode = String.Empty OrElse Common.GetString(dr(0)).Equals(uomCode, StringComparison.OrdinalIgnoreCase) OrElse _
               (ds.Tables(0).Columns.Contains("UOM") AndAlso Common.GetString(dr("UOM")).Equals(uomCode, StringComparison.OrdinalIgnoreCase)) Then
                Return True
            End If
        Next
        ' Reached only when the item has rows but none carries the requested UOM.
        Return False
    End Function
#End Region

End Class

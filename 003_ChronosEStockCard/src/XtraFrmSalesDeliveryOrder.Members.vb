' Gives the delivery order screen's partial pieces one shared set of names to read. Most read-only
' properties and nested classes here pass straight through to a few globals: g_DbConnection,
' g_CompanyID, g_CurrentUser, g_BaseCurrency, g_MainForm, g_DateFormat and g_CurrencyPlace.
' Because every read goes to the global at call time, a change to a global is seen at once under
' every name. The open order's revision number, revision text and attachments each have one
' backing field behind several property names, so a write through any setter changes what all the
' other names return. Constants fix the column, table and status strings, and the closing subs
' pass their arguments on to shared routines.
Imports DevExpress.XtraEditors

''' <summary>
''' Members of the delivery order screen that its pieces use and no piece declares: the names the
''' pieces give the connection, company, user and main window, the open delivery order under the
''' names each piece reads it by, the column, table, status and search names of its data, and the
''' helpers its handlers call.
''' </summary>
Partial Public Class XtraFrmSalesDeliveryOrder

#Region "The one connection, company, user and main window under the names the pieces use"
    ''' <summary>
    ''' Each of the next four properties returns g_DbConnection on every read, with no field of its
    ''' own. A new connection assigned to that global is therefore seen through all of them at the
    ''' same moment.
    ''' </summary>
    Private ReadOnly Property MasterConnection As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property gc_BusinessObject As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property gloSettings As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property m_clsUser As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    ''' <summary>
    ''' The next six Integer properties all return g_CompanyID, and so do GLoStaffID, SystemID and
    ''' objSalesOrderSetting. Code that reads any of these names gets the company ID, whatever else
    ''' the name might suggest.
    ''' </summary>
    Private ReadOnly Property gc_CompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property gnCompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property GLoStaffID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property SystemID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property objSalesOrderSetting As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property intCompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    ''' <summary>The logged-in user and the date format of the screen's dates.</summary>
    Private NotInheritable Class UserSession
        ''' <summary>
        ''' The user ID is read from g_CurrentUser on every call, so it follows any change to the
        ''' logged-in user object.
        ''' </summary>
        Public Shared ReadOnly Property UserID As String
            Get
                Return g_CurrentUser.UserID
            End Get
        End Property
        ''' <summary>
        ''' ClearReserveColValue passes this format to Format(Today, ...) to fill the second reserve
        ''' date box. If the global changes, the text written there changes with it.
        ''' </summary>
        Public Shared ReadOnly Property ShortDateFormat As String
            Get
                Return g_DateFormat
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Returns the whole user object, while UserSession.UserID returns only its ID string.
    ''' </summary>
    Private ReadOnly Property gc_SystemLoginInfo As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    ''' <summary>
    ''' ConstructValueForMasterRev stores this value as the revision's currency when the currency
    ''' lookup has no value. That lookup never leaves the currency field empty.
    ''' </summary>
    Private ReadOnly Property strBaseCurrency As String
        Get
            Return g_BaseCurrency
        End Get
    End Property
    ''' <summary>The main window, which holds the document tabs.</summary>
    Private ReadOnly Property MasterPage As XtraFrmMain
        Get
            Return g_MainForm
        End Get
    End Property
    Private NotInheritable Class ComboUtils
        ''' <summary>
        ''' A shared member, so it reaches g_DbConnection without needing an instance of the form.
        ''' </summary>
        Public Shared ReadOnly Property SqlConnection As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
    End Class
    ''' <summary>The company the sales order and picking searches are given.</summary>
    Private NotInheritable Class clsAppSetting
        ''' <summary>
        ''' DBConn is typed Integer and returns g_CompanyID. It does not return a connection object.
        ''' </summary>
        Public Shared ReadOnly Property DBConn As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
    End Class
    Private NotInheritable Class gRow
        ''' <summary>
        ''' The three gRow members return the connection, the company ID and the base currency. None
        ''' of them stores any state.
        ''' </summary>
        Public Shared ReadOnly Property gConnectionInfo As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        Public Shared ReadOnly Property intCompanyID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        ''' <summary>The currency an exchange rate converts into (the local currency).</summary>
        Public Shared ReadOnly Property datFinancialYear As String
            Get
                Return g_BaseCurrency
            End Get
        End Property
    End Class
    Private NotInheritable Class gtypDeclaredVariable
        ''' <summary>
        ''' WS returns g_CompanyID. The other two members of this class return the base currency and
        ''' the connection.
        ''' </summary>
        Public Shared ReadOnly Property WS As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        Public Shared ReadOnly Property BaseCurrency As String
            Get
                Return g_BaseCurrency
            End Get
        End Property
        Public Shared ReadOnly Property MyDBAccess As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
    End Class
    ''' <summary>The session as the conversions read it: connection, company, user, main window, settings.</summary>
    Private NotInheritable Class MainSession
        ''' <summary>
        ''' These are instance members, not Shared ones, so they are reached through the single
        ''' m_Session object.
        ''' </summary>
        Public ReadOnly Property AppModule As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        Public ReadOnly Property ActivedCompanyToken As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        Public ReadOnly Property UserPrivileges As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property
        Public ReadOnly Property SalesModuleManager As XtraFrmMain
            Get
                Return g_MainForm
            End Get
        End Property
        ''' <summary>Off: converting a delivery order does not pick the order's stock itself.</summary>
        Public ReadOnly Property pvConfigAutoPicking As Boolean
            Get
                ' The property has no setter and returns a constant. Callers that test it always
                ' take the path where no picking happens.
                Return False
            End Get
        End Property
        ''' <summary>Restores a dock panel's layout saved for the user.</summary>
        Public Sub LoadDockPanelLayout(ByVal panel As Object, ByVal formName As String, ByVal userID As String, ByVal company As Integer)
            ' Uses the same UserLayoutFile.Restore routine as the grid and layout helpers at the
            ' end. The form name is the layout key, and the user and company are passed with it.
            UserLayoutFile.Restore(panel, formName, userID, company)
        End Sub
    End Class
    ''' <summary>
    ''' One instance is shared by every open delivery order form. MainSession has no fields and each
    ''' of its properties reads the globals, so sharing it leaves nothing per form.
    ''' </summary>
    Private Shared ReadOnly m_Session As New MainSession
    ''' <summary>
    ''' This property and CommonClass.ActiveMDIMain return the same m_Session object. A piece can
    ''' use either name and get the same result.
    ''' </summary>
    Private ReadOnly Property ActiveMDIMain As MainSession
        Get
            Return m_Session
        End Get
    End Property
    Private NotInheritable Class CommonClass
        ''' <summary>
        ''' A nested class can read its outer class's private shared field, which is how this
        ''' property reaches m_Session without holding a form instance.
        ''' </summary>
        Public Shared ReadOnly Property ActiveMDIMain As MainSession
            Get
                Return m_Session
            End Get
        End Property
    End Class
#End Region

#Region "The open delivery order under the names the pieces read it by"
    ''' <summary>
    ''' This read-only name gives the same m_nCurrentRevTxnNo. ContructValueForRevDetail copies it
    ''' into each line's RevTxnNo. ConstructValueForMasterRev checks it for -1, and in that case
    ''' saves the status "Confirm" instead of the status box text.
    ''' </summary>
    Private ReadOnly Property intRevNo As Integer
        Get
            Return m_nCurrentRevTxnNo
        End Get
    End Property
    ''' <summary>
    ''' -1 means no saved revision is loaded. Void and confirm do nothing in that state. The save
    ''' (iRevTxnNo), void, confirm, convert and print (intRevTxnNo) read it.
    ''' </summary>
    Private Property intRevTxnNo As Integer
        Get
            Return m_nCurrentRevTxnNo
        End Get
        Set(ByVal value As Integer)
            m_nCurrentRevTxnNo = value
        End Set
    End Property
    ''' <summary>
    ''' This property and intRevTxnNo both write m_nCurrentRevTxnNo, so setting either one changes
    ''' what intRevNo, intRevTxnNo and iRevTxnNo all return.
    ''' </summary>
    Private Property iRevTxnNo As Integer
        Get
            Return m_nCurrentRevTxnNo
        End Get
        Set(ByVal value As Integer)
            m_nCurrentRevTxnNo = value
        End Set
    End Property
    ''' <summary>
    ''' The open delivery order's revision text, as a new order (m_strCurrentTitleBarText), the
    ''' load (m_Revision) and the save (strRevisionNo) set it; the save and the revision pick
    ''' (revisionNo) compare the revision box with it.
    ''' </summary>
    Private Property strRevisionNo As String
        Get
            ' strRevisionNo, m_Revision and revisionNo share m_strCurrentTitleBarText.
            ' ConstructValueForMasterRev does not read this field: it saves the revision box's own
            ' text, and a blank box becomes "0".
            Return m_strCurrentTitleBarText
        End Get
        Set(ByVal value As String)
            m_strCurrentTitleBarText = value
        End Set
    End Property
    Private Property m_Revision As String
        Get
            Return m_strCurrentTitleBarText
        End Get
        Set(ByVal value As String)
            m_strCurrentTitleBarText = value
        End Set
    End Property
    Private ReadOnly Property revisionNo As String
        Get
            Return m_strCurrentTitleBarText
        End Get
    End Property
    ''' <summary>The conversion the main window hands the tab (FromConvertToInfo), as InitConvertFromData and the list's conversions read it.</summary>
    Private ReadOnly Property ConvertFromInfo As SalesModuleConvertToInfo
        Get
            ' There is no setter here. m_ConvertToInfo is read-only through this name, and only
            ' code that writes the field directly can change it.
            Return m_ConvertToInfo
        End Get
    End Property
    ''' <summary>The attachments the save sends (m_dtAttachment), as the link (dtAttachment), the list row's load (m_AttachmentTable) and the closing (mdtAttachment) read them.</summary>
    Private Property dtAttachment As DataTable
        Get
            ' dtAttachment, m_AttachmentTable and mdtAttachment all refer to m_dtAttachment.
            ' Assigning a new table through either setter replaces it for all three names, while
            ' editing rows changes the one shared table.
            Return m_dtAttachment
        End Get
        Set(ByVal value As DataTable)
            m_dtAttachment = value
        End Set
    End Property
    Private Property m_AttachmentTable As DataTable
        Get
            Return m_dtAttachment
        End Get
        Set(ByVal value As DataTable)
            m_dtAttachment = value
        End Set
    End Property
    Private ReadOnly Property mdtAttachment As DataTable
        Get
            Return m_dtAttachment
        End Get
    End Property
    ''' <summary>The advanced search's criteria.</summary>
    Private Property __AdvancedSearchOption As clsResultAdvancedSearchSales
        Get
            ' The field is created on first read, so this getter never returns Nothing.
            ' ShowAdvancedSearch relies on that when it writes SoNo and CustomerCode before the
            ' dialog has ever run.
            If m_clsResultAdvancedSalesSearch Is Nothing Then m_clsResultAdvancedSalesSearch = New clsResultAdvancedSearchSales
            Return m_clsResultAdvancedSalesSearch
        End Get
        Set(ByVal value As clsResultAdvancedSearchSales)
            m_clsResultAdvancedSalesSearch = value
        End Set
    End Property
    Private ReadOnly Property objAdvancedSearch As clsResultAdvancedSearchSales
        Get
            ' This name reads the field directly, with no lazy creation. It returns Nothing until
            ' __AdvancedSearchOption has been read or assigned at least once.
            Return m_clsResultAdvancedSalesSearch
        End Get
    End Property
    ''' <summary>The customer's default delivery address.</summary>
    Private dtDefaultShipTo As DataSet
    ''' <summary>Display format of the line prices.</summary>
    Private ReadOnly Property _DecFormatString As String
        Get
            ' This is a standard .NET numeric format string. For example, g_CurrencyPlace = 2
            ' gives "N2", which shows 1234.5 as 1,234.50 under a culture that groups digits with
            ' commas.
            Return "N" & g_CurrencyPlace
        End Get
    End Property
#End Region

#Region "Names of the data and the screen's texts"
    Private Const NEW_TRANSACTION As String = "UCT"
    ''' <summary>
    ''' This text and GetCaptionDelivery_OrderLng hold the same caption string.
    ''' </summary>
    Private Const REVISION_RECALLED_INFO_TEXT As String = "Delivery Order"
    Private Const STR_ATTACHMENT As String = "Attachment"
    Private Const STR_ADD_INFO As String = "Add More Info"
    Private Const GetCaptionDelivery_OrderLng As String = "Delivery Order"
    Private Const GetCaptionSale_OrderLng As String = "Sales Order"

    ''' <summary>Columns of the header, revision and attachment rows.</summary>
    Private Const TXN_NO_FIELD As String = "TxnNo"
    Private Const REVISION_TXN_NO_FIELD As String = "RevTxnNo"
    Private Const SO_TXN_NO_FIELD As String = "SOTxnNo"
    ''' <summary>
    ''' A Const must be set from a constant expression, so these two members of
    ''' clsSysEnum.SalesDeliveryOrderMasterField must themselves be constants for this to compile.
    ''' </summary>
    Private Const CONTACT_FIELD As String = clsSysEnum.SalesDeliveryOrderMasterField.strDeliverToAttention
    Private Const CAPITALIZE_FIELD As String = clsSysEnum.SalesDeliveryOrderMasterField.blnIsTax
    Private Const ATTACHMENT_FILENAME As String = "AttachFileName"
    Private Const ROWID As String = "AttachID"

    ''' <summary>Columns of the line grid.</summary>
    Private Const GCOL_INDEX As String = "intIdx"
    ''' <summary>
    ''' These values must match the FieldName of the grid columns. gv_CustomRowCellEdit compares
    ''' FieldName to them, and gv_ShowingEditor looks up gv.Columns by them, so renaming one side
    ''' alone stops the match.
    ''' </summary>
    Private Const GCOL_ITEM_CODE As String = "ItemCode"
    Private Const GCOL_ITEM_DESC As String = "ItemDesc"
    Private Const GCOL_QTY As String = "Qty"
    Private Const GCOL_UOM As String = "UOM"
    Private Const GCOL_UOM_OTHER As String = "UOMOther"
    Private Const GCOL_UOM_RATIO As String = "Ratio"
    Private Const GCOL_SERIAL_NUMBER As String = "SerialNo"
    Private Const GCOL_BATCH_NUMBER As String = "BatchNo"
    Private Const GCOL_LOT_NUMBER As String = "LotNo"
    Private Const GCOL_PACKING As String = "Packing"
    Private Const GCOL_EXPIRY_DATE As String = "ExpiryDate"
    Private Const GCOL_PRODUCE_DATE As String = "ProduceDate"
    Private Const GCOL_MORE_DESC As String = "MoreDesc"
    Private Const GCOL_ORI_DOCNO As String = "OriDocNo"
    Private Const GCOL_REMOVE_BUTTON As String = "Remove"
    ''' <summary>
    ''' ContructValueForRevDetail parses reserve columns 1 and 2 as Double when they are non-empty.
    ''' Columns 3 to 5 are copied as text.
    ''' </summary>
    Private Const GROL_C1 As String = "ReserveCol1"
    Private Const GROL_C2 As String = "ReserveCol2"
    Private Const GROL_C3 As String = "ReserveCol3"
    Private Const GROL_C4 As String = "ReserveCol4"
    Private Const GROL_C5 As String = "ReserveCol5"

    ''' <summary>Tables of the item and unit lookups and of the conversion searches.</summary>
    Private Const _DtItemUOM As String = "ItemUOM"
    Private Const _DtItemWithUOMPricingLevelSelected As String = "ItemUOMPricingLevel"
    ''' <summary>
    ''' All five module constants hold the same string, so code that uses only their values cannot
    ''' tell them apart.
    ''' </summary>
    Private Const MODULE_NAME_SO As String = "TABLE"
    Private Const MODULE_NAME_SP As String = "TABLE"
    Private Const MODULE_NAME_SPK As String = "TABLE"
    Private Const MODULE_NAME_SSH As String = "TABLE"
    Private Const MODULE_NAME_SI As String = "TABLE"

    ''' <summary>Statuses the list panel filters on.</summary>
    Private NotInheritable Class enumStatus
        ''' <summary>
        ''' Enum members without explicit values are numbered from 0 in the order declared:
        ''' CONVERTED = 0 through SHIPPED = 4. Reordering them changes any stored or compared
        ''' numbers.
        ''' </summary>
        Public Enum Type
            CONVERTED
            FULLY_CONVERTED
            PICKED
            PACKED
            SHIPPED
        End Enum
    End Class
    ''' <summary>The customer screen's editing mode for a new customer.</summary>
    Private NotInheritable Class RecordStatus
        Public Const INSERTION As String = "Add"
    End Class
    Private NotInheritable Class PrivilegesEnum
        ''' <summary>
        ''' The privilege key is the literal text of the constant's own name.
        ''' </summary>
        Public Const SalesEnableConvertToInvoice As String = "SalesEnableConvertToInvoice"
    End Class
    Private NotInheritable Class MultiLanguageTools
        ''' <summary>
        ''' Returns its argument unchanged, so every text passed through it is shown exactly as
        ''' written.
        ''' </summary>
        Public Shared Function GetLocalizeText(ByVal text As String) As String
            Return text
        End Function
    End Class
    Private NotInheritable Class CN
        ''' <summary>
        ''' Each constant's value is the same text as its name. For example, CN.DeliveryDate is
        ''' "DeliveryDate".
        ''' </summary>
        Public Const AttentionTo As String = "AttentionTo"
        Public Const BillTo As String = "BillTo"
        Public Const Currency As String = "Currency"
        Public Const Cust As String = "Cust"
        Public Const CustPO As String = "CustPO"
        Public Const CustTelNo As String = "CustTelNo"
        Public Const DeliveryDate As String = "DeliveryDate"
        Public Const DONo As String = "DONo"
        Public Const FaxNo As String = "FaxNo"
        Public Const PayTerm As String = "PayTerm"
        Public Const Remark As String = "Remark"
        Public Const ReserveCol1 As String = "ReserveCol1"
        Public Const ReserveCol11 As String = "ReserveCol11"
        Public Const ReserveCol12 As String = "ReserveCol12"
        Public Const ReserveCol13 As String = "ReserveCol13"
        Public Const ReserveCol14 As String = "ReserveCol14"
        Public Const ReserveCol15 As String = "ReserveCol15"
        Public Const ReserveCol2 As String = "ReserveCol2"
        Public Const ReserveCol3 As String = "ReserveCol3"
        Public Const ReserveCol4 As String = "ReserveCol4"
        Public Const ReserveCol5 As String = "ReserveCol5"
        Public Const ReserveCol6 As String = "ReserveCol6"
        Public Const ReserveCol7 As String = "ReserveCol7"
        Public Const ReserveCol7Date As String = "ReserveCol7Date"
        Public Const ReserveCol8 As String = "ReserveCol8"
        Public Const ReserveCol8Date As String = "ReserveCol8Date"
        Public Const Revision As String = "Revision"
        Public Const RevTxnNo As String = "RevTxnNo"
        Public Const ShipSameBill As String = "ShipSameBill"
        Public Const SIC As String = "SIC"
        Public Const SONO As String = "SONO"
        Public Const Status As String = "Status"
        Public Const TxnDate As String = "TxnDate"
        Public Const TxnNo As String = "TxnNo"
        Public Const UCode As String = "UCode"
    End Class
    Private NotInheritable Class _ObjectFieldName
        ''' <summary>
        ''' Each value is the constant's name without the leading _FIELD_. For example, _FIELD_QTY
        ''' holds "QTY".
        ''' </summary>
        Public Const _FIELD_ADJUST_QTY As String = "ADJUST_QTY"
        Public Const _FIELD_BALANCE_QTY_FIELD As String = "BALANCE_QTY_FIELD"
        Public Const _FIELD_BASE_QTY As String = "BASE_QTY"
        Public Const _FIELD_BASE_QUANTITY_CTN_FIELD As String = "BASE_QUANTITY_CTN_FIELD"
        Public Const _FIELD_COMMENT As String = "COMMENT"
        Public Const _FIELD_CUST_REF As String = "CUST_REF"
        Public Const _FIELD_CUST_REF_FIELD As String = "CUST_REF_FIELD"
        Public Const _FIELD_DATATABLE_ITEM_NO_ID As String = "DATATABLE_ITEM_NO_ID"
        Public Const _FIELD_DELIVERED_QTY As String = "DELIVERED_QTY"
        Public Const _FIELD_DELIVERY_QTY As String = "DELIVERY_QTY"
        Public Const _FIELD_DELIVERY_QTY_FIELD As String = "DELIVERY_QTY_FIELD"
        Public Const _FIELD_DESCRIPTION_FIELD As String = "DESCRIPTION_FIELD"
        Public Const _FIELD_ITEM_AMOUNT As String = "ITEM_AMOUNT"
        Public Const _FIELD_ITEM_CODE As String = "ITEM_CODE"
        Public Const _FIELD_ITEM_INDEX As String = "ITEM_INDEX"
        Public Const _FIELD_ITEM_NAME As String = "ITEM_NAME"
        Public Const _FIELD_ITEM_REMARKS As String = "ITEM_REMARKS"
        Public Const _FIELD_ITEM_REMARKS_FIELD As String = "ITEM_REMARKS_FIELD"
        Public Const _FIELD_ORDER_QTY_FIELD As String = "ORDER_QTY_FIELD"
        Public Const _FIELD_PRICE_EXCL_TAX As String = "PRICE_EXCL_TAX"
        Public Const _FIELD_PRICE_QTY As String = "PRICE_QTY"
        Public Const _FIELD_PRODUCT_CODE_ITEM_NO_FIELD As String = "PRODUCT_CODE_ITEM_NO_FIELD"
        Public Const _FIELD_QTY As String = "QTY"
        Public Const _FIELD_SO_ADJUST_QTY As String = "SO_ADJUST_QTY"
        Public Const _FIELD_SO_ADJUST_QTY_FIELD As String = "SO_ADJUST_QTY_FIELD"
        Public Const _FIELD_UNIT_SELLING_PRICE_EXCL_GST_FIELD As String = "UNIT_SELLING_PRICE_EXCL_GST_FIELD"
        Public Const _FIELD_UOM_CODE As String = "UOM_CODE"
    End Class
    Private NotInheritable Class PublicDeclaration
        ''' <summary>
        ''' Void is the only value here in lower case ("void"). Case-sensitive comparisons against
        ''' stored status text must use that exact case.
        ''' </summary>
        Public Const Closed As String = "Closed"
        Public Const Confirmed As String = "Confirmed"
        Public Const EntryStatus As String = "EntryStatus"
        Public Const FullyDelivered As String = "FullyDelivered"
        Public Const PartiallyDelivered As String = "PartiallyDelivered"
        Public Const Void As String = "void"
    End Class
    Private NotInheritable Class NodeName
        ''' <summary>
        ''' These names are plain strings. Any lookup that uses them must match exactly, including
        ''' case.
        ''' </summary>
        Public Const Detail As String = "Detail"
        Public Const FromGetTransaction As String = "FromGetTransaction"
    End Class
    Private NotInheritable Class xt_tp_sales_order_detail
        ''' <summary>
        ''' Both values are detail column names that are read together from the same row.
        ''' </summary>
        Public Const col_fromRevNo As String = "fromRevNo"
        Public Const col_fromTxnNo As String = "fromTxnNo"
    End Class
    Private NotInheritable Class xt_tp_sales_order_master
        Public Const col_strSONO As String = "strSONO"
    End Class
    Private NotInheritable Class xt_tp_sales_invoice_master
        ''' <summary>
        ''' The create and modify column names are the same strings as in
        ''' xt_tp_sales_delivery_order_master. Only the number column differs between the two.
        ''' </summary>
        Public Const col_createDate As String = "createDate"
        Public Const col_createUserID As String = "createUserID"
        Public Const col_modifyUserID As String = "modifyUserID"
        Public Const col_strInvoiceNo As String = "strInvoiceNo"
    End Class
    Private NotInheritable Class xt_tp_sales_delivery_order_master
        Public Const col_createDate As String = "createDate"
        Public Const col_createUserID As String = "createUserID"
        Public Const col_modifyUserID As String = "modifyUserID"
        Public Const col_strDONO As String = "strDONO"
    End Class
    Private NotInheritable Class xt_tp_sales_delivery_order_detail
        Public Const col_intNo As String = "intNo"
    End Class
    Private NotInheritable Class clsConvertTo
        Public NotInheritable Class TransactionTypeEnum
            ''' <summary>
            ''' The transaction type is a plain string constant, not an enum value, so comparisons
            ''' with it are string comparisons.
            ''' </summary>
            Public Const SalesInvoice As String = "SalesInvoice"
        End Class
    End Class
#End Region

#Region "Helpers the handlers call"
    ''' <summary>The sales-person box adds a name the user types (as ProcessNewValue_SalesInCharge).</summary>
    Private Sub glkSalesInCharge_ProcessNewValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)
        ' This method has no Handles clause, so it runs only if it is attached to the editor's
        ' ProcessNewValue event somewhere else. The call passes both the sender and the event
        ' arguments through unchanged.
        ProcessNewValue_SalesInCharge(sender, e)
    End Sub
    ''' <summary>The search button of the list panel.</summary>
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' ShowAdvancedSearch calls this method with Nothing as the event arguments, so
        ' cmdSearch_Click receives Nothing for e on that path.
        cmdSearch_Click(sender, e)
    End Sub
    ''' <summary>Removes an attachment of the open delivery order.</summary>
    Private Sub DeleteAttachment(ByVal attachID As Long)
        ' The request is built from the current state of the form. With no saved revision loaded,
        ' m_nCurrentRevTxnNo is -1, and that is the revision number sent.
        Dim info As New RemoveAttachmentInfo
        info.intAttachID = attachID
        info.intRevTxnNo = m_nCurrentRevTxnNo
        info.intCompanyID = g_CompanyID
        ' A new clsNewSalesDeliveryOrder is built on g_DbConnection for each call. This sub does
        ' not change m_dtAttachment, so the attachment link keeps its old count until the table is
        ' reloaded and the link is filled again.
        Call New clsNewSalesDeliveryOrder(g_DbConnection).RemoveTxnAttachment(info)
    End Sub
    ''' <summary>Shows the number of attachments in the attachment link.</summary>
    Private Sub InitAttachmentInfo(ByVal edit As HyperLinkEdit, ByVal dt As DataTable)
        ' Both this sub and PopulatedHyperlinkAttachment end in PopulateAttachmentHyperLink with
        ' the same editor and table.
        PopulateAttachmentHyperLink(edit, dt)
    End Sub
    Private Sub PopulatedHyperlinkAttachment(ByVal edit As HyperLinkEdit, ByVal dt As DataTable)
        InitAttachmentInfo(edit, dt)
    End Sub
    ''' <summary>Fills a lookup with the company's items of one type.</summary>
    Private Sub PopulateServicesLookup(ByVal dbset As DBsetting, ByVal rowLimit As Integer, ByVal company As Integer, ByVal lookup As GridLookUpEdit, ByVal type As ItemType)
        ' All arguments pass through to ResourceCommon unchanged. The row limit and item type
        ' decide what the lookup receives.
        ResourceCommon.PopulateServicesLookup(dbset, rowLimit, company, lookup, type)
    End Sub
    ''' <summary>Restores the user's saved layout of a grid.</summary>
    Private Sub GetSystemAccessRight(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        ' Only restores the grid layout stored under this key, user and company. It neither reads
        ' nor sets any access rights.
        UserLayoutFile.Restore(view, key, userID, company)
    End Sub
    ''' <summary>Restores the user's saved layout of the document fields.</summary>
    Private Sub ApplyLanguageChangeOnLayout(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        ' Uses the same restore routine as the grid helper above, here applied to the layout
        ' control.
        UserLayoutFile.Restore(layout, key, userID, company)
    End Sub
#End Region

End Class

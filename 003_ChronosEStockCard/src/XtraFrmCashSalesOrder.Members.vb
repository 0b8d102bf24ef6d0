' Gives the cash sale screen's partial class a single place for the names its other pieces use.
' Most members here are aliases: each property, or each static property of a nested class, reads
' or writes one shared global or backing field. Aliases of the same field share state, so setting
' the open sale's number or revision through any name changes what every other name returns.
' Constants map the screen's statuses, column names and table names. The helper methods at the end
' mostly forward to program-wide routines such as UserLayoutFile.Restore, SummarizeRows.Summarize,
' FixQuote and PopulateItemLookup.
Imports DevExpress.XtraEditors

''' <summary>
''' Members of the cash sale screen that its pieces use and no piece declares: the names the
''' pieces give the connection, company, user, main window and the open cash sale, the column,
''' table and status names of its data, and the helpers its handlers call.
''' </summary>
Partial Public Class XtraFrmCashSalesOrder

#Region "The one connection, company, user and main window under the names the pieces use"
    ''' <summary>
    ''' gSQLServerConn and g_SalesModuleTable both return g_DbConnection, so both names refer to the
    ''' same object, and opening or closing it through one is seen through the other.
    ''' </summary>
    Private ReadOnly Property gSQLServerConn As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property g_SalesModuleTable As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    ''' <summary>
    ''' CompanyID through gUserName all return g_CompanyID, and read it on every access, so a change
    ''' to that global shows through each of them at once.
    ''' </summary>
    Private ReadOnly Property CompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property HQBizUnitID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property gLanguage As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property strEntryID As String
        Get
            ' Gives the company number as text, for example 12 becomes "12".
            Return CStr(g_CompanyID)
        End Get
    End Property
    Private ReadOnly Property UserFullAccessRight As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property gUserName As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property gLoginUser As ClsUserManager
        Get
            ' This is the same object that CurrentCompany.UserPrivileges and
            ' frMain.oMasterPrivileges return.
            Return g_CurrentUser
        End Get
    End Property
    ''' <summary>The local (home) currency.</summary>
    Private ReadOnly Property HomeCurrency As String
        Get
            Return g_BaseCurrency
        End Get
    End Property
    Private ReadOnly Property gStrConfigLocalCurrency As String
        Get
            ' gStrConfigLocalCurrency, gLocalCurr, OwnerCountry and DefaultCurrency all return
            ' g_BaseCurrency, the same value as HomeCurrency. The currency handler compares the
            ' chosen currency against HomeCurrency to decide whether a rate check is needed.
            Return g_BaseCurrency
        End Get
    End Property
    Private ReadOnly Property gLocalCurr As String
        Get
            Return g_BaseCurrency
        End Get
    End Property
    Private ReadOnly Property OwnerCountry As String
        Get
            Return g_BaseCurrency
        End Get
    End Property
    Private ReadOnly Property DefaultCurrency As String
        Get
            Return g_BaseCurrency
        End Get
    End Property
    Private ReadOnly Property gMainFormHandle As XtraFrmMain
        Get
            Return g_MainForm
        End Get
    End Property

    ''' <summary>The company the screen works for: connection, formats and rights.</summary>
    Private NotInheritable Class CurrentCompany
        ''' <summary>
        ''' Each static member reads its global on every access, so nothing is cached.
        ''' </summary>
        Public Shared ReadOnly Property DB As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        Public Shared ReadOnly Property gFuncPriceRound As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        Public Shared ReadOnly Property gFuncMoneyRound As Integer
            Get
                ' g_CurrencyPlace is the same decimal count that gDocTotalAmtFormat and
                ' gCurrencyRounding use.
                Return g_CurrencyPlace
            End Get
        End Property
        Public Shared ReadOnly Property gdblSystemCurrency As String
            Get
                Return g_BaseCurrency
            End Get
        End Property
        Public Shared ReadOnly Property DateFormat As String
            Get
                Return g_DateFormat
            End Get
        End Property
        Public Shared ReadOnly Property UserPrivileges As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property
    End Class
    Private NotInheritable Class gCompany
        Public Shared ReadOnly Property ID As Integer
            Get
                ' Another static path to g_CompanyID.
                Return g_CompanyID
            End Get
        End Property
    End Class
    Private NotInheritable Class MasterBase
        Public Shared ReadOnly Property DatabaseInfo As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        ''' <summary>Deletes a stored attachment of the cash sale.</summary>
        Public Shared Sub ClearAttachment(ByVal attachID As Long)
            ' The id is passed as a parameter rather than joined into the SQL text. Every row with
            ' that id is deleted, and if no row matches, the command still succeeds.
            Using cmd As New SqlClient.SqlCommand("DELETE FROM IN_TXN_MASTERREV_ATTACHMENT WHERE intAttachID = @id")
                cmd.Parameters.AddWithValue("@id", attachID)
                g_DbConnection.OpenDB()
                Try
                    ' The connection is assigned only after OpenDB, and inside Try, so an
                    ' exception from ExecuteNonQuery still reaches the Finally block.
                    cmd.Connection = g_DbConnection.DBConnection
                    cmd.ExecuteNonQuery()
                Finally
                    ' The shared connection is closed whether the delete succeeds or throws. It is
                    ' the same g_DbConnection that every connection alias returns.
                    g_DbConnection.CloseDB()
                End Try
            End Using
        End Sub
    End Class
    Private NotInheritable Class GlobalModule
        Public NotInheritable Class SystemInfo
            Public Shared ReadOnly Property DbConnection As DBsetting
                Get
                    ' Another static path to the same shared connection.
                    Return g_DbConnection
                End Get
            End Property
        End Class
    End Class
    ''' <summary>The main window's rights and dock layouts as this screen uses them.</summary>
    Private NotInheritable Class frMain
        Public Shared ReadOnly Property oMasterPrivileges As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property
        Public Shared ReadOnly Property iRightType As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        Public Shared Sub DockManager_Load(ByVal panel As Object, ByVal formName As String, ByVal userID As String, ByVal company As Integer)
            ' Passes its four arguments through unchanged, in the same order that
            ' Init_Grid_TxnList and setCurrentUser use.
            UserLayoutFile.Restore(panel, formName, userID, company)
        End Sub
    End Class
    Private NotInheritable Class g_clsLocalize
        Public Shared Function GetLocalizeText(ByVal text As String) As String
            ' No lookup is made, so the text passed in is the text returned.
            Return text
        End Function
    End Class
#End Region

#Region "The open cash sale and its data"
    Private Property CurrentTxnNo As String
        Get
            ' CurrentTxnNo, strTxnNo, strCashNo, m_strCashNo and TxnID all read and write
            ' m_strTxnNo. For example, setting strCashNo to "CS001" makes TxnID and strTxnNo
            ' return "CS001" too.
            Return m_strTxnNo
        End Get
        Set(ByVal value As String)
            m_strTxnNo = value
        End Set
    End Property
    Private Property strTxnNo As String
        Get
            Return m_strTxnNo
        End Get
        Set(ByVal value As String)
            m_strTxnNo = value
        End Set
    End Property
    Private Property strCashNo As String
        Get
            Return m_strTxnNo
        End Get
        Set(ByVal value As String)
            m_strTxnNo = value
        End Set
    End Property
    Private Property m_strCashNo As String
        Get
            Return m_strTxnNo
        End Get
        Set(ByVal value As String)
            m_strTxnNo = value
        End Set
    End Property
    Private Property TxnID As String
        Get
            Return m_strTxnNo
        End Get
        Set(ByVal value As String)
            m_strTxnNo = value
        End Set
    End Property
    Private Property CurrentRevision As Integer
        Get
            ' CurrentRevision, NewTxnNo, intRevTxnNo, m_intRevTxnNo and RevTxnID all share
            ' m_iRevTxnNo. ConfirmTxn and cmdPrint_Click treat NewTxnNo = -1 as an unsaved sale,
            ' so setting any of these five to -1 makes both of them do nothing.
            Return m_iRevTxnNo
        End Get
        Set(ByVal value As Integer)
            m_iRevTxnNo = value
        End Set
    End Property
    Private Property NewTxnNo As Integer
        Get
            Return m_iRevTxnNo
        End Get
        Set(ByVal value As Integer)
            m_iRevTxnNo = value
        End Set
    End Property
    Private Property intRevTxnNo As Integer
        Get
            Return m_iRevTxnNo
        End Get
        Set(ByVal value As Integer)
            m_iRevTxnNo = value
        End Set
    End Property
    Private Property m_intRevTxnNo As Integer
        Get
            Return m_iRevTxnNo
        End Get
        Set(ByVal value As Integer)
            m_iRevTxnNo = value
        End Set
    End Property
    Private Property RevTxnID As Integer
        Get
            Return m_iRevTxnNo
        End Get
        Set(ByVal value As Integer)
            m_iRevTxnNo = value
        End Set
    End Property
    ''' <summary>The revision shown in the revision box.</summary>
    Private Property RevTxnNo As Integer
        Get
            ' This property is backed by m_RevisionNo, which is separate from m_iRevTxnNo, so
            ' setting RevTxnNo does not change NewTxnNo or the other revision aliases.
            Return m_RevisionNo
        End Get
        Set(ByVal value As Integer)
            m_RevisionNo = value
        End Set
    End Property
    ''' <summary>
    ''' GetRevision skips reloading when the picked revision text equals this value once both are
    ''' trimmed and upper-cased. For example, " r2 " matches "R2".
    ''' </summary>
    Private m_strRevisionNo As String = String.Empty
    Private Property m_strRevNo As String
        Get
            ' Alias of m_strRevisionNo, so writing it also changes what GetRevision compares
            ' against.
            Return m_strRevisionNo
        End Get
        Set(ByVal value As String)
            m_strRevisionNo = value
        End Set
    End Property

    ''' <summary>The cash sale's attachments (one table under the names the pieces use).</summary>
    Private m_dtAttachment As New DataTable
    Private Property dtAttachment As DataTable
        Get
            ' dtAttachment and Attachment share m_dtAttachment. Because the field starts as a new
            ' table, the attachment click can call dtAttachment.Copy before anything is loaded.
            ' Setting either property replaces the table, so a reference held to the old table no
            ' longer follows it.
            Return m_dtAttachment
        End Get
        Set(ByVal value As DataTable)
            m_dtAttachment = value
        End Set
    End Property
    Private Property Attachment As DataTable
        Get
            Return m_dtAttachment
        End Get
        Set(ByVal value As DataTable)
            m_dtAttachment = value
        End Set
    End Property
    Private ReadOnly Property m_htCashSalesHeaderAdd As DataTable
        Get
            ' Read-only, and returns that same attachment table.
            Return m_dtAttachment
        End Get
    End Property

    Private m_dsCashSalesOrder As DataSet
    ''' <summary>
    ''' Created with the form, and returned by dsMaster, m_dsTableHeader and dtSource. GetRevision
    ''' calls dtSource.Tables(0).NewRow, so this data set must hold at least one table by then, or
    ''' that call throws.
    ''' </summary>
    Private m_dsCashSalesOrderMaster As New DataSet
    ''' <summary>
    ''' Unlike the master data set, this field and its neighbours stay Nothing until something
    ''' assigns them.
    ''' </summary>
    Private m_dsItemUOM As DataSet
    Private m_dsLHSList As DataSet
    Private ReadOnly Property dsMaster As DataSet
        Get
            Return m_dsCashSalesOrderMaster
        End Get
    End Property
    Private ReadOnly Property m_dsTableHeader As DataSet
        Get
            Return m_dsCashSalesOrderMaster
        End Get
    End Property
    ''' <summary>The order list (the LHS list) a saved cash sale is added to.</summary>
    Private ReadOnly Property ds As DataSet
        Get
            ' Returns Nothing until m_dsLHSList is assigned.
            Return m_dsLHSList
        End Get
    End Property
    ''' <summary>The shape of a search result row, keyed as GetTxnMasterRow reads it.</summary>
    Private ReadOnly Property dsTxnResult As DataSet
        Get
            ' Each read builds a new data set with one table holding the columns fld_CashNo and
            ' fld_TxnRevNo. Rows added to one result are lost on the next read.
            Dim result As New DataSet
            result.Tables.Add("TxnResult")
            result.Tables(0).Columns.Add(XmlTxnNode.Attributes.TxnID)
            result.Tables(0).Columns.Add(XmlTxnNode.Attributes.RevisionNo)
            Return result
        End Get
    End Property
    Private ReadOnly Property dtSource As DataSet
        Get
            Return m_dsCashSalesOrderMaster
        End Get
    End Property
    Private Property mSalesModuleConvertToInfo As SalesModuleConvertToInfo
        Get
            ' mSalesModuleConvertToInfo and objRPTConvertTo share SalesConvertToInfo.
            ' PopulateConvertToInfo sets members through objRPTConvertTo, so SalesConvertToInfo
            ' must be assigned before a confirm succeeds.
            Return SalesConvertToInfo
        End Get
        Set(ByVal value As SalesModuleConvertToInfo)
            SalesConvertToInfo = value
        End Set
    End Property
    Private ReadOnly Property objRPTConvertTo As SalesModuleConvertToInfo
        Get
            Return SalesConvertToInfo
        End Get
    End Property
    Private Property frmAdvancedSearch As clsResultAdvancedSearchSales
        Get
            ' frmAdvancedSearch, m_searchAdvance and clsResult all share SearchSalesInfo, so
            ' assigning one changes what the other two return.
            Return SearchSalesInfo
        End Get
        Set(ByVal value As clsResultAdvancedSearchSales)
            SearchSalesInfo = value
        End Set
    End Property
    ''' <summary>The advanced search's result, as the Search reads it.</summary>
    Private ReadOnly Property m_searchAdvance As clsResultAdvancedSearchSales
        Get
            Return SearchSalesInfo
        End Get
    End Property
    Private Property clsResult As clsResultAdvancedSearchSales
        Get
            Return SearchSalesInfo
        End Get
        Set(ByVal value As clsResultAdvancedSearchSales)
            SearchSalesInfo = value
        End Set
    End Property
    Private glkEntitySalesInCharge As DataSet
    Private gdrCustomer As DataSet
    Private gdrSearchCustomer As DataSet
    Private glEnty_TaxSC As DataSet
    Private DTsCustomer As DataSet
    Private DTsAgent As DataSet
    Private intOldPriceSchemeID As Integer
    Private pTaxScheme As Object
    Private m_strKeyField As String
    Private dgcDetailRowNo As Integer
    ''' <summary>The price scheme a new cash sale starts with.</summary>
    Private Const PriceSchemeID As Integer = 6
    ''' <summary>
    ''' Starts as Nothing until it is assigned.
    ''' </summary>
    Private DEFAULT_TaxSchemeID As Object = Nothing
#End Region

#Region "Codes, statuses and formats"
    ''' <summary>
    ''' INT_INVALID has the same value as the -1 that ConfirmTxn and cmdPrint_Click test NewTxnNo
    ''' against, and that the revision lookups put in intRevTxnNo. STR_INVALID is its text form.
    ''' </summary>
    Private Const INT_INVALID As Integer = -1
    Private Const STR_INVALID As String = "-1"
    Private Const INT_DEFAULTVALUE As Integer = 0
    Private Const INT_CurrUserRole As Integer = 0
    ''' <summary>A new cash sale's number before saving: Save draws the next one.</summary>
    Private Const TXN_NEW As String = ""
    Private Const TXN_PREFIX_CASH_SO As String = ""
    ''' <summary>
    ''' CASHSALES, KEY_TXN_NO and KEY_CA_SO all equal SalesTxnType.CashSales. The list's mouse-down
    ''' handler loads an order only when the search-by value equals KEY_TXN_NO. KEY_SO instead takes
    ''' DocType.CashSales, and it is the type the revision lookups pass.
    ''' </summary>
    Private Const CASHSALES As String = SalesTxnType.CashSales
    Private Const KEY_TXN_NO As String = SalesTxnType.CashSales
    Private Const KEY_CA_SO As String = SalesTxnType.CashSales
    Private Const KEY_SO As String = DocType.CashSales
    ''' <summary>Customer statement document types.</summary>
    Private Const KEY_CA_SALES As String = "CASHSALES"
    ''' <summary>
    ''' PAYSLIP holds the literal text "PAYSLIP".
    ''' </summary>
    Private Const PAYSLIP As String = "PAYSLIP"
    Private Const TASK_CONFIRM As String = "Confirm"
    ''' <summary>
    ''' CheckIsEnoughStockToRetrieve checks a line only when its status text equals this value
    ''' exactly. The comparison is case-sensitive, so a line marked "onhand" is not checked.
    ''' </summary>
    Private Const KEY_ON_HAND As String = "OnHand"
    Private Const CASHSALES_STATUS_INPROGRESS As String = "In Progress"
    Private Const CASHSALES_STATUS_COMPLETED As String = "Completed"
    ''' <summary>
    ''' CASHSALES_STATUS_CANCELLED, TXN_STATUS_VOID and STATUS_NAME_VOID all equal InTxnStatus.Void.
    ''' </summary>
    Private Const CASHSALES_STATUS_CANCELLED As String = InTxnStatus.Void
    ''' <summary>
    ''' GetRevision passes this status to EnableControl for any revision that is not the latest.
    ''' </summary>
    Private Const TXN_STS_HOLD As String = "Hold"
    ''' <summary>
    ''' cmdSaveConfirm_Click posts customer statement entries only while txtStatus equals this text
    ''' exactly.
    ''' </summary>
    Private Const TXN_STS_OPEN As String = "Open"
    ''' <summary>
    ''' ConfirmTxn writes this status into txtStatus after a successful confirm.
    ''' TXN_STATUS_CONFIRMED has the same value.
    ''' </summary>
    Private Const TXN_STS_CONFIRMED As String = InTxnStatus.Confirm
    Private Const TXN_STATUS_CONFIRMED As String = InTxnStatus.Confirm
    Private Const TXN_STATUS_ACTIVED As String = "Active"
    Private Const TXN_STATUS_REVISED As String = "Revised"
    Private Const TXN_STATUS_VOID As String = InTxnStatus.Void
    Private Const TXN_STATUS_DELETED As String = "Deleted"
    ''' <summary>
    ''' TXN_STATUS_CONVERTED, cConst.TXN_STATUS_CONVERTED and STATUS_NAME_CONVERT all hold
    ''' "Converted".
    ''' </summary>
    Private Const TXN_STATUS_CONVERTED As String = "Converted"
    Private NotInheritable Class cConst
        Public Const TXN_STATUS_CONVERTED As String = "Converted"
    End Class
    Private Const STATUS_NEW As String = "New"
    Private Const STATUS_NAME_VOID As String = InTxnStatus.Void
    Private Const STATUS_NAME_CONVERT As String = "Converted"
    Private Const STATUS_NAME_SAVED As String = "Saved"
    Private NotInheritable Class eTableMode
        ''' <summary>The customer screen's editing mode (XtraFrmCustomer.TableMode) for a new customer.</summary>
        Public Const AddNew As String = "Add"
    End Class
    Private ReadOnly Property DBdecimalformat As String
        Get
            ' Builds a .NET numeric format string. With g_DecimalPlace at 2 it gives "n2", which
            ' shows 1234.5 as "1,234.50" under a culture that groups with commas.
            Return "n" & g_DecimalPlace
        End Get
    End Property
    Private ReadOnly Property gDocTotalAmtFormat As String
        Get
            ' Works the same way, but with g_CurrencyPlace. With 3 places it gives "n3".
            Return "n" & g_CurrencyPlace
        End Get
    End Property
    Private ReadOnly Property gCurrencyRounding As Integer
        Get
            Return g_CurrencyPlace
        End Get
    End Property
    ''' <summary>Messages by number.</summary>
    Private Function MsgText(ByVal number As Integer) As String
        ' Only number 20508 has message text. Any other number comes back as its digits, so 123
        ' gives "123".
        Select Case number
            Case 20508
                Return "Void this cash sale?"
            Case Else
                Return number.ToString
        End Select
    End Function
#End Region

#Region "Column and table names"
    ''' <summary>Columns of the cash sale's header and lines.</summary>
    Private NotInheritable Class ColName
        Public Const TxnNo As String = "strTxnNo"
        Public Const RevTxnNo As String = "intRevTxnNo"
        Public Const Status As String = "strStatus"
        Public Const CustCode As String = "strCusCode"
        ''' <summary>
        ''' AddrTo and BillToString name the same column, and so do ShipTo and ShipAddrTo. Writing
        ''' through either name hits the same cell. CreateDataSetInfo adds AddrTo and ShipAddrTo, so
        ''' adding their twins to that table would throw a duplicate column error.
        ''' </summary>
        Public Const AddrTo As String = "strBillTo"
        Public Const BillToString As String = "strBillTo"
        Public Const AttentionTo As String = "strContact"
        Public Const Phone As String = "strTelNo"
        Public Const Fax As String = "strFaxNo"
        Public Const CustPO As String = "strCustPO"
        Public Const PayTerm As String = "strPayTerm"
        Public Const SalesPerson As String = "strSalesRep"
        Public Const Currency As String = "strCurrency"
        Public Const DeliveryDate As String = "dtRequestDeliveryDate"
        Public Const IsShipSameBill As String = "bShipToSame"
        Public Const ShipTo As String = "strShipTo"
        Public Const ShipCustCode As String = "strShipCusCode"
        Public Const ShipAddrTo As String = "strShipTo"
        Public Const ShipPhone As String = "strShipTelNo"
        Public Const ShipFax As String = "strShipFaxNo"
        Public Const NetAmount As String = "dblNetAmount"
        Public Const TxnTaxAmount As String = "TxnTaxAmount"
        Public Const Remark As String = "strRemark"
        ''' <summary>
        ''' CreateDataSetInfo uses this value as its table name, not as a column.
        ''' </summary>
        Public Const CUSTOMER_DEFINED As String = "strReserveCol1"
        Public Const ItemCode As String = "strItemCode"
        Public Const BizLoc As String = "strUOM"
        ''' <summary>
        ''' CheckIsEnoughStockToRetrieve reads this column as the quantity to check, and marks it
        ''' with the error when stock is short.
        ''' </summary>
        Public Const Qty As String = "dbQty"
    End Class
    Private Const TABLE_MASTER_SEARCH_NAME As String = "CashSales_order"
    ''' <summary>
    ''' The search columns, the cash sale columns, col_ID and col_intRevTxnNo, and
    ''' XmlTxnNode.Attributes all use "fld_CashNo" and "fld_TxnRevNo", so a search row can be read
    ''' by any of these names.
    ''' </summary>
    Private Const MASTER_SEARCH_COL_TXNDATE As String = "dtTxnDate"
    Private Const MASTER_SEARCH_COL_TXNNO As String = "fld_CashNo"
    Private Const MASTER_SEARCH_COL_REVTXNNO As String = "fld_TxnRevNo"
    Private Const view_VwCustomerInfoForDropDown As String = XtraFrmCommonSearch.strCustomerSearchType
    Private Const TABLE_BDL_CUSTOMERINFO As String = "Customer"
    Private Const TABLE_BDL_CUSTOMERINFO_COL_CREDITTERMVALUE As String = "Term"
    Private Const TABLE_BDL_CUSTOMERINFO_COL_SHIPTO_SAME_BILLTO As String = "ShipSameBill"
    Private Const TABLE_SALES_CASH_SALES_ORDER_COL_TXNNO As String = "fld_CashNo"
    Private Const TABLE_SALES_CASH_SALES_ORDER_COL_REVTXNNO As String = "fld_TxnRevNo"
    Private Const TABLE_SALES_PAYSLIP_DETAIL_COL_ITEMCODE As String = "strItemCode"
    Private Const TABLE_SALES_PAYSLIP_DETAIL_COL_LINETOTALQTY As String = "dbQty"
    Private Const TABLE_SALES_PAYSLIP_DETAIL_COL_ITEMUOM As String = "strUOM"
    Private Const TABLE_SALES_PAYSLIP_DETAIL_COL_ITEMUNITPRICE As String = "dblItemPrice"
    Private Const TABLE_SALES_PAYSLIP_DETAIL_COL_LINETOTAL As String = "dblLineTotal"
    Private Const TABLE_SALES_PAYSLIP_DETAIL_COL_LOCATION As String = "strLocationCode"
    Private Const TABLE_SALES_PAYSLIP_DETAIL_COL_BATCHNUMBER As String = "strBatchNo"
    Private Const TABLE_SALES_PAYSLIP_DETAIL_COL_SERIALNUMBER As String = "strSerialNo"
    Private Const ITEM_CODE As String = "strItemCode"
    ''' <summary>
    ''' Holds the same column name as ColName.IsShipSameBill.
    ''' </summary>
    Private Const IS_CHANGED As String = "bShipToSame"
    ''' <summary>
    ''' Names the column that ClearAttachment's delete filters on.
    ''' </summary>
    Private Const col_attachmentid As String = "intAttachID"
    Private Const GetUnitTypeInfoTable As String = "UOM"
    Private Const GetTxnListTable As String = "TxnList"
    Private Const col_ID As String = "fld_CashNo"
    Private Const col_revised_transaction_no As String = "strRevisionNo"
    Private Const col_intRevTxnNo As String = "fld_TxnRevNo"
    Private Const col_dtmCreateDate As String = "dtTxnDate"
    Private Const col_status As String = "strStatus"
    Private Const gUOMLUDestTblName As String = "ItemUOM"
    Private NotInheritable Class XmlTxnNode
        Public NotInheritable Class Attributes
            ''' <summary>
            ''' These are the two columns that dsTxnResult builds.
            ''' </summary>
            Public Const TxnID As String = "fld_CashNo"
            Public Const RevisionNo As String = "fld_TxnRevNo"
        End Class
    End Class
#End Region

#Region "Helpers the handlers call"
    ''' <summary>Restores the user's saved columns of the list grid.</summary>
    Private Sub Init_Grid_TxnList(ByVal view As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        ' Init_Grid_TxnList, setCurrentUser and frMain.DockManager_Load all forward the same four
        ' arguments to UserLayoutFile.Restore, so they differ only in the key each caller passes.
        UserLayoutFile.Restore(view, key, userID, company)
    End Sub
    ''' <summary>Restores the user's saved grid or layout of the screen.</summary>
    Private Sub setCurrentUser(ByVal target As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        UserLayoutFile.Restore(target, key, userID, company)
    End Sub

    ''' <summary>Runs the list search again.</summary>
    Private Sub cmdRetrieve_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' PerformClick raises cmdSearch's Click as if the user had pressed the button, so that
        ' button's handlers run.
        cmdSearch.PerformClick()
    End Sub
    ''' <summary>Runs the list search again for the customer chosen by the advanced search.</summary>
    Private Sub txtSearchCUstomer_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        cmdSearch.PerformClick()
    End Sub

    ''' <summary>Lists the item lookup's rows when a lookup is entered.</summary>
    Private Sub grItem_EnabledChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' TryCast returns Nothing for a sender that is not a GridLookUpEdit, and then nothing
        ' happens.
        Dim edit As GridLookUpEdit = TryCast(sender, GridLookUpEdit)
        ' Clearing the popup view's filter lets every row of the lookup show again.
        If edit IsNot Nothing Then edit.Properties.View.ActiveFilterString = String.Empty
    End Sub

    ''' <summary>Lets only digits, one decimal point and control keys into an amount box.</summary>
    Private Sub NumericKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' When the sender is not a Control, box is Nothing and a decimal point is rejected.
        Dim box As Control = TryCast(sender, Control)
        If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Return
        ' A point is let in only while the box holds none. For example, "12" accepts ".", but
        ' "12.5" rejects a second point. A minus sign is always rejected.
        If e.KeyChar = "."c AndAlso box IsNot Nothing AndAlso Not box.Text.Contains(".") Then Return
        ' Setting Handled stops the character from reaching the box.
        e.Handled = True
    End Sub

    ''' <summary>Merges the lines of the same item, location, batch and serial, adding up quantities and totals.</summary>
    Private Function SummarizeDataTable(ByVal table As DataTable, ByVal keyFields() As String, ByVal sumFields() As String, ByVal filter As Object) As Summarize_Status
        ' Returns SummarizeRows.Summarize's status unchanged.
        Return SummarizeRows.Summarize(table, keyFields, sumFields, filter)
    End Function

    ''' <summary>The text with each quote doubled, for a filter string.</summary>
    Private Shared Function StringToHTML(ByVal value As Object) As String
        ' The value is passed to FixQuote, and its result is returned as is.
        Return FixQuote(value)
    End Function

    ''' <summary>Fills an item or service lookup: the program's item lookup.</summary>
    Private Sub PopulateItemInventoryLookup(ByVal dbset As DBsetting, ByVal mode As Integer, ByVal companyID As Integer, ByVal lookup As GridLookUpEdit, ByVal type As ItemType)
        ' Forwards every argument unchanged.
        PopulateItemLookup(dbset, mode, companyID, lookup, type)
    End Sub

    ''' <summary>Shows the cash sale's attachments in its hyperlink box.</summary>
    Private Sub ShowLink(ByVal edit As HyperLinkEdit, ByVal dt As DataTable)
        Dim n As Integer = 0
        If dt IsNot Nothing Then
            For Each dr As DataRow In dt.Rows
                ' Deleted rows stay in the collection until the changes are accepted, so they are
                ' skipped here. For example, three rows with one deleted show "2 Attachment(s)".
                If dr.RowState <> DataRowState.Deleted Then n += 1
            Next
        End If
        ' When the table is Nothing or every row is deleted, the box shows the prompt text instead
        ' of a count.
        edit.EditValue = If(n = 0, "<Please click here to open the attachment>", n & " Attachment(s)")
    End Sub
    Private Sub ShowAttachedFile(ByVal edit As HyperLinkEdit, ByVal dt As DataTable)
        ' Does exactly what ShowLink does.
        ShowLink(edit, dt)
    End Sub

    ''' <summary>Fills the line grid's tax scheme editor with the company's tax schemes.</summary>
    Private Sub PopulateTaxSchemeRepositoryEdit(ByVal dbset As DBsetting, ByVal companyID As Integer, ByVal edit As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit)
        Dim dsTax As DataSet = Common.LookupTaxScheme(dbset, companyID, False)
        ' When the lookup returns no data, the editor is left as it was, with any earlier source
        ' still in place.
        If dsTax Is Nothing OrElse dsTax.Tables.Count = 0 Then Exit Sub
        edit.DataSource = dsTax.Tables(0)
        ' The display and value members are both "Code", so the editor stores the code it shows.
        ' The first table must therefore have a Code column.
        edit.DisplayMember = "Code"
        edit.ValueMember = "Code"
    End Sub
#End Region

End Class

Imports DevExpress.XtraEditors

''' <summary>
''' Members of the sales quotation screen that its pieces use and no piece declares: the names
''' the pieces give the connection, company, user and the open quotation, the column and table
''' names of its data, and the helpers its handlers call.
''' </summary>
Partial Public Class XtraFrmSalesQuotation

#Region "The one connection, company, user and main window under the names the pieces use"
    Private ReadOnly Property gsDBSettings As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property gCompanyFile As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property goCstd3 As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property oCurrUser As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property m_logc As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property oAppAuthorize As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property gsDBName As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property ConnStr As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    Private ReadOnly Property _CompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property gsCompany As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property gsCompCode As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property gnUserID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property CusDBFileParamString As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property GlobalCompanyCode As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    Private ReadOnly Property _cUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property GlobalUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property LOGIN_USER As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    ''' <summary>The local (home) currency: lines in it need no rate.</summary>
    Private ReadOnly Property CURRENCY_LOCALCODE As String
        Get
            Return g_BaseCurrency
        End Get
    End Property
    Private ReadOnly Property gsLocalCurrency As String
        Get
            Return g_BaseCurrency
        End Get
    End Property
    Private ReadOnly Property _ENCur As String
        Get
            Return g_BaseCurrency
        End Get
    End Property
    Private ReadOnly Property mstrHomeCurrencyCode As String
        Get
            Return g_BaseCurrency
        End Get
    End Property

    ''' <summary>The main window's services this screen uses (connection, company, tabs, rights).</summary>
    Private NotInheritable Class Dalvovia
        Public NotInheritable Class [LIB]
            Public Shared ReadOnly Property MDIParent As MainWindowServices
                Get
                    Return New MainWindowServices
                End Get
            End Property
        End Class
    End Class

    Private NotInheritable Class GlobalModule
        Public Shared ReadOnly Property MainForm As MainWindowServices
            Get
                Return New MainWindowServices
            End Get
        End Property
    End Class

    Private NotInheritable Class MainWindowServices
        Public ReadOnly Property ConString As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        Public ReadOnly Property CompanyID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        Public ReadOnly Property ShowViewFormAndCreateTabPageInstance As XtraFrmMain
            Get
                Return g_MainForm
            End Get
        End Property
        Public ReadOnly Property TabManager As XtraFrmMain
            Get
                Return g_MainForm
            End Get
        End Property
        Public ReadOnly Property UserPrivilegesInfo As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property
        ''' <summary>Shows the attachments of the quotation in its hyperlink box.</summary>
        Public Sub LoadAttachmentToTextEdit(ByVal edit As HyperLinkEdit, ByVal dt As DataTable)
            ShowAttachmentCount(edit, dt)
        End Sub
    End Class
#End Region

#Region "The open quotation"
    ''' <summary>The open quotation's number: "NEW" until it is saved.</summary>
    Private Property _CurrentTx As String
        Get
            Return strQuoteNo
        End Get
        Set(ByVal value As String)
            strQuoteNo = value
        End Set
    End Property
    Private Property strTxnNo As String
        Get
            Return strQuoteNo
        End Get
        Set(ByVal value As String)
            strQuoteNo = value
        End Set
    End Property
    ''' <summary>The open quotation's revision transaction number: -1 until it is saved.</summary>
    Private Property _RunRevNo As Integer
        Get
            Return intTxnNo
        End Get
        Set(ByVal value As Integer)
            intTxnNo = value
        End Set
    End Property
    Private Property intRevNo As Integer
        Get
            Return intTxnNo
        End Get
        Set(ByVal value As Integer)
            intTxnNo = value
        End Set
    End Property
    ''' <summary>The same revision as the clear (-1) and the report/convert opening set it.</summary>
    Private Property CurrentRevTxnNo As Integer
        Get
            Return intTxnNo
        End Get
        Set(ByVal value As Integer)
            intTxnNo = value
        End Set
    End Property
    ''' <summary>The open quotation's revision as last saved or loaded.</summary>
    Private Property _CurrentRev As String
        Get
            Return If(strRevision, String.Empty)
        End Get
        Set(ByVal value As String)
            strRevision = value
        End Set
    End Property
    Private ReadOnly Property strRevNo As String
        Get
            Return _CurrentRev
        End Get
    End Property

    ''' <summary>The loaded quotation's header (PopulateTxnMasterData): the set the save reads and accepts.</summary>
    Private ReadOnly Property dsOpenQuote As DataSet
        Get
            Return m_dsOpenQuote
        End Get
    End Property
    Private PboClosedQuote As New DataSet
    ''' <summary>The header, lines and attachments the screen edits.</summary>
    Private ReadOnly Property dsTxnData As DataSet
        Get
            Return dsOpenQuote
        End Get
    End Property
    Private ReadOnly Property m_dsSalesQuote As DataSet
        Get
            Return m_dsOpenQuote
        End Get
    End Property
    Private ReadOnly Property dsMaster As DataSet
        Get
            Return dsSOItem
        End Get
    End Property
    Private Property m_dtAttachment As DataTable
        Get
            Return m_AttachmentTable
        End Get
        Set(ByVal value As DataTable)
            m_AttachmentTable = value
        End Set
    End Property
    Private Property dtiAttachment As DataTable
        Get
            Return m_AttachmentTable
        End Get
        Set(ByVal value As DataTable)
            m_AttachmentTable = value
        End Set
    End Property
    ''' <summary>The selected quotation's attachments, as the link and the save read them.</summary>
    Private Property dtAttachment As DataTable
        Get
            Return m_AttachmentTable
        End Get
        Set(ByVal value As DataTable)
            m_AttachmentTable = value
        End Set
    End Property
    Private ReadOnly Property p_dsAttachment As DataTable
        Get
            Return m_AttachmentTable
        End Get
    End Property
    Private dsSO As DataSet
    Private dsSOItem As DataSet
    ''' <summary>The unit lookup's set (ds) the item pick fills.</summary>
    Private ReadOnly Property dsReference As DataSet
        Get
            Return ds
        End Get
    End Property
    Private dtSettings As DataSet
    Private intBeforeCode As Integer
    Private intLinNo As Integer
    Private p_dsSalesGridSt As DataSet
    ''' <summary>Where the quotation is converted to.</summary>
    Private ReadOnly Property ConvertInfo As SalesModuleConvertToInfo
        Get
            Return m_ConvertInfo
        End Get
    End Property
    ''' <summary>The criteria of the last advanced search.</summary>
    Private ReadOnly Property ctlSearchControl As clsResultAdvancedSearchSales
        Get
            Return mrsAdvSearchResult
        End Get
    End Property
    Private strTranferFLag As String
    ''' <summary>Price scheme a new quotation starts with (none).</summary>
    Private giPriceScheme As String = String.Empty
    ''' <summary>Sales tax a price is subject to: False prices exclude tax.</summary>
    Private mdtGSTEnabledFlag As Boolean = False
    ''' <summary>Lookups' in-memory tables.</summary>
    Private RepLkUpSalesEmployee As New DataSet
    Private RepLkUpCustomer As New DataSet
    Private RepLkUpTaxScheme As New DataSet
    Private RepLkUpCustomerSearch As New DataSet
#End Region

#Region "Captions, formats and limits"
    Private Const strRev As String = "Revision"
    Private Const strStatus As String = "Status"
    Private Const strDate As String = "Date"
    Private Const DefaultTaxScheme As String = ""
    Private ReadOnly Property gArrDecimalInput As String
        Get
            Return "n" & g_DecimalPlace
        End Get
    End Property
    Private ReadOnly Property UnitCostFmtStr As String
        Get
            Return "n" & g_DecimalPlace
        End Get
    End Property
    Private ReadOnly Property DigitFmtStr As String
        Get
            Return "n" & g_CurrencyPlace
        End Get
    End Property
    Private ReadOnly Property DateFmtStr As String
        Get
            Return g_DateFormat
        End Get
    End Property
    ''' <summary>Decimals of prices and percentages compared on a price change.</summary>
    Private ReadOnly Property mintCnt As Integer
        Get
            Return g_DecimalPlace
        End Get
    End Property
    ''' <summary>Decimals of the tax and net amounts.</summary>
    Private ReadOnly Property CURATE_FIGURE_BASE As Integer
        Get
            Return g_CurrencyPlace
        End Get
    End Property
    ''' <summary>The company the currency check, the price conversion and the dock layout take (their twins pass the current company).</summary>
    Private ReadOnly Property APPLICABLE_DATE As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    ''' <summary>Placeholder images of the attachment and more-info links.</summary>
    Private Const ImgPath As String = "Attachment"
    Private Const NotepadPath As String = "More Info"
    Private Const STR_NewCustomer As String = Common.gEntity
    Private Const Msg_NOT_ALLOW_LOWER_UNITPRICE As String = "The unit price is lower than the price scheme's price."
    Private Const Msg_TAXRATE_NOT_AVAILABLE As String = "The tax rate of this tax scheme is not available."
    Private Const Msg_PRIVILEGELEVEL_NOT_ALLOW_FOR_CURRENCY As String = "Your privilege level does not allow this for the currency."
    ''' <summary>Privilege needed to price below the scheme.</summary>
    Private Const C_strUserPrivilegeCODE As String = "Sales_Quotation_Price"
#End Region

#Region "Column and table names"
    ''' <summary>Columns of the quotation header (clsSalesQuotation.GetTransactionMaster).</summary>
    Private NotInheritable Class SQ
        Public Const SO_No As String = "strSoNum"
        Public Const Txn_No As String = "strTxnNo"
        Public Const revision As String = "strRevisionNo"
        Public Const Status As String = "strStatus"
        Public Const Txn_Date As String = "dtTxnDate"
        Public Const Customer_ID As String = "strCustCode"
        Public Const BillTo As String = "strBillTo"
        Public Const AttentionTo As String = "strContact"
        Public Const Tel As String = "strTelNo"
        Public Const Fax As String = "strFaxNo"
        Public Const Payment_Term_ID As String = "strPayTerm"
        Public Const Sales_Person As String = "strSalesRep"
        Public Const Currency_ID As String = "strCurrency"
        Public Const ship_bill_address_same As String = "bShipToSame"
        Public Const pricing_scheme_id As String = "intPriceScheme"
        Public Const Tax_Code As String = "intTaxScheme"
        Public Const Remark As String = "strRemark"
        Public Const delivery_charges As String = "dblDeliveryCharges"
        Public Const less_deposit As String = "dblLessDeposit"
        Public Const Net_Total As String = "dblNetAmount"
        Public Const TxnTaxAmount As String = "TxnTaxAmount"
        Public Const Valid_Until As String = "dt_expirydate"
        Public Const reserve_col1 As String = "strReserveCol1"
        Public Const reserve_col2 As String = "strReserveCol2"
        Public Const reserve_col3 As String = "strReserveCol3"
        Public Const reserve_col4 As String = "strReserveCol4"
        Public Const reserve_col5 As String = "strReserveCol5"
        Public Const reserve_col6 As String = "strReserveCol6"
        Public Const reserve_col7 As String = "strReserveCol7"
        Public Const reserve_col8 As String = "strReserveCol8"
        Public Const reserve_col9 As String = "dtReserveCol9"
        Public Const reserve_col10 As String = "dtReserveCol10"
        Public Const reserve_col11 As String = "dblReservecol11"
        Public Const reserve_col12 As String = "dblReservecol12"
        Public Const reserve_col13 As String = "dblReservecol13"
        Public Const reserve_col14 As String = "dblReservecol14"
        Public Const reserve_col15 As String = "strReserveCol15"
    End Class

    ''' <summary>Columns of a new quotation's header row (FillSalesQuoteMasterScheme).</summary>
    Private NotInheritable Class SQMaster
        Public Const QuoteNo As String = "strTxnNo"
        Public Const Listing As String = "bShipToSame"
    End Class

    Private NotInheritable Class CClass
        Public Const TABLE1 As Integer = 0
    End Class

    Private NotInheritable Class TABLE
        ''' <summary>The list GetQuoteDetail fills.</summary>
        Public Const ClosedQuoteList As String = "tblTxnList"
    End Class

    ''' <summary>Columns of the attachment rows.</summary>
    Private NotInheritable Class ID
        Public Const AttachmentID As String = "autokey"
        Public Const AttachementFileName As String = "FileName"
    End Class

    ''' <summary>
    ''' The item/UOM lookup's one table: item code and UOM, keyed by both (CreateItemUOMTableStyle
    ''' names it through all four holders), under the names the item pick fills it (AddUOMIntoHashTbl)
    ''' and the unit box filters it (SetUOMFilterForSelectedRow).
    ''' </summary>
    Private NotInheritable Class ItemUOM
        Public Const TableName As String = "focused_itemcode_tbl"
        Public Const ItemFullName As String = "ItemCode"
        Public Const UOMName As String = "UOM"
        Public Const InvtItemID As String = "ItemCode"
    End Class
    Private NotInheritable Class InventoryUOM
        Public Const TableName As String = ItemUOM.TableName
        Public Const UOMName As String = ItemUOM.UOMName
        Public Const InvtItemID As String = ItemUOM.UOMName
    End Class
    Private NotInheritable Class GridLHS
        Public Const TableName As String = ItemUOM.TableName
    End Class
    Private NotInheritable Class ItemScheme
        Public Const TableName As String = "focused_itemcode_tbl"
        Public Const ItemID As String = "ItemCode"
        Public Const ItemUOM As String = "UOM"
    End Class

    ''' <summary>Columns of the quotation lines (FillSalesQuoteDetailScheme, GetTransactionDetail).</summary>
    Private NotInheritable Class gc_DBTxnDtlColumnName
        Public Const ItemCode As String = "strItemCode"
        Public Const Desc As String = "strDesc"
        Public Const Qty As String = "dblQty"
        Public Const UOM As String = "strUOM"
        Public Const UnitPrice As String = "dblItemPrice"
        Public Const DiscRate As String = "dblDiscount"
        Public Const TotAmt As String = "dblLineTotal"
        Public Const Tax As String = "strTaxScheme"
        Public Const TaxAmt As String = "dblTaxAmount"
        Public Const NetAmt As String = "dblNetAmount"
    End Class
    Private NotInheritable Class gc_DBTaxSchemeColumnName
        Public Const Rate As String = "Rate"
    End Class
    Private Const DBTxnDtlTableName As String = "tblDetail"
    Private Const CONS_TXN_Detail As String = DBTxnDtlTableName
    Private Const CONS_TXN_SalesQuotation As String = clsSystemConstant.TxnIntegerType.typeMaster

    Private Const COLN_ITEMCODE As String = gc_DBTxnDtlColumnName.ItemCode
    Private Const COLN_REQUIRED_QTY As String = gc_DBTxnDtlColumnName.Qty
    Private Const COLN_UOM As String = gc_DBTxnDtlColumnName.UOM
    Private Const COLN_UNIT_PRICE As String = gc_DBTxnDtlColumnName.UnitPrice
    Private Const COLN_LINE_TOTAL As String = gc_DBTxnDtlColumnName.TotAmt
    Private Const colItemCode As String = gc_DBTxnDtlColumnName.ItemCode
    Private Const colTaxRate2 As String = gc_DBTaxSchemeColumnName.Rate

    ''' <summary>Columns of the header that ship-to-same-as-bill-to changes.</summary>
    Private Const COLUMN_NAME_SHIP_TO_ADDRESS As String = SQ.BillTo
    Private Const COLUMN_NAME_BILL_TO_ADDRESS As String = SQ.BillTo
    Private Const COLUMN_NAME_SHIP_SAME_BILL As String = SQ.ship_bill_address_same
    ''' <summary>Columns of the quotation list (GetQuoteDetail).</summary>
    Private Const COLUMN_NAME_TXNNO As String = "strQuoteNo"
    Private Const COLUMN_NAME_REVISION_TXNNO As String = "intRevTxnNo"
    Private Const COL_QuoteNo As String = "strQuoteNo"
    Private Const COL_QuoteRevNo As String = "intRevTxnNo"
    Private Const COL_QuoteSONo As String = "SONo"
    Private Const Is_Selected As String = "strQuoteNo"
    Private Const IS_SHIPMENT_SELECTED As String = "strPriceTaxType"
    Private Const CUSTOMER_NAME As String = "strCustName"
    Private Const TXN_DATE As String = "dtTxnDate"

    ''' <summary>Search choices of the list panel (the one the status fill takes, XtraFrmSalesQuotation.ClearAndEnable.vb:180).</summary>
    Private NotInheritable Class XtraFrmSales
        Public Const col_QuoteNo As String = "DefaultSearch"
    End Class

    ''' <summary>Statuses a quotation is searched and shown by.</summary>
    Private NotInheritable Class EnumSOStatus
        ''' <summary>The status the save writes for a new quotation (XtraFrmSalesQuotation.SaveQuote.vb:350).</summary>
        Public Const Active As String = "NEW REVISION"
        Public Const VOID As String = "VOID"
        Public Const Completed As String = "Completed"
        Public Const CONFIRMED As String = "CONFIRMED"
        Public Const OrderConverted As String = "OrderConverted"
        Public Const CancelledOrderConverted As String = "CancelledOrderConverted"
    End Class

    Private NotInheritable Class clsSalesInCharge
        Public Const C_strSalesInChargeNAME As String = "Description"
    End Class
    Private NotInheritable Class AddSalesTax
        ''' <summary>The lookup's entry that adds a new tax scheme.</summary>
        Public Const C_XtraNewGSTRate As String = "<New>"
    End Class
    Private NotInheritable Class Quote
        ''' <summary>The quote that opens and closes a value in an item filter.</summary>
        Public Const C_DBQuoteNull As String = "'"
    End Class
    Private NotInheritable Class clsItemUOM
        Public Const C_STRITEMCODE As String = "ItemCode"
        Public Const C_STRITEMUOMCODE As String = "UOM"
        Public Const C_DBLITEMUOMPRICE As String = "Price"
    End Class
    Private Const C_strTaxSchemeCode As String = "TaxSchemeCode"
    Private Const C_strTaxSchemeName As String = "TaxSchemeName"
    Private Const C_DBLTAXRATE As String = "Rate"

    ''' <summary>The customer screen's editing mode (XtraFrmCustomer.TableMode) for a new customer.</summary>
    Private NotInheritable Class TableMode
        Public Const Temp As String = "Add"
    End Class

    Private NotInheritable Class clsCommon
        Public NotInheritable Class DataSource
            Public Const CustomerControlMaster As String = XtraFrmCommonSearch.strCustomerSearchType
        End Class
    End Class

    Private NotInheritable Class LocalizedText
        Public Shared Function GetLocalizeText(ByVal text As String) As String
            Return text
        End Function
    End Class
#End Region

#Region "Grid columns under the names the handlers use"
    Private ReadOnly Property gcItemCode As DevExpress.XtraGrid.Columns.GridColumn
        Get
            Return gcItem
        End Get
    End Property
    Private ReadOnly Property gcItemUnitPrice As DevExpress.XtraGrid.Columns.GridColumn
        Get
            Return gcItemPrice
        End Get
    End Property
    Private ReadOnly Property gcItemQuantity As DevExpress.XtraGrid.Columns.GridColumn
        Get
            Return gcQty
        End Get
    End Property
    Private ReadOnly Property gcItemOnHand As DevExpress.XtraGrid.Columns.GridColumn
        Get
            Return gcQty
        End Get
    End Property
    Private ReadOnly Property gcItemDiscount As DevExpress.XtraGrid.Columns.GridColumn
        Get
            Return gcDiscount
        End Get
    End Property
    Private ReadOnly Property gcItemTaxAmount As DevExpress.XtraGrid.Columns.GridColumn
        Get
            Return gctaxScheme
        End Get
    End Property
#End Region

#Region "Helpers the handlers call"
    ''' <summary>Runs the list search again for the customer chosen in the search panel.</summary>
    Private Sub glkSearchCustomer_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        GetQuoteDetails(sender)
    End Sub

    ''' <summary>Lists the item lookup's rows when a lookup is entered.</summary>
    Private Sub grid_FillActiveSQItemOnEnter(ByVal sender As Object, ByVal e As EventArgs)
        Dim edit As GridLookUpEdit = TryCast(sender, GridLookUpEdit)
        If edit IsNot Nothing Then edit.Properties.View.ActiveFilterString = String.Empty
    End Sub

    ''' <summary>Lets only digits, one decimal point and control keys into a currency box.</summary>
    Private Sub gSubHandleCurrencyKeyPressEvent(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Dim box As Control = TryCast(sender, Control)
        If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Return
        If e.KeyChar = "."c AndAlso box IsNot Nothing AndAlso Not box.Text.Contains(".") Then Return
        e.Handled = True
    End Sub

    ''' <summary>Lets only digits and control keys into a whole-number box.</summary>
    Private Sub gSubHandleNumericKeyPressEvent(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Not (Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar)) Then e.Handled = True
    End Sub

    ''' <summary>Deletes a stored attachment of the quotation.</summary>
    Private Sub gsDeleteFile(ByVal attachmentID As Long)
        Using cmd As New SqlClient.SqlCommand("DELETE FROM TxnAttachment WHERE autokey = @id")
            cmd.Parameters.AddWithValue("@id", attachmentID)
            g_DbConnection.OpenDB()
            Try
                cmd.Connection = g_DbConnection.DBConnection
                cmd.ExecuteNonQuery()
            Finally
                g_DbConnection.CloseDB()
            End Try
        End Using
    End Sub

    ''' <summary>The text with each quote doubled, for a filter string.</summary>
    Private Shared Function EscapeSingleQuote(ByVal value As Object) As String
        Return FixQuote(value)
    End Function

    ''' <summary>Shows the attachments of the quotation in its hyperlink box.</summary>
    Private Sub DisplayAttachment(ByVal edit As HyperLinkEdit, ByVal dt As DataTable)
        ShowAttachmentCount(edit, dt)
    End Sub

    Private Shared Sub ShowAttachmentCount(ByVal edit As HyperLinkEdit, ByVal dt As DataTable)
        Dim n As Integer = 0
        If dt IsNot Nothing Then
            For Each dr As DataRow In dt.Rows
                If dr.RowState <> DataRowState.Deleted Then n += 1
            Next
        End If
        edit.EditValue = If(n = 0, ImgPath, n & " " & ImgPath)
    End Sub

    ''' <summary>Restores the list panel's dock layout saved for this user.</summary>
    Private Sub LoadDockFromDB(ByVal panel As Object, ByVal formName As String, ByVal userID As String, ByVal company As Object)
        UserLayoutFile.Restore(panel, formName, userID, company)
    End Sub

    ''' <summary>Applies the user's saved column or layout settings of a grid or layout.</summary>
    Private Sub attachUserColumnSetting(ByVal ctrl As Object, ByVal key As String, ByVal userID As String, ByVal companyID As Integer)
        UserLayoutFile.Restore(ctrl, key, userID, companyID)
    End Sub

    ''' <summary>Applies the user's saved columns of the list grid.</summary>
    Private Sub FormatGrid(ByVal view As Object, ByVal key As String, ByVal userID As String, ByVal companyID As Integer)
        UserLayoutFile.Restore(view, key, userID, companyID)
    End Sub
#End Region

End Class

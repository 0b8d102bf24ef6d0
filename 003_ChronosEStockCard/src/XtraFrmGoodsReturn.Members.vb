' Maps the many names that the other pieces of this form use onto a small set of shared globals:
' g_DbConnection, g_CompanyID, g_CurrentUser, g_BaseCurrency, g_MainForm and the format settings.
' Properties for the open return forward to a few private backing fields. Several names share each
' field, so assigning through any one name changes what every other name returns. Constants give
' the statuses, table names and column names of a return and its lines. The helper methods build
' SQL literals and filter text, read resource messages, count attachments, delete a stored
' attachment, and save or restore per-user layouts through UserLayoutFile.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' Members of the goods return screen that its pieces use and no piece declares: the names the
''' pieces give the connection, company, user and main window, the open return's number and
''' revision, the statuses, tables and column names of a return and its lines, and the small
''' helpers its handlers call.
''' </summary>
Partial Public Class XtraFrmGoodsReturn

#Region "The one connection, company, user and main window under the names the pieces use"
    ''' <summary>
    ''' M_DBSETTING, gblDbSetting, gl_CPMDBConnectionInfo, g_objMigration, oDbAbstract and
    ''' pSystemType all return g_DbConnection when they are read, so if the global is replaced, all
    ''' six follow the new value.
    ''' </summary>
    Private ReadOnly Property M_DBSETTING As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property gblDbSetting As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property gl_CPMDBConnectionInfo As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property g_objMigration As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property oDbAbstract As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    ''' <summary>
    ''' gv_ValidatingEditor passes this value to the clsNewGoodsReceiving constructor before it
    ''' calls IsSerialNoOverReturn.
    ''' </summary>
    Private ReadOnly Property pSystemType As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>
    ''' M_COMPANY_ID, intCompanyID, gc_intLogonCBSel and SysConnectionString all return the Integer
    ''' g_CompanyID unchanged.
    ''' </summary>
    Private ReadOnly Property M_COMPANY_ID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property intCompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property gc_intLogonCBSel As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    ''' <summary>
    ''' IsSerialNoOverReturn in the grid-editing piece receives this Integer, which is the company
    ''' ID, as its last argument.
    ''' </summary>
    Private ReadOnly Property SysConnectionString As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    ''' <summary>
    ''' Returns the company ID as text through CStr, so company 7 gives "7".
    ''' </summary>
    Private ReadOnly Property gstrClientIDCode As String
        Get
            Return CStr(g_CompanyID)
        End Get
    End Property
    ''' <summary>The currency amounts are converted to (the local currency).</summary>
    Private ReadOnly Property M_ESTOCKCARD_DIGIT_INFO As String
        Get
            Return g_BaseCurrency
        End Get
    End Property

    ''' <summary>
    ''' g_usrLogin, GlobVar.User, SystemInformation.UserInformation and ModGlobal.g_App.UserInfo are
    ''' four routes to the same g_CurrentUser.
    ''' </summary>
    Private ReadOnly Property g_usrLogin As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    ''' <summary>
    ''' Because the member is Shared, callers reach it as AppConfig.m_objCpmAccount without creating
    ''' an instance.
    ''' </summary>
    Private NotInheritable Class AppConfig
        Public Shared ReadOnly Property m_objCpmAccount As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This Const is initialised from clsNewGoodsReturn.TransactionMaster, so that member must
    ''' itself be a compile-time constant, or this line will not compile.
    ''' </summary>
    Private NotInheritable Class GlobVar
        ''' <summary>Kind of load the screen asks the return class for.</summary>
        Public Const GoodsReturn As String = clsNewGoodsReturn.TransactionMaster
        Public Shared ReadOnly Property StockCardStatic As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        Public Shared ReadOnly Property CurrentCoyID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        Public Shared ReadOnly Property User As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property
    End Class

    ''' <summary>The session as this screen reads it (not Windows Forms' SystemInformation).</summary>
    Private NotInheritable Class SystemInformation
        ''' <summary>
        ''' Within this form, the unqualified name SystemInformation binds to this nested class.
        ''' Code that needs the Windows Forms class must write its full namespace.
        ''' </summary>
        Public Shared ReadOnly Property UserInformation As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property
        Public Shared ReadOnly Property intCompanyID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        Public Shared ReadOnly Property strCurrency As String
            Get
                Return g_BaseCurrency
            End Get
        End Property
    End Class

    ''' <summary>The session and layouts under the names this screen reads through ModGlobal.</summary>
    Private NotInheritable Class ModGlobal
        ''' <summary>
        ''' Because ModGlobal is nested in the form, the form's calls such as
        ''' ModGlobal.g_App.LoadGridLayout and MainForm.XtraTabControlMain_CloseButtonClick resolve
        ''' to these members.
        ''' </summary>
        Public NotInheritable Class g_App
            Public Shared ReadOnly Property MainForm As XtraFrmMain
                Get
                    Return g_MainForm
                End Get
            End Property
            Public Shared ReadOnly Property UserInfo As ClsUserManager
                Get
                    Return g_CurrentUser
                End Get
            End Property
            Public Shared ReadOnly Property ConnectionString As DBsetting
                Get
                    Return g_DbConnection
                End Get
            End Property
            ''' <summary>
            ''' The company ID goes through this property into the company parameter of
            ''' LoadGridLayout and LoadLayoutControl.
            ''' </summary>
            Public Shared ReadOnly Property LayoutConnectionString As Integer
                Get
                    Return g_CompanyID
                End Get
            End Property
            Public NotInheritable Class Localizer
                ''' <summary>
                ''' Returns its input unchanged, so the custom-field captions in AddDynamicText show
                ''' the label exactly as it is stored.
                ''' </summary>
                Public Shared Function GetLocalizeText(ByVal text As String) As String
                    Return text
                End Function
            End Class
            ''' <summary>Applies the layout the user saved for a grid or layout control (UserLayoutFile).</summary>
            Public Shared Sub LoadGridLayout(ByVal view As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
                ' The restore key is "XtraFrmGoodsReturn", then key, then "_", then the view's
                ' runtime type name. With key "" and a view of type GridView, the key is
                ' "XtraFrmGoodsReturn_GridView", so two views of the same type loaded with the
                ' same key read one saved entry.
                UserLayoutFile.Restore(view, "XtraFrmGoodsReturn" & key & "_" & view.GetType.Name, userID, company)
            End Sub
            Public Shared Sub LoadLayoutControl(ByVal layout As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
                ' Builds the key the same way from lycMain's runtime type name. The Load handler
                ' calls this after InitCustomLabel, so the dynamic items exist when the layout is
                ' restored.
                UserLayoutFile.Restore(layout, "XtraFrmGoodsReturn" & key & "_" & layout.GetType.Name, userID, company)
            End Sub
        End Class
    End Class

    ''' <summary>Column widths of the list on the left, kept per user.</summary>
    Private NotInheritable Class oCommon
        Public Const GetGridViewTxnListResourceFile As String = "XtraFrmGoodsReturn_TxnList"
        ''' <summary>
        ''' The key is passed as given, with no form-name prefix. BestFitColumns runs only when
        ''' Restore returns False, that is, when no saved layout was applied.
        ''' </summary>
        Public Shared Sub AutoSetColWidth(ByVal view As GridView, ByVal key As String, ByVal userID As String, ByVal company As Integer)
            If Not UserLayoutFile.Restore(view, key, userID, company) Then view.BestFitColumns()
        End Sub
    End Class

    ''' <summary>
    ''' With g_DecimalPlace = 2 this gives "N2", so 1234.5 formats as 1,234.50. The lower-case "n"
    ''' of gstrValueFormatFormat is the same .NET standard numeric format, driven by g_CurrencyPlace
    ''' instead.
    ''' </summary>
    Private ReadOnly Property gc_QtyFormat As String
        Get
            Return "N" & g_DecimalPlace
        End Get
    End Property
    Private ReadOnly Property gstrValueFormatFormat As String
        Get
            Return "n" & g_CurrencyPlace
        End Get
    End Property
    ''' <summary>
    ''' The entry format here and the display format below both return g_DateFormat.
    ''' ClearReserveColValue and the grid date columns therefore use one pattern.
    ''' </summary>
    Private ReadOnly Property GS_SYSTEM_FORMAT_DATEFORMAT As String
        Get
            Return g_DateFormat
        End Get
    End Property
    Private ReadOnly Property GS_SYSTEM_FORMAT_DISPLAYDATEFORMAT As String
        Get
            Return g_DateFormat
        End Get
    End Property
#End Region

#Region "The open return: one field each, under the names the pieces read"
    ''' <summary>Number of the open return (gblstrDefaultTxn for a new one).</summary>
    Private Property strTxnNo As String
        Get
            ' A Nothing field reads back as an empty string, so callers can call Trim without a
            ' null check. M_GR_TEMP_TXNNO, strTxnCode and strOriTxnNo all route through this
            ' property and share mstrTxnNo.
            Return If(mstrTxnNo, String.Empty)
        End Get
        Set(ByVal value As String)
            mstrTxnNo = value
        End Set
    End Property
    Private Property M_GR_TEMP_TXNNO As String
        Get
            Return strTxnNo
        End Get
        Set(ByVal value As String)
            strTxnNo = value
        End Set
    End Property
    Private Property strTxnCode As String
        Get
            Return strTxnNo
        End Get
        Set(ByVal value As String)
            strTxnNo = value
        End Set
    End Property
    ''' <summary>The number the revision, attachment and confirm calls pass alongside the revision id.</summary>
    Private ReadOnly Property strOriTxnNo As String
        Get
            Return strTxnNo
        End Get
    End Property
    ''' <summary>Revision id of the open return; -1 when none is loaded.</summary>
    Private Property intRevision As Integer
        Get
            ' intRevision, M_GR_REVISION_NUMBER, intmanualcurrentrunningno, intRevTxnCode and
            ' intCurRevTxnNo all read mintRevTxnNo, so a write through any of the four writable
            ' names is seen by all five.
            Return mintRevTxnNo
        End Get
        Set(ByVal value As Integer)
            mintRevTxnNo = value
        End Set
    End Property
    Private Property M_GR_REVISION_NUMBER As Integer
        Get
            Return mintRevTxnNo
        End Get
        Set(ByVal value As Integer)
            mintRevTxnNo = value
        End Set
    End Property
    Private Property intmanualcurrentrunningno As Integer
        Get
            Return mintRevTxnNo
        End Get
        Set(ByVal value As Integer)
            mintRevTxnNo = value
        End Set
    End Property
    Private Property intRevTxnCode As Integer
        Get
            Return mintRevTxnNo
        End Get
        Set(ByVal value As Integer)
            mintRevTxnNo = value
        End Set
    End Property
    ''' <summary>-1 means no revision is loaded; confirm and print return early on that value.</summary>
    Private ReadOnly Property intCurRevTxnNo As Integer
        Get
            Return mintRevTxnNo
        End Get
    End Property
    ''' <summary>Revision number (text) of the open return.</summary>
    Private Property revision_no As String
        Get
            ' Like strTxnNo, this turns a Nothing field into an empty string. M_GR_REVISION_NO
            ' reads and writes through this property.
            Return If(mstrRevisionNo, String.Empty)
        End Get
        Set(ByVal value As String)
            mstrRevisionNo = value
        End Set
    End Property
    Private Property M_GR_REVISION_NO As String
        Get
            Return revision_no
        End Get
        Set(ByVal value As String)
            revision_no = value
        End Set
    End Property
    ''' <summary>The return's attachments.</summary>
    Private Property TempAttachment As DataTable
        Get
            ' The first read creates an empty table named "Attachment" with no columns. After
            ' that, every read returns the same instance until a setter replaces it.
            If mDtAttachment Is Nothing Then mDtAttachment = New DataTable("Attachment")
            Return mDtAttachment
        End Get
        Set(ByVal value As DataTable)
            ' Assigning Nothing here makes the next read of TempAttachment or dtAttachmentList
            ' create a fresh empty table.
            mDtAttachment = value
        End Set
    End Property
    Private ReadOnly Property m_dtAttachment As DataTable
        Get
            ' Unlike TempAttachment, this never creates the table, so it stays Nothing until
            ' something reads or assigns TempAttachment. The FormClosing Nothing check depends on
            ' this difference.
            Return mDtAttachment
        End Get
    End Property
    Private Property dtAttachmentList As DataTable
        Get
            Return TempAttachment
        End Get
        Set(ByVal value As DataTable)
            TempAttachment = value
        End Set
    End Property
    ''' <summary>The receipt to convert as the main window hands it (FromConvertToInfo).</summary>
    Private Property _ConvertFrObj As PurchaseModuleConvertToInfo
        Get
            ' This property writes through to the public FromConvertToInfo. m_strFromConvertTo and
            ' ConvertDbInfo use the separate m_PurchaseModuleConvertToInfo field, so setting one
            ' store leaves the other unchanged.
            Return FromConvertToInfo
        End Get
        Set(ByVal value As PurchaseModuleConvertToInfo)
            FromConvertToInfo = value
        End Set
    End Property
    ''' <summary>The receipt a conversion starts from.</summary>
    Private Property m_strFromConvertTo As PurchaseModuleConvertToInfo
        Get
            Return m_PurchaseModuleConvertToInfo
        End Get
        Set(ByVal value As PurchaseModuleConvertToInfo)
            m_PurchaseModuleConvertToInfo = value
        End Set
    End Property
    Private ReadOnly Property ConvertDbInfo As PurchaseModuleConvertToInfo
        Get
            Return m_PurchaseModuleConvertToInfo
        End Get
    End Property
    ''' <summary>The advanced search's criteria.</summary>
    Private ReadOnly Property objAdvanceSearch As clsResultAdvancedSearchPurchase
        Get
            ' objAdvanceSearch, GrnResultSearch and objResult all use
            ' mResultAdvancedSearchPurchase, so criteria assigned through either setter are
            ' visible under all three names.
            Return mResultAdvancedSearchPurchase
        End Get
    End Property
    ''' <summary>The same criteria, as the search panel's clear and the advanced search dialog name them.</summary>
    Private Property GrnResultSearch As clsResultAdvancedSearchPurchase
        Get
            Return mResultAdvancedSearchPurchase
        End Get
        Set(ByVal value As clsResultAdvancedSearchPurchase)
            mResultAdvancedSearchPurchase = value
        End Set
    End Property
    Private Property objResult As clsResultAdvancedSearchPurchase
        Get
            Return mResultAdvancedSearchPurchase
        End Get
        Set(ByVal value As clsResultAdvancedSearchPurchase)
            mResultAdvancedSearchPurchase = value
        End Set
    End Property
    Private ReadOnly Property dsAddress As DataSet
        Get
            ' dsAddress and DsPO return the same mDsMaster DataSet.
            Return mDsMaster
        End Get
    End Property
    Private ReadOnly Property DsPO As DataSet
        Get
            Return mDsMaster
        End Get
    End Property
    ''' <summary>
    ''' Only dsList is created when the form is constructed. The other DataSets stay Nothing until
    ''' something assigns them.
    ''' </summary>
    Private dsList As New DataSet
    Private DsTxnList As DataSet
    Private DsItemUOM As DataSet
    Private DsSupplierLookup As DataSet
    Private DsSearchSupplierLookup As DataSet
    Private DX9DsCostCenter As DataSet
#End Region

#Region "Statuses, kinds and names"
    ''' <summary>
    ''' These are Consts, so clsNewGoodsReturn.AutoNo must be a compile-time constant.
    ''' </summary>
    Private Const gblstrDefaultTxn As String = clsNewGoodsReturn.AutoNo
    Private Const gblstrDefaultRevision As String = ""
    ''' <summary>Document type of a return (void, confirm, revision and attachment checks).</summary>
    Private Const GOODSRETURN As String = clsNewGoodsReturn.VoidingPayments
    Private NotInheritable Class Txn
        ''' <summary>
        ''' Holds the same value as GOODSRETURN. Txn.NO is "TxnNo", the same text as TXN_NO and
        ''' TABLE_GOODSRETURNDETAIL_Col_GoodsReturnNO.
        ''' </summary>
        Public Const GoodReturn As String = clsNewGoodsReturn.VoidingPayments
        Public Const NO As String = "TxnNo"
    End Class
    Private NotInheritable Class TxnStatus
        ''' <summary>
        ''' Equals DSGoodsReturn.str_Confirmed and EnumTxnStatus.Confirmed.ToString(), so any of the
        ''' three can be used when comparing status text.
        ''' </summary>
        Public Const Confirm As String = "Confirmed"
    End Class
    ''' <summary>
    ''' The implicit values run from Pending = 0 to Voided = 5. ToString gives the member name,
    ''' which is why STATUS_SAVED and STATUS_VOID match Updated and Voided. STATUS_OLDREV has no
    ''' matching member.
    ''' </summary>
    Private Enum EnumTxnStatus
        Pending
        Updated
        Confirmed
        Closed
        GRReturned
        Voided
    End Enum
    Private Const STATUS_SAVED As String = "Updated"
    Private Const STATUS_VOID As String = "Voided"
    Private Const STATUS_OLDREV As String = "Old Revision"
    ''' <summary>What the list on the left shows (cmbSearchBy): receipts to return, or returns.</summary>
    Private Const TXN_GR As String = "GRN"
    Private Const TXN_GRT As String = "GRT"
    ''' <summary>
    ''' strNewTxn holds "GRN" and strEditTxn holds "GRT", which are the same two values the list can
    ''' show.
    ''' </summary>
    Private Const strNewTxn As String = TXN_GR
    Private Const strEditTxn As String = TXN_GRT
    ''' <summary>
    ''' This Const takes the value of XtraFrmCommonSearch.strSupplierSearchType, which must
    ''' therefore also be a Const.
    ''' </summary>
    Private Const SEARCH_TYPE_SUPPLIER As String = XtraFrmCommonSearch.strSupplierSearchType
    Private Const SEARCH_CAPTION_SUPPLIER As String = "Supplier"
    Private Const frm_GOODSRETURN As String = "Goods Return"

    ''' <summary>Texts of the attachment and more-info links of a new return.</summary>
    Private Const NEW_HYPERLINK_ATTACHMENT As String = "Attachment"
    Private Const NEW_HYPERLINK_ADD_MORE_NFO As String = "Add More Info"

    ''' <summary>Header of a return and the list on the left.</summary>
    Private NotInheritable Class DSGoodsReturn
        Public Const str_Confirmed As String = "Confirmed"
        Public Const str_Completed As String = "Closed"
        Public Const str_Cancelled As String = "Voided"
        ''' <summary>
        ''' Each of these Shared columns is created once for the process. A DataColumn can belong to
        ''' only one DataTable at a time, so adding one of these instances to a second table throws.
        ''' </summary>
        Public Shared ReadOnly gr_no As New DataColumn("gr_no")
        Public Shared ReadOnly rev_txn_no As New DataColumn("rev_txn_no")
        Public Shared ReadOnly revision As New DataColumn("revision")
        Public Shared ReadOnly status As New DataColumn("status")
        Public Shared ReadOnly txn_date As New DataColumn("txn_date")
        Public Shared ReadOnly PoNo As New DataColumn("PoNo")
        Public Shared ReadOnly goods_receive_no As New DataColumn("goods_receive_no")
        Public Shared ReadOnly SupplierCode As New DataColumn("SupplierCode")
        Public Shared ReadOnly attention As New DataColumn("attention")
        Public Shared ReadOnly tel_no As New DataColumn("tel_no")
        Public Shared ReadOnly fax As New DataColumn("fax")
        Public Shared ReadOnly delivery_address As New DataColumn("delivery_address")
        Public Shared ReadOnly ShipToSameBillAdd As New DataColumn("ShipToSameBillAdd")
        Public Shared ReadOnly cost_center_code As New DataColumn("cost_center_code")
        Public Shared ReadOnly remark As New DataColumn("remark")
        Public Shared ReadOnly ReturnAmount As New DataColumn("ReturnAmount")
        Public Shared ReadOnly reserve_col1 As New DataColumn("reserve_col1")
        Public Shared ReadOnly reserve_col2 As New DataColumn("reserve_col2")
        Public Shared ReadOnly reserve_col3 As New DataColumn("reserve_col3")
        Public Shared ReadOnly reserve_col4 As New DataColumn("reserve_col4")
        Public Shared ReadOnly reserve_col5 As New DataColumn("reserve_col5")
        Public Shared ReadOnly reserve_col6 As New DataColumn("reserve_col6")
        Public Shared ReadOnly reserve_col7 As New DataColumn("reserve_col7")
        Public Shared ReadOnly reserve_col8 As New DataColumn("reserve_col8")
        Public Shared ReadOnly ReserveCol9 As New DataColumn("ReserveCol9")
        Public Shared ReadOnly ReserveCol10 As New DataColumn("ReserveCol10")
        Public Shared ReadOnly ReserveCol11 As New DataColumn("ReserveCol11")
        Public Shared ReadOnly ReserveCol12 As New DataColumn("ReserveCol12")
        Public Shared ReadOnly ReserveCol13 As New DataColumn("ReserveCol13")
        Public Shared ReadOnly ReserveCol14 As New DataColumn("ReserveCol14")
        Public Shared ReadOnly ReserveCol15 As New DataColumn("ReserveCol15")
    End Class
    Private Const TABLE_TXNMASTERSUMMARY As String = "TxnMasterSummary"
    ''' <summary>
    ''' TXN_NO and REV_NO are ReadOnly instance fields rather than Consts, so they cannot appear
    ''' where a constant expression is required, such as a Case label or another Const.
    ''' </summary>
    Private ReadOnly TXN_NO As String = "TxnNo"
    Private ReadOnly REV_NO As String = "RevTxnNo"
    Private Const TYPE_DESC As String = "TypeDesc"
    Private Const NO_OF_ITEMS As String = "NoOfItems"
    Private ReadOnly Property COLUMN_TOTAL_QTY As String
        Get
            ' When the resource key is missing, Msg returns the key itself, so the column header
            ' would read "COLUMN_TOTAL_QTY".
            Return Msg("COLUMN_TOTAL_QTY")
        End Get
    End Property
    Private Const AddressList As Integer = 0
    Private Const ShipSameBillAddr As String = "ShipToSame"
    Private Const Col_ShipAddress As String = "ShipTo"

    ''' <summary>Columns of a line.</summary>
    Private Const TABLE_GOODSRETURNDETAIL As String = "GoodsReturnDetail"
    ''' <summary>
    ''' ITEM_CODE feeds COL_ITEM_CODE, TABLE_ITEM_Col_ItemCode, TABLE_GOODSRETURNDETAIL_Col_ItemCode
    ''' and both resource classes' ColItemCode. The grid-editing code also reads the literal
    ''' "ItemCode", so that literal must change together with this constant.
    ''' </summary>
    Private Const ITEM_CODE As String = "ItemCode"
    Private Const ITEM_DESC As String = "ItemDesc"
    Private Const COL_ITEM_CODE As String = ITEM_CODE
    Private Const COL_DESC As String = ITEM_DESC
    ''' <summary>
    ''' gv_CellValueChanged compares against the literal "ReturnQty", while gv_ValidatingEditor uses
    ''' TABLE_GOODSRETURNDETAIL_Col_ReturnQty, which comes from this constant. Both depend on this
    ''' text.
    ''' </summary>
    Private Const COL_QTY As String = "ReturnQty"
    Private Const COL_UOM As String = "ReturnUOM"
    Private Const REMARK_QTY As String = COL_QTY
    Private Const Col_RemarkUOM As String = COL_UOM
    Private Const TABLE_ITEM_Col_ItemCode As String = ITEM_CODE
    Private Const TABLE_GOODSRETURNDETAIL_Col_GoodsReturnNO As String = "TxnNo"
    ''' <summary>
    ''' AddFormatToGridColumnNonInventory reads "LineNo" and "GoodsReturnDetailRowID" by name
    ''' whenever the "TxnNo" column exists.
    ''' </summary>
    Private Const TABLE_GOODSRETURNDETAIL_Col_LineNumber As String = "LineNo"
    Private Const TABLE_GOODSRETURNDETAIL_Col_ItemCode As String = ITEM_CODE
    Private Const TABLE_GOODSRETURNDETAIL_Col_ItemDesc As String = ITEM_DESC
    Private Const TABLE_GOODSRETURNDETAIL_Col_ReturnQty As String = COL_QTY
    Private Const TABLE_GOODSRETURNDETAIL_Col_SerialNumber As String = "SerialNo"
    Private Const TABLE_GOODSRETURNDETAIL_Col_LotNumber As String = "LotNo"
    Private Const TABLE_GOODSRETURNDETAIL_Col_ExpireDate As String = "ExpiryDate"
    Private Const TABLE_GOODSRETURNDETAIL_Col_WarrantyExpireDate As String = "WarrantyExpiryDate"
    Private Const TABLE_GOODSRETURNDETAIL_Col_Brand As String = "Brand"
    Private Const TABLE_GOODSRETURNDETAIL_Col_DivID As String = "DivID"

    ''' <summary>Columns and captions of the receipt and return lines.</summary>
    Private NotInheritable Class ResourceGoodsReceive
        Public Const ColItemCode As String = ITEM_CODE
        Public Const ColUOM As String = "UOM"
        Public Const StrGoodsRecv As String = "Goods Receiving"
        Public Const StrPO As String = "Purchase Order"
    End Class
    Private NotInheritable Class ResourceGoodsReturn
        Public Const tbTempGReturnDetail As String = "TempGReturnDetail"
        Public Const ColGReturnNo As String = "GReturnNo"
        Public Const ColItemCode As String = ITEM_CODE
        Public Const ColItemUOM As String = "UOM"
        ''' <summary>
        ''' Holds the same text as TABLE_GOODSRETURNDETAIL_Col_SerialNumber, and ColExpDate matches
        ''' TABLE_GOODSRETURNDETAIL_Col_ExpireDate.
        ''' </summary>
        Public Const ColSerial As String = "SerialNo"
        Public Const ColReason As String = "Reason"
        Public Const ColExpDate As String = "ExpiryDate"
        Public Const ColIsItemSerialControl As String = "IsItemSerialControl"
        Public Const ColUnitCost As String = "UnitCost"
        Public Const ColCaseUOM As String = "CaseUOM"
        Public Const ColCaseUOMDesc As String = "CaseUOMDesc"
        Public Const ColUnitUOM As String = "UnitUOM"
        Public Const ColUnitFactor As String = "UnitFactor"
        Public Const ColRetCase As String = "RetCase"
        Public Const ColRetUnit As String = "RetUnit"
        Public Const ColReturnCase As String = "ReturnCase"
        Public Const ColReturnUnit As String = "ReturnUnit"
        Public Const ColCaptionGReturnNo As String = "Goods Return No"
        Public Const ColCaptionItemUOM As String = "UOM"
        Public Const ColCaptionSerial As String = "Serial No"
        Public Const ColCaptionReason As String = "Reason"
        Public Const ColCaptionCaseUOM As String = "Case UOM"
        Public Const ColCaptionCaseUOMDesc As String = "Case UOM Description"
        Public Const ColCaptionUnitUOM As String = "Unit UOM"
        Public Const ColCaptionUnitFactor As String = "Unit Factor"
        Public Const ColCaptionRetCase As String = "Return Case"
        Public Const ColCaptionRetUnit As String = "Return Unit"
    End Class
#End Region

#Region "Helpers the handlers call"
    Private Shared Function Msg(ByVal name As String) As String
        ' ResourceManager.GetString returns Nothing for an unknown key, and that case falls back
        ' to the key. For example, Msg("ABC") with no such resource returns "ABC".
        Return If(My.Resources.ResourceManager.GetString(name), name)
    End Function

    ''' <summary>A value as a quoted SQL literal.</summary>
    Private Shared Function PrepareSQLString(ByVal value As String) As String
        ' Places FixQuote's result between N' and '. The N prefix makes SQL Server read the
        ' literal as Unicode (nvarchar).
        Return "N'" & FixQuote(value) & "'"
    End Function
    ''' <summary>A code with each ' doubled, to go between quotes in a filter.</summary>
    Private Shared Function g_StrEncrypt(ByVal value As String) As String
        ' SetUOMFilterForSelectedRow puts this result inside single quotes in the lookup's
        ' ActiveFilterString.
        Return FixQuote(value)
    End Function
    ''' <summary>The key list a receipt to convert is handed on in (the columns its row carries).</summary>
    Private Shared Function NewTxnKeyList() As DataSet
        ' Returns one empty table, "ListTable", whose three columns are named by Enum.ToString,
        ' giving "PONo", "GRNNo" and "GRNRevNo". Callers add the rows.
        Dim ds As New DataSet
        ds.Tables.Add("ListTable").Columns.AddRange({New DataColumn(clsGoodsReceiving.LookupColName.PONo.ToString), New DataColumn(clsGoodsReceiving.LookupColName.GRNNo.ToString), New DataColumn(clsGoodsReceiving.LookupColName.GRNRevNo.ToString)})
        Return ds
    End Function
    ''' <summary>The type of the document a receipt's purchase order is looked up by.</summary>
    Private Shared Function GetXMLPath() As String
        ' Returns the same text as TXN_GR.
        Return "GRN"
    End Function

    Private Function AddMoreDesc(ByVal input As clsResultAddMoreDesc) As clsResultAddMoreDesc
        Return clsAddMoreDesc.AddMoreDesc(input)
    End Function

    Private Sub AddSupplierStatement(ByVal conn As SqlClient.SqlConnection, ByVal suppCode As String, ByVal debit As Double, ByVal credit As Double, ByVal balance As Double, ByVal txnNo As String, ByVal remark As String, ByVal isNew As Boolean, ByVal isVoid As Boolean)
        PurchaseComm.AddSupplierStatement(conn, suppCode, debit, credit, balance, txnNo, remark, isNew, isVoid)
    End Sub

    ''' <summary>Shows the number of attached files on the attachment link.</summary>
    Private Sub PopulateAttachmentAndLink(ByVal link As HyperLinkEdit, ByVal dt As DataTable)
        ' Rows marked Deleted are skipped, and a Nothing table counts as zero. With three rows,
        ' one of them deleted, the link reads "Attachment (2)". With none, it reads "Attachment",
        ' which matches NEW_HYPERLINK_ATTACHMENT.
        Dim n As Integer = 0
        If dt IsNot Nothing Then
            For Each r As DataRow In dt.Rows
                If r.RowState <> DataRowState.Deleted Then n += 1
            Next
        End If
        link.EditValue = If(n = 0, "Attachment", "Attachment (" & n & ")")
    End Sub
    Private Sub UpdateCustomHyperLinkEdit(ByVal link As HyperLinkEdit, ByVal dt As DataTable)
        PopulateAttachmentAndLink(link, dt)
    End Sub

    ''' <summary>Removes an attachment stored for the return.</summary>
    Private Sub remFileSystemLinkedInfo(ByVal attachID As Object)
        Dim dbset As DBsetting = g_DbConnection
        ' Returns quietly when there is no connection or when the ID is DBNull. A Nothing ID
        ' passes this check, and CLng turns it into 0.
        If dbset Is Nothing OrElse Convert.IsDBNull(attachID) Then Return
        Try
            dbset.OpenDB()
            Using cmd As New SqlClient.SqlCommand("DELETE FROM eStockCard_Purchase_Attachment WHERE AttachID = @AttachID", dbset.DBConnection)
                ' The ID goes in as a Long parameter rather than as text in the SQL. A value CLng
                ' cannot convert throws before the command runs.
                cmd.Parameters.AddWithValue("@AttachID", CLng(attachID))
                cmd.ExecuteNonQuery()
            End Using
        Finally
            ' The connection is closed whether or not the delete throws, and any exception still
            ' reaches the caller.
            dbset.CloseDB()
        End Try
    End Sub

    ''' <summary>Keeps and restores the layout the user gave the search panel and list (UserLayoutFile).</summary>
    Private Sub SaveUserScreenLayout(ByVal target As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        ' The key is used as given, so a later SetUserLayoutGrid or AutoSetColWidth restores this
        ' layout only when it receives the identical key.
        UserLayoutFile.Save(target, key, userID, company)
    End Sub
    Private Sub SetUserLayoutGrid(ByVal view As GridView, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        UserLayoutFile.Restore(view, key, userID, company)
    End Sub

    ''' <summary>Refreshes the list on the left (the search button).</summary>
    Private Sub btnRefreshNOrder_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Passes the original sender and arguments through, so cmdSearch_Click runs exactly as a
        ' direct search-button click would.
        cmdSearch_Click(sender, e)
    End Sub

    Private Sub glkSerial_Enter(ByVal sender As Object, ByVal e As EventArgs)
        ' XtraFrmGoodsReturn_Load attaches this handler with AddHandler, so selecting all text on
        ' focus applies only after the form has loaded.
        glkSerial.SelectAll()
    End Sub
#End Region

End Class

' Gives the shipping list form's code one place to get its shared state, names and small helpers.
' Many alias properties read the global connection, company ID, current user, base currency and
' date format on every access, so none of them holds a copy. Other properties wrap the open list's
' fields, and m_dsAttFiles and m_SearchCriteria create an empty object on first read. Constants
' and small nested classes fix the column, table, status, search-kind and module texts. The
' helpers restore saved layouts through UserLayoutFile.Restore, format money columns, discard
' attachment files and rerun the list search.
Imports DevExpress.XtraEditors

''' <summary>
''' Members of the shipping list screen that its pieces use and no piece declares: the names the
''' pieces give the connection, company and user, the open shipping list under the names each piece
''' reads it by, the column, table, status and search names of its data, and the helpers its
''' handlers call.
''' </summary>
Partial Public Class XtraFrmShipList

#Region "The one connection, company and user under the names the pieces use"
    ''' <summary>
    ''' DB, dbset, g_CON, oDBSetting, MyERPConnection and gblnIsUseCommandLogFile all return this
    ''' same g_DbConnection object, so code written against any of these names shares one
    ''' connection.
    ''' </summary>
    Private ReadOnly Property DB As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property dbset As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property g_CON As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property oDBSetting As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property MyERPConnection As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    ''' <summary>The connection a new sales order object is given.</summary>
    Private ReadOnly Property gblnIsUseCommandLogFile As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    ''' <summary>
    ''' p_CID, ConnectionId, TxnSiteID, gstrClientID and intCompanyID all return the global company
    ''' ID as an Integer, so they always agree.
    ''' </summary>
    Private ReadOnly Property p_CID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property ConnectionId As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property TxnSiteID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property gstrClientID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property intCompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    ''' <summary>The company as the customer lookup takes it (text).</summary>
    Private ReadOnly Property VERSION As String
        Get
            ' This is the same company number as text. For example, company 7 gives "7".
            Return CStr(g_CompanyID)
        End Get
    End Property
    ''' <summary>
    ''' gLoginUser and MyInstallInfo both return the one current-user object.
    ''' </summary>
    Private ReadOnly Property gLoginUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property MyInstallInfo As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    ''' <summary>The local (home) currency.</summary>
    Private ReadOnly Property p_CurrencyCode As String
        Get
            Return g_BaseCurrency
        End Get
    End Property
    ''' <summary>
    ''' Same value as p_CurrencyCode, read from g_BaseCurrency each time.
    ''' </summary>
    Private ReadOnly Property strCurrency As String
        Get
            Return g_BaseCurrency
        End Get
    End Property
    Private ReadOnly Property strDateFormat As String
        Get
            Return g_DateFormat
        End Get
    End Property
    ''' <summary>
    ''' The Shared property lets code written as mdlChangeLogHour.TxnSiteID get the company ID
    ''' without an instance.
    ''' </summary>
    Private NotInheritable Class mdlChangeLogHour
        Public Shared ReadOnly Property TxnSiteID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
    End Class
    ''' <summary>The lookups of ResourceCommon, as the pieces name them (Resource.ResourceCommon).</summary>
    Private NotInheritable Class Resource
        ''' <summary>
        ''' This empty subclass inherits the global ResourceCommon, so Resource.ResourceCommon
        ''' resolves to the same members inside this form.
        ''' </summary>
        Public Class ResourceCommon
            Inherits Global.Chronos.EStockCard.ResourceCommon
        End Class
    End Class
#End Region

#Region "The open shipping list under the names the pieces read it by"
    ''' <summary>
    ''' Reads and writes mstrTxnNo directly, with no checks.
    ''' </summary>
    Private Property m_strTxnNo As String
        Get
            Return mstrTxnNo
        End Get
        Set(ByVal value As String)
            mstrTxnNo = value
        End Set
    End Property
    ''' <summary>
    ''' m_intRevTxnNo and the read-only intRevTxnNo share intRevNo. ConfirmTxn and cmdPrint_Click
    ''' exit when it is -1, and DeleteTempFile sends it with each removal.
    ''' </summary>
    Private Property m_intRevTxnNo As Integer
        Get
            Return intRevNo
        End Get
        Set(ByVal value As Integer)
            intRevNo = value
        End Set
    End Property
    Private ReadOnly Property intRevTxnNo As Integer
        Get
            Return intRevNo
        End Get
    End Property
    ''' <summary>The revision text as loaded; a changed text saves a new revision.</summary>
    Private Property m_strRevision As String
        Get
            ' A Nothing field reads as an empty string. Without this, GetRevision's
            ' m_strRevision.ToUpper.Trim would throw before any revision is loaded.
            Return If(strActRevNo, String.Empty)
        End Get
        Set(ByVal value As String)
            strActRevNo = value
        End Set
    End Property
    ''' <summary>
    ''' Unlike the attachment and search properties, this getter never creates an object.
    ''' PopulateConvertToInfo and Convert_ToButton_ItemClick set its members, so m_FromConvertToInfo
    ''' must already hold one.
    ''' </summary>
    Private Property _arrInfo As SalesModuleConvertToInfo
        Get
            Return m_FromConvertToInfo
        End Get
        Set(ByVal value As SalesModuleConvertToInfo)
            m_FromConvertToInfo = value
        End Set
    End Property
    Private Property m_dsAttFiles As DataTable
        Get
            ' Creates an empty table with no columns on first read, so
            ' HyperLinkEditAttachment_Click's Copy calls never meet Nothing. Setting Nothing only
            ' makes the next read create a fresh empty table.
            If tblPortNameAttachment Is Nothing Then tblPortNameAttachment = New DataTable
            Return tblPortNameAttachment
        End Get
        Set(ByVal value As DataTable)
            tblPortNameAttachment = value
        End Set
    End Property
    ''' <summary>The advanced search's criteria.</summary>
    Private Property m_SearchCriteria As clsResultAdvancedSearchSales
        Get
            ' Created on first read, so the advanced search always gets a criteria object to fill.
            If advancedSearch Is Nothing Then advancedSearch = New clsResultAdvancedSearchSales
            Return advancedSearch
        End Get
        Set(ByVal value As clsResultAdvancedSearchSales)
            advancedSearch = value
        End Set
    End Property
    ''' <summary>The advanced search's criteria, as the sales order search reads them.</summary>
    Private ReadOnly Property theSearchSo As clsResultAdvancedSearchSales
        Get
            ' Returns the field as it is, without creating it the way m_SearchCriteria does.
            Return advancedSearch
        End Get
    End Property
    ''' <summary>The revision list and the sales orders of the list panel.</summary>
    Private m_dsRevTable As DataSet
    Private m_dsSOListingTable As DataSet
    ''' <summary>The lines of the sales order being shipped.</summary>
    Private m_dsSalesOrderDetail As DataSet
    ''' <summary>The customer's delivery address.</summary>
    Private dtShipInFo As DataSet
    ''' <summary>Customer, search customer and sales-person lookup lists.</summary>
    Private p_CustomerDT As DataSet
    Private p_SearchCustomerDT As DataSet
    Private p_SalesInChargeDT As DataSet
    ''' <summary>The user who created the open shipping list.</summary>
    Private strCreator As String
    ''' <summary>Off: a shipping list of a sales order does not pick the order's stock itself.</summary>
    Private Const AllowAutoPickingMasterSetting As Boolean = False
#End Region

#Region "Names of the data and the screen's texts"
    ''' <summary>
    ''' Same text as STATUS.DRAFT.
    ''' </summary>
    Private Const gc_strINVOICE_NEW_TXN_NO As String = "<NEW>"
    Private Const TXN_TYPE_SO As String = "SHIPLIST"
    ''' <summary>
    ''' STATUS.VOID is defined from this constant, so the two can never differ.
    ''' </summary>
    Private Const TXN_STATUS_VOID As String = "VOID"

    Private Const Msg_SO_ENTER_ITEM As String = "Please enter the item."
    Private Const Msg_SO_ENTER_QTY As String = "Please enter the quantity."
    Private Const Msg_SO_NO_DETAIL As String = "The shipping list has no lines."
    Private Const Msg_SO_SEARCH_CUSTOMER As String = "Customer"
    Private Const Msg_VOID_CONFIRM1 As String = "Void this shipping list? "
    Private Const Msg_VOID_CONFIRM2 As String = "A voided shipping list cannot be changed."

    ''' <summary>The list panel's search kinds (cmbSearchBy).</summary>
    Private Const ConstSearchBySalesShipDetail As String = "Shipping List No"
    Private Const ConstSearchBySalesPack As String = "Packing List No"
    Private Const ConstSearchBySalesPicking As String = "Picking List No"
    Private Const ConstSearchBySalesDetail As String = "Sales Order No"
    ''' <summary>
    ''' These aliases keep the values of the constants above, not what their names suggest.
    ''' SEACH_BY_SALES_ORDER is "Shipping List No" and SEACH_BY_SALES_INVOICE is "Sales Order No",
    ''' so compare by value.
    ''' </summary>
    Private Const SEACH_BY_SALES_ORDER As String = ConstSearchBySalesShipDetail
    Private Const SEACH_BY_SALES_PACK As String = ConstSearchBySalesPack
    Private Const SEACH_BY_SALES_PICKING As String = ConstSearchBySalesPicking
    Private Const SEACH_BY_SALES_INVOICE As String = ConstSearchBySalesDetail

    ''' <summary>Tables the picking, packing and sales order searches return.</summary>
    Private Const TABLE_N03_MST_B As String = "TABLE"
    ''' <summary>
    ''' Six of these constants share "TABLE", so they all pick the same table of a returned set.
    ''' TABLE_N06_DTL_A differs only in case, which a DataSet name lookup ignores unless two tables
    ''' differ only by case.
    ''' </summary>
    Private Const TABLE_N04_DTL_B As String = "TABLE"
    Private Const TABLE_N08_MST_B As String = "TABLE"
    Private Const TABLE_N09_DTL_B As String = "TABLE"
    Private Const TABLE_N29_MST_B As String = "TABLE"
    Private Const TABLE_N30_DTL_B As String = "TABLE"
    Private Const TABLE_N06_DTL_A As String = "Table"

    ''' <summary>Columns of the list and line grids.</summary>
    Private Const FieldModifiedDateTime As String = "dtModDate"
    ''' <summary>
    ''' This grid column is the revision transaction number, intRevTxnNo.
    ''' </summary>
    Private Const FieldStockAdjustId As String = "intRevTxnNo"
    Private Const FieldShipAmount As String = "dblAmount"
    Private Const FieldShipAmount_Cap As String = "Amount"
    ''' <summary>
    ''' The picking and packing detail remarks are "Remark", but the shipping detail remark is
    ''' "strRemark".
    ''' </summary>
    Private Const FieldN4_Picking_Detail_Remark As String = "Remark"
    Private Const FieldN30_Pack_Detail_Remark As String = "Remark"
    Private Const FieldN09_Ship_Detail_Remark As String = "strRemark"
    Private Const FieldN4_Picking_Detail_Item_Code As String = "Item_Code"
    Private Const FieldN4_Picking_Detail_Decimal_Qty As String = "Qty"
    Private Const FieldN9_ShipSameBill As String = "bShipToSame"
    ''' <summary>
    ''' gc_col_LineNo, gc_col_BusRowNo and gc_Col_InternalBUSKey all name intIdx, so the line number
    ''' and the internal key are one column.
    ''' </summary>
    Private Const gc_col_LineNo As String = "intIdx"
    Private Const gc_col_Revision As String = "strRevisionNo"
    Private Const gc_col_ETD As String = "dtShippedDate"
    Private Const gc_col_ItemCode As String = "Item_Code"
    Private Const gc_col_ItemDescription As String = "Item_Desc"
    Private Const gc_col_Location As String = "Location"
    Private Const gc_col_UOMCode As String = "UOM"
    ''' <summary>
    ''' Same field as FieldN4_Picking_Detail_Decimal_Qty, just as gc_col_ItemCode matches
    ''' FieldN4_Picking_Detail_Item_Code.
    ''' </summary>
    Private Const gc_col_ShipQty As String = "Qty"
    Private Const gc_col_BusRowNo As String = "intIdx"
    Private Const gc_Col_InternalBUSKey As String = "intIdx"

    ''' <summary>Columns of a shipping list's header (T0300_Job_MASTER_REL, read with SELECT *).</summary>
    Private NotInheritable Class _strEventSalesConstantTxnType
        ''' <summary>
        ''' TXN_NO and SHIPPING_LIST_NO name the same header column.
        ''' </summary>
        Public Const TXN_NO As String = "strTxnNo"
        Public Const SHIPPING_LIST_NO As String = "strTxnNo"
        Public Const SO_NO As String = "strSONo"
        Public Const REVISION As String = "strRevisionNo"
        Public Const STATUS As String = "strStatusCode"
        Public Const TXN_DATE As String = "dtTxnDate"
        Public Const CUSTOMER As String = "strCustomerCode"
        Public Const BILL_TO As String = "strTo"
        Public Const ATTENTION_TO As String = "strContact"
        Public Const FAX_NO As String = "strFax"
        Public Const TEL_NO As String = "strTel"
        Public Const CUST_PO As String = "strCustPONo"
        Public Const PAYMENT_TERM As String = "strTermOfPayment"
        Public Const SALES_IN_CHARGE As String = "strSalesPerson"
        Public Const PRIORITY As String = "Priority"
        Public Const CURRENCY As String = "strCurrency"
        Public Const SHIP_BY As String = "Ship_By"
        Public Const SHIP_TO_SAME_BILL_TO As String = "bShipToSame"
        Public Const REMARK As String = "strRemark"
        Public Const RESERVE_COL1 As String = "strReserveCol1"
        Public Const RESERVE_COL2 As String = "strReserveCol2"
        Public Const RESERVE_COL3 As String = "strReserveCol3"
        Public Const RESERVE_COL4 As String = "strReserveCol4"
        Public Const RESERVE_COL5 As String = "strReserveCol5"
        Public Const RESERVE_COL6 As String = "strReserveCol6"
        Public Const RESERVE_COL7 As String = "strReserveCol7"
        Public Const RESERVE_COL8 As String = "strReserveCol8"
        Public Const RESERVE_COL9 As String = "dtReserveCol9"
        Public Const RESERVE_COL10 As String = "dtReserveCol10"
        Public Const RESERVE_COL11 As String = "dblReservecol11"
        Public Const RESERVE_COL12 As String = "dblReservecol12"
        Public Const RESERVE_COL13 As String = "dblReservecol13"
        Public Const RESERVE_COL14 As String = "dblReservecol14"
        Public Const RESERVE_COL15 As String = "strReserveCol15"
    End Class

    ''' <summary>Statuses of a shipping list (its strStatusCode).</summary>
    Private NotInheritable Class STATUS
        ''' <summary>
        ''' The draft status shares its text with gc_strINVOICE_NEW_TXN_NO.
        ''' </summary>
        Public Const DRAFT As String = "<NEW>"
        Public Const REVISION As String = "REVISION"
        Public Const CONFIRMED As String = "CONFIRMED"
        Public Const COMPLETE As String = "COMPLETE"
        Public Const VOID As String = TXN_STATUS_VOID
    End Class
    ''' <summary>The status filters (cboStatus) and what each offers.</summary>
    Private NotInheritable Class _strStockInOutConstant
        ''' <summary>
        ''' The All filter holds the same text as the Shipping List No search kind.
        ''' </summary>
        Public Const All As String = ConstSearchBySalesShipDetail
        Public Const Active As String = "Active"
        Public Const Deleted As String = "Deleted"
        ''' <summary>
        ''' These filter texts differ from the codes in _strEventSalesStatus (Cancelled against
        ''' CANCELED, Deleted against DELETED), so they never compare equal.
        ''' </summary>
        Public Const Cancelled As String = "Cancelled"
    End Class
    Private NotInheritable Class _strEventSalesStatus
        Public Const Outstanding As String = "OPEN"
        Public Const Deleted As String = "DELETED"
        Public Const Cancelled As String = "CANCELED"
    End Class

    ''' <summary>Document types of a conversion into a shipping list.</summary>
    Private NotInheritable Class ModuleName
        Public Const SalesOrder As String = "SO"
        Public Const SalesPicking As String = "PK"
        Public Const SalesPacking As String = "PA"
        Public Const ShipList As String = "SL"
    End Class
    Private NotInheritable Class ConvertFromType
        ''' <summary>
        ''' Built from ModuleName, so a conversion's from-type codes always match the module codes.
        ''' For example, Packing is "PA".
        ''' </summary>
        Public Const SalesOrder As String = ModuleName.SalesOrder
        Public Const SalesPicking As String = ModuleName.SalesPicking
        Public Const Packing As String = ModuleName.SalesPacking
    End Class
    Private NotInheritable Class ConvertToType
        Public Const ShipList As String = ModuleName.ShipList
    End Class
    ''' <summary>The status whose controls a revision row unlocks.</summary>
    Private NotInheritable Class ModuleTable
        ''' <summary>
        ''' Resolves to "REVISION", the same text as STATUS.REVISION.
        ''' </summary>
        Public Const RevisionFooter As String = STATUS.REVISION
    End Class
    Private NotInheritable Class CustomTable
        Public Const SO_ShippingDetail As String = "SalesShipping"
    End Class
    ''' <summary>The customer screen's editing mode for a new customer.</summary>
    Private NotInheritable Class AppEnum
        Public NotInheritable Class TableMode
            ''' <summary>
            ''' The customer screen receives "Add" as its mode text.
            ''' </summary>
            Public Const Insert As String = "Add"
        End Class
    End Class
    Private NotInheritable Class g_LangResource
        ''' <summary>
        ''' Returns the text unchanged, so "Customer" stays "Customer".
        ''' </summary>
        Public Shared Function GetLocalizeText(ByVal text As String) As String
            Return text
        End Function
    End Class
    ''' <summary>The saved grid and layout settings of the user (objGF with g_GridSetting).</summary>
    Private Const g_GridSetting As String = "XtraFrmShipList"
    Private NotInheritable Class objGF
        ''' <summary>
        ''' The key becomes setting, a dot and key. For example, "XtraFrmShipList" and "gv" restore
        ''' "XtraFrmShipList.gv" for that user and the global company.
        ''' </summary>
        Public Shared Sub gf_GridPopulate_Property(ByVal view As Object, ByVal key As String, ByVal userID As String, ByVal setting As String)
            UserLayoutFile.Restore(view, setting & "." & key, userID, g_CompanyID)
        End Sub
        ''' <summary>
        ''' Builds the same key and calls the same restore as gf_GridPopulate_Property.
        ''' </summary>
        Public Shared Sub GridPopulate_DrpSelection(ByVal layout As Object, ByVal key As String, ByVal userID As String, ByVal setting As String)
            UserLayoutFile.Restore(layout, setting & "." & key, userID, g_CompanyID)
        End Sub
    End Class
#End Region

#Region "Helpers the handlers call"
    ''' <summary>Shows the number of attachments in the attachment link.</summary>
    Private Sub BindAttachment(ByVal edit As HyperLinkEdit, ByVal dt As DataTable)
        ' The text shown is PopulateAttachmentHyperLink's. Callers pass a copy so the link does
        ' not share the form's table.
        PopulateAttachmentHyperLink(edit, dt)
    End Sub
    Private Sub Dev_LoadAttachmentPreviewToLookEdit(ByVal edit As HyperLinkEdit, ByVal dt As DataTable)
        ' Only forwards to BindAttachment.
        BindAttachment(edit, dt)
    End Sub
    ''' <summary>The attachments of every table of the set.</summary>
    Protected Sub RemoveAttachment(ByVal attachment As DataSet)
        ' Calls the DataTable overload once per table, so a set with no tables does nothing.
        For Each dt As DataTable In attachment.Tables
            RemoveAttachment(dt)
        Next
    End Sub
    ''' <summary>Deletes the stored file of an attachment the user discarded.</summary>
    Private Sub DeleteTempFile(ByVal fileID As Long)
        ' The removal is tied to the revision currently open through intRevNo and to the global
        ' company.
        Dim info As New RemoveAttachmentInfo
        info.intAttachID = fileID
        info.intRevTxnNo = intRevNo
        info.intCompanyID = g_CompanyID
        ' Uses a new clsNewSalesShip on the global connection, and any result of
        ' RemoveTxnAttachment is discarded.
        Call New clsNewSalesShip(g_DbConnection).RemoveTxnAttachment(info)
    End Sub
    ''' <summary>Restores the user's saved list layout and formats a money column.</summary>
    Private Sub SetGridViewProperty(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        ' Passes the key unchanged, unlike objGF, which prefixes it with the setting name.
        UserLayoutFile.Restore(view, key, userID, company)
    End Sub
    Private Sub FormatGridNumericColumn(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal fieldName As String, ByVal userID As String, ByVal company As Integer)
        ' ColumnByFieldName returns Nothing when no column has that field, so a grid without it is
        ' left untouched.
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = view.Columns.ColumnByFieldName(fieldName)
        If column Is Nothing Then Exit Sub
        column.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        ' Only the display changes. For example, g_CurrencyPlace 2 gives "N2", which shows 1234.5
        ' as 1,234.50 in a culture using commas and points.
        column.DisplayFormat.FormatString = "N" & g_CurrencyPlace
    End Sub
    ''' <summary>Restores the list panel's dock layout saved for this user.</summary>
    Private Sub LoadDockPanelLayout(ByVal panel As Object, ByVal formName As String, ByVal userID As String, ByVal company As Integer)
        ' The form name is the layout key, so each user and company keeps its own dock layout.
        UserLayoutFile.Restore(panel, formName, userID, company)
    End Sub
    ''' <summary>A new status filter runs the list search again.</summary>
    Private Sub cboStatus_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboStatus.SelectedIndexChanged
        ' With no search kind chosen, changing the status filter runs no search.
        If cmbSearchBy.EditValue Is Nothing OrElse cmbSearchBy.EditValue.ToString.Trim = String.Empty Then Exit Sub
        cmdSearch_Click(sender, e)
    End Sub
    Private Shared Function sDBStr(ByVal value As Object) As String
        ' Shared, so it can be called without a form instance. The quoting itself is done by
        ' FixQuote.
        Return FixQuote(value)
    End Function
#End Region

End Class

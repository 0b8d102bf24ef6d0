Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns

''' <summary>
''' Members of the purchase order screen that its pieces use and no piece declares: the names the
''' pieces give the connection, company, user, local currency and main window, the open order's
''' number and revision (one field each, read under several names), the statuses and column names
''' of an order, and the small helpers its handlers call.
''' </summary>
Partial Public Class XtraFrmPurchaseOrder

#Region "The one connection, company, user, currency and main window under the names the pieces use"
    Private ReadOnly Property UDDCDBsetting As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property g_DBsetInfo As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property gSQLString As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property g_clsCurDBsetting As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property myDBSetting As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property m_ClientDBSetting As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property _DBSetting As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property g_conn_String As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    Private ReadOnly Property intCompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property IntCmpID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property gCompCode As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property g_iClientSiteID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property _UserStaffCode As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property m_ClientCoCode As String
        Get
            Return CStr(g_CompanyID)
        End Get
    End Property

    ''' <summary>The local (home) currency.</summary>
    Private ReadOnly Property g_LocalCurrency As String
        Get
            Return g_BaseCurrency
        End Get
    End Property
    Private ReadOnly Property gLocalCurr As String
        Get
            Return g_BaseCurrency
        End Get
    End Property
    Private ReadOnly Property m_LocalCurrency As String
        Get
            Return g_BaseCurrency
        End Get
    End Property
    Private ReadOnly Property _CompanyCode As String
        Get
            Return g_BaseCurrency
        End Get
    End Property
    Private ReadOnly Property gFuncSetting As String
        Get
            Return g_BaseCurrency
        End Get
    End Property
    Private ReadOnly Property intFuncCurrExch As String
        Get
            Return g_BaseCurrency
        End Get
    End Property
    Private ReadOnly Property g_UserAccount As String
        Get
            Return g_BaseCurrency
        End Get
    End Property

    Private ReadOnly Property _ClientInfo As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    ''' <summary>The main window, which opens the goods receiving tab a conversion goes to.</summary>
    Private ReadOnly Property f_XtraMDIMain As XtraFrmMain
        Get
            Return g_MainForm
        End Get
    End Property
    Private ReadOnly Property MtdPurchaseModulePanel As XtraFrmMain
        Get
            Return g_MainForm
        End Get
    End Property

    ''' <summary>The session as the search reads it: connection, company and user.</summary>
    Private NotInheritable Class objMain
        Public Shared ReadOnly Property UserInfo As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        Public Shared ReadOnly Property CompCode As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        Public Shared ReadOnly Property GetUserAccessRight As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property
    End Class

    ''' <summary>The connection the order class the screen keeps is made with.</summary>
    Private NotInheritable Class clsCoreUIHelper
        Public Shared ReadOnly Property GetCoreComponents As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
    End Class

    ''' <summary>Caption of a custom field: its label as stored.</summary>
    Private NotInheritable Class g_clsResultSetting
        Public Shared ReadOnly Property Instance As g_clsResultSetting
            Get
                Return New g_clsResultSetting
            End Get
        End Property
        Public Function GetLocalizeText(ByVal text As String) As String
            Return text
        End Function
    End Class
#End Region

#Region "Formats"
    ''' <summary>Decimals of tax amounts.</summary>
    Private ReadOnly Property gCostRounding As Integer
        Get
            Return g_CurrencyPlace
        End Get
    End Property
    Private ReadOnly Property gDateFormat As String
        Get
            Return g_DateFormat
        End Get
    End Property
    Private ReadOnly Property strAmtFmt As String
        Get
            Return "N" & g_CurrencyPlace
        End Get
    End Property
    Private ReadOnly Property strQtyFmt As String
        Get
            Return "N" & g_DecimalPlace
        End Get
    End Property
    ''' <summary>Edit mask of an amount: digits with the currency's decimals.</summary>
    Private ReadOnly Property gs_Numeric_Mask_With_Precision As String
        Get
            Return "n" & g_CurrencyPlace
        End Get
    End Property
#End Region

#Region "The open order: one field each, under the names the pieces read"
    ''' <summary>Number of the open order (empty for a new one).</summary>
    Private Property strTxnNo As String
        Get
            Return If(m_strTxnNo, String.Empty)
        End Get
        Set(ByVal value As String)
            m_strTxnNo = value
        End Set
    End Property
    Private Property strCurrentPONo As String
        Get
            Return strTxnNo
        End Get
        Set(ByVal value As String)
            strTxnNo = value
        End Set
    End Property
    Private Property mstrTxnNo As String
        Get
            Return strTxnNo
        End Get
        Set(ByVal value As String)
            strTxnNo = value
        End Set
    End Property
    Private Property m_strPONo As String
        Get
            Return strTxnNo
        End Get
        Set(ByVal value As String)
            strTxnNo = value
        End Set
    End Property

    ''' <summary>Revision id of the open order; -1 when none is loaded.</summary>
    Private Property intRevTxnNo As Integer
        Get
            Return m_iRevTxnNo
        End Get
        Set(ByVal value As Integer)
            m_iRevTxnNo = value
        End Set
    End Property
    Private Property intLoadTxnNo As Integer
        Get
            Return m_iRevTxnNo
        End Get
        Set(ByVal value As Integer)
            m_iRevTxnNo = value
        End Set
    End Property
    Private Property mintRevTxnNo As Integer
        Get
            Return m_iRevTxnNo
        End Get
        Set(ByVal value As Integer)
            m_iRevTxnNo = value
        End Set
    End Property
    Private Property mlngPOID As Integer
        Get
            Return m_iRevTxnNo
        End Get
        Set(ByVal value As Integer)
            m_iRevTxnNo = value
        End Set
    End Property
    Private Property m_intId As Integer
        Get
            Return m_iRevTxnNo
        End Get
        Set(ByVal value As Integer)
            m_iRevTxnNo = value
        End Set
    End Property
    Private ReadOnly Property m_intRevisionNo As Integer
        Get
            Return m_iRevTxnNo
        End Get
    End Property

    ''' <summary>Revision number (text) of the open order.</summary>
    Private Property strRevisionNo As String
        Get
            Return If(m_strRevisionNO, String.Empty)
        End Get
        Set(ByVal value As String)
            m_strRevisionNO = value
        End Set
    End Property

    ''' <summary>The order's attachments.</summary>
    Private Property dsAttachment As DataTable
        Get
            If m_attachmentTable Is Nothing Then m_attachmentTable = New DataTable("AttachmentTable") ' no columns: the attachment dialog adds its own
            Return m_attachmentTable
        End Get
        Set(ByVal value As DataTable)
            m_attachmentTable = value
        End Set
    End Property
    Private ReadOnly Property m_dtAttachment As DataTable
        Get
            Return m_attachmentTable
        End Get
    End Property
    Private Property m_dtPOAttachment As DataTable
        Get
            Return dsAttachment
        End Get
        Set(ByVal value As DataTable)
            dsAttachment = value
        End Set
    End Property

    ''' <summary>The order a conversion starts from, and where the save links it.</summary>
    Private Property sFromConvertToInfo As PurchaseModuleConvertToInfo
        Get
            Return m_PurchaseModuleConvertToInfo
        End Get
        Set(ByVal value As PurchaseModuleConvertToInfo)
            m_PurchaseModuleConvertToInfo = value
        End Set
    End Property

    ''' <summary>The advanced search's criteria.</summary>
    Private Property ucAdvPO As clsResultAdvancedSearchPurchase
        Get
            If m_objResultAdvancedSearch Is Nothing Then m_objResultAdvancedSearch = New clsResultAdvancedSearchPurchase
            Return m_objResultAdvancedSearch
        End Get
        Set(ByVal value As clsResultAdvancedSearchPurchase)
            m_objResultAdvancedSearch = value
        End Set
    End Property
    Private ReadOnly Property mobjCriteria As clsResultAdvancedSearchPurchase
        Get
            Return m_objResultAdvancedSearch
        End Get
    End Property
    ''' <summary>Set when the screen lists the orders another document may be made from.</summary>
    Private mstrFromSource As String = String.Empty

    ''' <summary>Header of the loaded order, the lines the search lists, the list on the left.</summary>
    Private moDsMaster As New DataSet
    Private mdsDetails As New DataSet
    Private dsLHSList As DataSet
    Private ReadOnly Property dsTxnList As DataSet
        Get
            Return dsLHSList
        End Get
    End Property
    ''' <summary>The lines as loaded, before any edit.</summary>
    Private ReadOnly Property dsOldData As DataSet
        Get
            Return m_dsPurchaseOrderDetail
        End Get
    End Property
    ''' <summary>The units of the lines' items (the unit editor's list).</summary>
    Private dsItemUOM As DataSet
    ''' <summary>The ship-to address chosen for the order (column SHIPTO, and ShipToSameHd).</summary>
    Private Property dsShipTo As DataSet
        Get
            Return m_dsShippingAddress
        End Get
        Set(ByVal value As DataSet)
            m_dsShippingAddress = value
        End Set
    End Property
    Private Property ShipToInfo As DataSet
        Get
            Return m_dsShippingAddress
        End Get
        Set(ByVal value As DataSet)
            m_dsShippingAddress = value
        End Set
    End Property
    Private Const ShipToSameHd As String = "ShipToSameAsBill"

    ''' <summary>Lists the lookups are filled from.</summary>
    Private sqlSupplier As DataSet
    Private sqlSearchSupplier As DataSet
    Private sqlTaxScheme As DataSet
    Private sqlShipmentMethod As DataSet
    Private sqlShipmentTerm As DataSet
    Private sqlCostCentre As DataSet
    ''' <summary>The company's profile as read when the lookups are filled.</summary>
    Private blnAddCompany As String
    ''' <summary>Tax scheme the net amount was last worked out with.</summary>
    Private mstrPrevTaxScheme As String = String.Empty
    ''' <summary>Whether imported lines' units are collected for the unit editor.</summary>
    Private _bolEnabledUOM As Boolean = True
    ''' <summary>Editor and layout customisations of the user (control name to setting).</summary>
    Private g_gdicCtrlMapping As New Hashtable
#End Region

#Region "Statuses and names"
    ''' <summary>Number a new order carries until its first save gives it one.</summary>
    Private Const AUTO As String = clsNewPurchaseOrder.PurchaseOrderHelper.DraftNo
    Private Const STATUS_NEW As String = clsNewPurchaseOrder.PurchaseOrderHelper.DraftStatus
    Private Const STATUS_CONFIRM As String = "Confirmed"
    Private Const STATUS_BACKDATE_CONFIRM As String = "Backdate Confirmed"
    Private Const STATUS_CANCEL As String = "Void"
    Private Const STATUS_BACKDATE_CANCEL As String = "Backdate Void"
    Private Const STATUS_INVOICED As String = "Invoiced"

    ''' <summary>Message shown when no supplier is chosen.</summary>
    Private ReadOnly Property ENTER_SUPPLIER_CODE As String
        Get
            Return My.Resources.ResourceManager.GetString("ENTER_SUPPLIER_CODE")
        End Get
    End Property

    ''' <summary>Key of the list's saved grid layout.</summary>
    Private Const SUB_SCR_P_ITEM_LIST As String = "SUB_SCR_P_ITEM_LIST"

    ''' <summary>Document types, statuses and the columns of an order and its lines.</summary>
    Private NotInheritable Class Comm
        Public Const Type_PurchaseOrder As String = "PONO"
        Public Const Type_GoodsReceiving As String = "CONV_TO_PI"
        Public Const Sts_Confirm As String = STATUS_CONFIRM
        Public Const Sts_Void As String = STATUS_CANCEL
        Public Const DBCol_Common_TxnNo As String = "PONO"
        Public Const DBCol_Common_RevisionNo As String = "revision"
        Public Const DBCol_Common_ItemCode As String = "ItemCode"
        Public Const DBCol_Inventory_ItemCode As String = "ItemCode"
        Public Const DBCol_Common_UOM As String = "UOM"
        Public Const DBCol_Common_UnitPrice As String = "ItemPrice"
        Public Const DBCol_Common_LineTotal As String = "Linetotal"
        Public Const DBCol_Common_LocalAmount As String = "LocalLinetotal"
        Public Const DBCol_POD_Quantity As String = "Qty"
        Public Const DBCol_POD_ItemPOLineNo As String = "RevTxnNo"
        Public Const DBCol_Addr_AddressString_0 As String = "SHIPTO"
    End Class

    ''' <summary>Grid columns (field names) of an order line.</summary>
    Private NotInheritable Class m_enumGrid
        Public Const ItemCode As String = "ItemCode"
        Public Const Qty As String = "Qty"
        Public Const Uom As String = "UOM"
        Public Const UnitPrice As String = "ItemPrice"
        Public Const Total As String = "Linetotal"
    End Class

    Private NotInheritable Class TableMaster
        Public NotInheritable Class ColName
            Public Const TxnNo As String = "PONO"
            Public Const RevTxnNo As String = "revision"
            Public Const AutoRowNo As String = "AutoRowNo"
        End Class
    End Class

    Private NotInheritable Class clsGrid
        Public Const UOMColumnName As String = "UOM"
    End Class

    ''' <summary>Messages and captions by their resource names.</summary>
    Private NotInheritable Class MsgReader
        Public Shared Function GetString(ByVal name As String) As String
            Return If(My.Resources.ResourceManager.GetString(name), name)
        End Function
    End Class
    Private NotInheritable Class oResDocument
        Public Shared Function GetString(ByVal name As String) As String
            Return MsgReader.GetString(name)
        End Function
    End Class
#End Region

#Region "Line columns read under other names"
    Private ReadOnly Property gvPrice As GridColumn
        Get
            Return gcItemPrice
        End Get
    End Property
    Private ReadOnly Property gvLineTotal As GridColumn
        Get
            Return gcLineTotal
        End Get
    End Property
    Private ReadOnly Property gvLocalLineTotal As GridColumn
        Get
            Return gcLocalLineTotal
        End Get
    End Property
    ''' <summary>Discount and GST attribute of a line (reserve columns 1 and 2).</summary>
    Private ReadOnly Property gcDiscount As GridColumn
        Get
            Return gcReserveCol1
        End Get
    End Property
    Private ReadOnly Property gvGSTAtt As GridColumn
        Get
            Return gcReserveCol2
        End Get
    End Property
#End Region

#Region "Helpers the handlers call"
    Private Shared Sub FillPurchaseOrderDetailScheme(ByRef ds As DataSet)
        clsNewPurchaseOrder.FillPurchaseOrderDetailScheme(ds)
    End Sub

    Private Shared Function FixStr(ByVal value As Object) As String
        Return "N'" & FixQuote(value) & "'"
    End Function

    Private Function AddMoreDesc(ByVal input As clsResultAddMoreDesc) As clsResultAddMoreDesc
        Return clsAddMoreDesc.AddMoreDesc(input)
    End Function

    Private Function Summarize(ByVal table As DataTable, ByVal keyFields() As String, ByVal sumFields() As String, ByVal filter As Object) As Summarize_Status
        Return SummarizeRows.Summarize(table, keyFields, sumFields, filter)
    End Function

    ''' <summary>Only digits, one decimal point, a minus sign and editing keys reach an amount box.</summary>
    Private Sub NumericKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Return
        If e.KeyChar = "."c OrElse e.KeyChar = "-"c Then Return
        e.Handled = True
    End Sub

    ''' <summary>A list of the order's number and revision, whose new row the duplicate, revision and view loads hand to GetTxnMasterRow.</summary>
    Private Shared Function NewTxnKeyList() As DataSet
        Dim ds As New DataSet
        ds.Tables.Add("ListTable").Columns.AddRange({New DataColumn(TableMaster.ColName.TxnNo), New DataColumn(TableMaster.ColName.RevTxnNo)})
        Return ds
    End Function

    ''' <summary>The units the item look-up finds for the picked items (tbl_ItemUOM), keyed by unit code and description as AddUOMToHash finds them.</summary>
    Private Shared Function NewItemUOMList() As DataSet
        Dim ds As New DataSet
        Dim dt As DataTable = ds.Tables.Add("tbl_ItemUOM")
        dt.Columns.AddRange({New DataColumn("uomcode"), New DataColumn("uomdesc"), New DataColumn("itemcode")})
        dt.PrimaryKey = {dt.Columns("uomcode"), dt.Columns("uomdesc")}
        Return ds
    End Function

    ''' <summary>Shows the number of attached files on the attachment link.</summary>
    Private Sub DisplayAttachmentName(ByVal link As HyperLinkEdit, ByVal dt As DataTable)
        Dim n As Integer = 0
        If dt IsNot Nothing Then
            For Each r As DataRow In dt.Rows
                If r.RowState <> DataRowState.Deleted Then n += 1
            Next
        End If
        link.EditValue = If(n = 0, "Attachment", "Attachment (" & n & ")")
    End Sub
    Private Sub PopulateLinkData(ByVal link As HyperLinkEdit, ByVal dt As DataTable)
        DisplayAttachmentName(link, dt)
    End Sub

    ''' <summary>Removes a stored attachment by its number.</summary>
    Private Sub DeleteFile(ByVal attachmentNo As Object)
        Dim dbset As DBsetting = g_DbConnection
        If dbset Is Nothing OrElse Convert.IsDBNull(attachmentNo) Then Return
        Try
            dbset.OpenDB()
            Using cmd As New SqlClient.SqlCommand("DELETE FROM grn_master_attachment WHERE AttachID = @AttachID", dbset.DBConnection)
                cmd.Parameters.AddWithValue("@AttachID", CLng(attachmentNo))
                cmd.ExecuteNonQuery()
            End Using
        Finally
            dbset.CloseDB()
        End Try
    End Sub

    ''' <summary>The units known for the item (tbl_ItemUOM), as the list an IN filter ends with: ('A', 'B'.</summary>
    Private Function GetStringFromHs(ByVal itemCode As String) As String
        AddUOMIntoHashTbl(itemCode)
        Dim units As New List(Of String)
        For Each r As DataRow In m_dsLookupItemUOM.Tables("tbl_ItemUOM").Rows
            If r.RowState <> DataRowState.Deleted Then units.Add("'" & FixQuote(r("uomcode")) & "'")
        Next
        If units.Count = 0 Then units.Add("''")
        Return "(" & String.Join(", ", units)
    End Function

    ''' <summary>Puts the supplier's last purchase price of the item and unit on the line being added.</summary>
    Private m_dblLastPurchasePrice As Double
    Private Sub GetPurchasePrice(ByVal itemCode As String, ByVal uom As String)
        m_dblLastPurchasePrice = 0
        If glkSupplier.EditValue Is Nothing Then Return
        Dim ds As DataSet = New clsNewPurchaseOrder(g_DbConnection).GetPOItemInfobyItemCodeBySupplierCode(g_CompanyID, itemCode, glkSupplier.EditValue.ToString, uom)
        If ds IsNot Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            m_dblLastPurchasePrice = Common.GetDouble(ds.Tables(0).Rows(0)("ItemPrice"))
        End If
    End Sub

    ''' <summary>Prices a line at the supplier's last price for its item and unit, in the order's currency.</summary>
    Private Sub GetUnitPrice(ByVal rowHandle As Integer)
        If Not gv.IsValidRowHandle(rowHandle) Then Return
        GetPurchasePrice(Common.GetString(gv.GetRowCellValue(rowHandle, m_enumGrid.ItemCode)), Common.GetString(gv.GetRowCellValue(rowHandle, m_enumGrid.Uom)))
        gv.SetRowCellValue(rowHandle, m_enumGrid.UnitPrice, m_dblLastPurchasePrice)
        ConvertRowPriceToSellingCurrency(rowHandle)
    End Sub

    ''' <summary>Applies the layout the user saved for a grid, layout control or panel (UserLayoutFile).</summary>
    Private Sub CustomizeLayout(ByVal view As Object, ByVal key As String, ByVal userID As String, ByVal mapping As Hashtable)
        UserLayoutFile.Restore(view, Me.Name & key & "_" & view.GetType.Name, userID, g_CompanyID)
    End Sub
    Private Sub CustomizeLayoutControl(ByVal layout As Object, ByVal key As String, ByVal userID As String, ByVal mapping As Hashtable)
        UserLayoutFile.Restore(layout, Me.Name & key & "_" & layout.GetType.Name, userID, g_CompanyID)
    End Sub
    Private Sub RestoreLayoutFromXml(ByVal panel As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        UserLayoutFile.Restore(panel, key, userID, company)
    End Sub
    Private Sub SetGV(ByVal view As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        UserLayoutFile.Restore(view, key, userID, company)
    End Sub
#End Region

#Region "Handlers the pieces attach"
    Private Sub glkItem_Enter(ByVal sender As Object, ByVal e As EventArgs)
        Dim edit As GridLookUpEdit = TryCast(sender, GridLookUpEdit)
        If edit IsNot Nothing Then edit.SelectAll()
    End Sub

    ''' <summary>The tax scheme's change handler (cmbTaxScheme_EditValueChanged) under the name ClearTxn attaches.</summary>
    Private Sub glkTaxScheme_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        cmbTaxScheme_EditValueChanged(sender, e)
    End Sub

    ''' <summary>Convert to purchase invoice (a supplier bill) from the convert menu.</summary>
    Private Sub mnuConvertToPurchaseInvoiceClick(ByVal sender As Object, ByVal e As EventArgs)
        ToolStripMenuItemConvertTo_Click(sender, e)
    End Sub
#End Region

End Class

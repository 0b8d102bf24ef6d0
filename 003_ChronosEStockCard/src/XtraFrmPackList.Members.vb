Imports DevExpress.XtraEditors

''' <summary>
''' Members of the packing list screen that its pieces use and no piece declares: the names the
''' pieces give the connection, company, user and main window, the open packing list under the
''' names each piece reads it by, the column, table, status and search names of its data, and the
''' helpers its handlers call.
''' </summary>
Partial Public Class XtraFrmPackList

#Region "The one connection, company, user and main window under the names the pieces use"
    Private ReadOnly Property glbDBOLEDBConn As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property moDBsetting As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property m_objDBsetting As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property gcCN As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property myconn As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property DB As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property glbCompID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property iCompID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property gnCurrentEntityID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property Mycompany_ID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property LoggedCompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property glbUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property Users As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property UDT As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property LoggedUserInfo As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    ''' <summary>The main window, which opens the documents a packing list converts into.</summary>
    Private ReadOnly Property glbDaddyUI As XtraFrmMain
        Get
            Return g_MainForm
        End Get
    End Property
    ''' <summary>Decimal places a quantity is rounded to before it is compared.</summary>
    Private ReadOnly Property glbQtyRounding As Integer
        Get
            Return g_DecimalPlace
        End Get
    End Property

    ''' <summary>The connection as the field initializer reads it (GeneralInfo.Data.Connection).</summary>
    Private NotInheritable Class GeneralInfo
        Public NotInheritable Class Data
            Public Shared ReadOnly Property Connection As DBsetting
                Get
                    Return g_DbConnection
                End Get
            End Property
        End Class
    End Class

    ''' <summary>The connection, company and user of the save (pActiveConn).</summary>
    Private NotInheritable Class pActiveConn
        Public Shared ReadOnly Property pConnection As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        Public Shared ReadOnly Property pCompanyID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        Public Shared ReadOnly Property pUserID As String
            Get
                Return g_CurrentUser.UserID
            End Get
        End Property
    End Class

    ''' <summary>Session values as the lookups are given them (esme).</summary>
    Private NotInheritable Class esme
        Public Shared ReadOnly Property moDBsetting As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        ''' <summary>The session; its LoginLanguage is passed where the lookups take the company.</summary>
        Public NotInheritable Class UserCurrentSession
            Public Shared ReadOnly Property LoginLanguage As String
                Get
                    Return CStr(g_CompanyID)
                End Get
            End Property
        End Class
        ''' <summary>Deletes the stored file of an attachment the user removed.</summary>
        Public Shared Sub RemoveAttachment(ByVal attachID As Object)
            Dim info As New RemoveAttachmentInfo
            info.intAttachID = CLng(attachID)
            info.intCompanyID = g_CompanyID
            Call New clsNewSalesPack(g_DbConnection).RemoveTxnAttachment(info)
        End Sub
    End Class

    ''' <summary>Defaults of a new packing list and the user who saves (GB).</summary>
    Private NotInheritable Class GB
        Public Shared ReadOnly Property DefaultCurrency As String
            Get
                Return g_BaseCurrency
            End Get
        End Property
        Public Shared ReadOnly Property intCompanyid As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        Public Shared ReadOnly Property userInfo As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property
        ''' <summary>The date format of the screen's dates.</summary>
        Public Shared ReadOnly Property df As String
            Get
                Return g_DateFormat
            End Get
        End Property
        Public Shared Function MakeStringSQLReady(ByVal value As Object) As String
            Return FixQuote(value)
        End Function
    End Class
#End Region

#Region "The open packing list under the names the pieces read it by"
    Private Property txnNo As String
        Get
            Return m_strTxnNo
        End Get
        Set(ByVal value As String)
            m_strTxnNo = value
        End Set
    End Property
    Private Property RevTxnNo As Integer
        Get
            Return m_intCurrentRevisionTxnNo
        End Get
        Set(ByVal value As Integer)
            m_intCurrentRevisionTxnNo = value
        End Set
    End Property
    ''' <summary>The revision the void sends; -1 means there is no revision to void.</summary>
    Private ReadOnly Property m_intRevision As Integer
        Get
            Return m_intCurrentRevisionTxnNo
        End Get
    End Property
    ''' <summary>The revision Print previews; -1 means there is none.</summary>
    Private ReadOnly Property intSalesID As Integer
        Get
            Return m_intCurrentRevisionTxnNo
        End Get
    End Property
    ''' <summary>The packing list number the confirm, revision and attachment calls send.</summary>
    Private ReadOnly Property m_strLastTransaction As String
        Get
            Return m_strTxnNo
        End Get
    End Property
    Private Property m_decRevTxnNo As Integer
        Get
            Return m_intCurrentRevisionTxnNo
        End Get
        Set(ByVal value As Integer)
            m_intCurrentRevisionTxnNo = value
        End Set
    End Property
    ''' <summary>The revision text as loaded; a changed text saves a new revision.</summary>
    Private Property txtRevision_old As String
        Get
            Return If(m_strCurrentRevisionNo, String.Empty)
        End Get
        Set(ByVal value As String)
            m_strCurrentRevisionNo = value
        End Set
    End Property
    Private Property m_strRevRefNo As String
        Get
            Return m_strCurrentRevisionNo
        End Get
        Set(ByVal value As String)
            m_strCurrentRevisionNo = value
        End Set
    End Property
    Private Property m_dsAttachedFile As DataTable
        Get
            If m_dtAttachment Is Nothing Then m_dtAttachment = New DataTable
            Return m_dtAttachment
        End Get
        Set(ByVal value As DataTable)
            m_dtAttachment = value
        End Set
    End Property
    Private Property m_objConvertToInfo As SalesModuleConvertToInfo
        Get
            Return m_ConvertToInfo
        End Get
        Set(ByVal value As SalesModuleConvertToInfo)
            m_ConvertToInfo = value
        End Set
    End Property
    Private Property m_rowProcessHistory As SalesModuleConvertToInfo
        Get
            Return m_ConvertToInfo
        End Get
        Set(ByVal value As SalesModuleConvertToInfo)
            m_ConvertToInfo = value
        End Set
    End Property
    Private Property m_dsTxnMaster As DataSet
        Get
            Return dsTxnMaster
        End Get
        Set(ByVal value As DataSet)
            dsTxnMaster = value
        End Set
    End Property
    ''' <summary>The advanced search's criteria (also SearchCriteria).</summary>
    Private Property m_objResultSearchSales As clsResultAdvancedSearchSales
        Get
            If m_searchCriteria Is Nothing Then m_searchCriteria = New clsResultAdvancedSearchSales
            Return m_searchCriteria
        End Get
        Set(ByVal value As clsResultAdvancedSearchSales)
            m_searchCriteria = value
        End Set
    End Property
    Private Property SearchCriteria As clsResultAdvancedSearchSales
        Get
            Return m_objResultSearchSales
        End Get
        Set(ByVal value As clsResultAdvancedSearchSales)
            m_objResultSearchSales = value
        End Set
    End Property
    ''' <summary>The advanced search's criteria as the list search reads them; Nothing until a search or Clear sets them.</summary>
    Private ReadOnly Property advSearchResult As clsResultAdvancedSearchSales
        Get
            Return m_searchCriteria
        End Get
    End Property
    ''' <summary>The packing list's header row (also m_dsSalesPackingHeader).</summary>
    Private m_dsSalesPackingMaster As DataSet
    Private ReadOnly Property m_dsSalesPackingHeader As DataSet
        Get
            Return m_dsSalesPackingMaster
        End Get
    End Property
    ''' <summary>The units of measure of the line grid.</summary>
    Private dsCommLHS As DataSet
    ''' <summary>The picking lists shown in the list panel.</summary>
    Private m_dsCommLHS As DataSet
    ''' <summary>The customer's delivery addresses.</summary>
    Private dsShipTo As DataSet
    ''' <summary>The sales order or picking list a new packing list was made from.</summary>
    Private LoadedOrderData As DataSet
    ''' <summary>Customer, search customer and sales-person lookup lists.</summary>
    Private gcCustCode As DataSet
    Private glkSearchCustCode As DataSet
    Private txtUserName As DataSet
    ''' <summary>-1 while the screen holds a packing list not saved yet.</summary>
    Private ReadOnly Property mode As Integer
        Get
            If String.IsNullOrEmpty(m_strTxnNo) OrElse m_strTxnNo = constNewTransaction Then Return -1
            Return 0
        End Get
    End Property
    ''' <summary>The document type of the open packing list, as its conversions name it.</summary>
    Private ReadOnly Property cm2 As String
        Get
            Return clsNewSalesPack.SalesPackingTXN
        End Get
    End Property
    ''' <summary>Display format of the line amounts.</summary>
    Private ReadOnly Property m_DetailFormat As String
        Get
            Return "N" & g_CurrencyPlace
        End Get
    End Property
    ''' <summary>The line grid's columns under the names the save reads them by.</summary>
    Private ReadOnly Property gcItemIdx As DevExpress.XtraGrid.Columns.GridColumn
        Get
            Return gcIdx
        End Get
    End Property
    Private ReadOnly Property gcPackageDimension As DevExpress.XtraGrid.Columns.GridColumn
        Get
            Return gcDimension
        End Get
    End Property
    Private ReadOnly Property gcPackageWeight As DevExpress.XtraGrid.Columns.GridColumn
        Get
            Return gcWeight
        End Get
    End Property
    Private ReadOnly Property gcPackageMoreDesc As DevExpress.XtraGrid.Columns.GridColumn
        Get
            Return gcMoreDesc
        End Get
    End Property
    ''' <summary>True: a packing list of a sales order picks the order's stock first when it must.</summary>
    Private Const CheckAutoPick As Boolean = True
#End Region

#Region "Names of the data and the screen's texts"
    Private Const constNewTransaction As String = "NEW"
    Private Const cSearchNew As String = constNewTransaction
    Private Const constInitRevision As String = "0"
    ''' <summary>The customer lookup's first row, which opens the customer screen for a new customer.</summary>
    Private Const cNEW As String = "-Create New-"
    Private Const cSALES_PACKING As String = clsNewSalesPack.SalesPackingTXN
    Private Const TXNTYPE_ESTOCK_SALES_PACKING As String = clsNewSalesPack.SalesPackingTXN
    Private Const TXNTYPE_ESTOCK_PACKING As String = cPACK_NO
    Private Const TXNTYPE_ESTOCK_CONVERT_SALES_PICKING_TO_PACKLIST As String = cPICK_NO
    Private Const TXNTYPE_ESTOCK_CONVERT_SALES_ORDER_TO_PACKLIST As String = cSO_NO
    Private Const TXNSTS_VOID As String = "VOIDED"
    Private Const MODE_DOC_EDIT As String = "Edit"

    ''' <summary>The list panel's search kinds (cmbSearchBy).</summary>
    Private Const cPACK_NO As String = "Packing List No"
    Private Const cPICK_NO As String = "Picking List No"
    Private Const cSO_NO As String = "Sales Order No"
    Private Const LBL_NEW As String = cPACK_NO
    Private Const gc_btnLookupEdit As String = cPACK_NO
    Private Const gc_strCaptionActive As String = "Active"
    Private Const gc_strCaptionDeleted As String = "Deleted"
    Private Const gc_strCaptionInvoice As String = "Invoiced"
    Private Const gc_strCaptionPackList As String = "Packing List No"
    Private Const gc_bdr_v As String = "XtraFrmPackList.TxnList"

    Private Const locMsg035 As String = "Attachment"
    Private Const locMsg044 As String = "Add More Info"
    Private Const Msg_COM_VOID_CONFIRM As String = "Void this packing list?"
    Private Const PROCESS_Location_To As String = "Location"

    ''' <summary>Columns of the list and line tables.</summary>
    Private Const cTxnNo As String = "TxnNo"
    Private Const cRevTxnNo As String = "RevTxnNo"
    Private Const cSOTxnNo As String = "SOTxnNo"
    Private Const cShipNo As String = "ShipNo"
    Private Const cShipComplete As String = "ShipComplete"
    Private Const cAttFileName As String = "AttachFileName"
    Private Const cAttAutoID As String = "AttachID"
    Private Const CONST_MODEL_CODE As String = "MODEL_CODE"
    Private Const CONST_MODEL_DESCRIPTION As String = "MODEL_DESCRIPTION"
    Private Const CONST_PICK_REQUIRED_QTY As String = "PICK_REQUIRED_QTY"
    Private Const CONST_STOCK_UOM As String = "STOCK_UOM"
    Private Const CONST_DELIVERED_QTY As String = "DELIVERED_QTY"
    Private Const CONST_STOCK_PACKING_CARTON As String = "STOCK_PACKING_CARTON"
    Private Const CONST_STOCK_PACKING_MODEL_CODE As String = "MODEL_CODE"
    Private Const CONST_STOCK_PACKING_NO As String = "PACKING_NO"
    ''' <summary>A package number: PackNoPrefix, CONST_PACK, "-" and the count.</summary>
    Private Const PackNoPrefix As String = "P"
    Private Const CONST_PACK As String = "KG"

    ''' <summary>Saved layouts and custom labels of the screen.</summary>
    Private NotInheritable Class AppConst
        Public Const SALES As String = "XtraFrmPackList.Lines"
        Public Const SALES_SELECTION As String = "XtraFrmPackList.Main"
        Public Const SO_CUSTOM As String = "SalesPacking"
        Public Const PACK_LIST As String = clsNewSalesPack.SalesPackingTXN
        Public Const SALES_PACK As String = clsNewSalesPack.SalesPackingTXN
        Public Const SALES_ORDER As String = "SO"
        Public Const SALES_PICKING As String = "PK"
        Public Const _NEW As String = constNewTransaction
    End Class

    ''' <summary>Columns of the sales order, picking list and packing list headers.</summary>
    Private NotInheritable Class SalesOrderData
        Public Const STRSONO As String = "strSONO"
        Public Const INTREVTXNNO As String = "intRevTxnNo"
        Public Const STRCREATEBY As String = "strCreateBy"
        Public Const DTCREATEDATE As String = "dtCreateDate"
        Public Const STRAPPROVEBY As String = "strApproveBy"
    End Class
    Private NotInheritable Class SalesPickingData
        Public Const STRPICKINGNO As String = "strPickingNo"
        Public Const INTREVTXNNO As String = "intRevTxnNo"
        Public Const STRSONO As String = "strSONO"
    End Class
    Private NotInheritable Class SalesPackMaster
        Public Const STRPACKNO As String = "PackNo"
        Public Const INO As String = "iNo"
    End Class

    ''' <summary>Tables and columns of the sales order and picking searches of the list panel.</summary>
    Private NotInheritable Class DataConst
        Public Const TABLE_TXN_MST As String = "TxnMaster"
        Public Const TABLE_TXN_ITEM_DETAIL As String = "TxnItemDetail"
        Public Const TABLE_TXN_ITEM_DETAIL_BATCH As String = "TxnItemDetailBatch"
        Public Const COL_COLOR_COMPANY_LOCATION_ID As String = "CompanyLocationID"
        Public Const COL_COMPANY_LOCATION_NAME As String = "CompanyLocationName"
        Public Const COL_CUSTOMER_NAME As String = "CustomerName"
        Public Const COL_FATHER_ITEM_CODE As String = "FatherItemCode"
        Public Const COL_INPUT_QTY As String = "InputQty"
        Public Const COL_ITEM_INPUT_UOM_NAME As String = "InputUOMName"
        Public Const COL_QTY As String = "Qty"
        Public Const COL_STOCK_ITEM_ID As String = "StockItemID"
        Public Const COL_STOCK_ITEM_NAME As String = "StockItemName"
        Public Const COL_TXN_DATE As String = "TxnDate"
        Public Const COL_TXN_ITEM_LOC_CODE As String = "LocationCode"
        Public Const COL_UOM_CODE As String = "UOMCode"
    End Class

    Private NotInheritable Class Tables
        Public Const TABLE_CUSTOMER As String = XtraFrmCommonSearch.strCustomerSearchType
    End Class

    ''' <summary>The customer screen's editing mode for a new customer.</summary>
    Private NotInheritable Class CurrentMode
        Public Const Add_Mode As String = "Add"
    End Class

    ''' <summary>Message texts looked up by name; a text nothing else gives is its own name.</summary>
    Private NotInheritable Class ResMan
        Public Shared Function GetString(ByVal name As String) As String
            Return name
        End Function
    End Class

    ''' <summary>Caption texts in the user's language.</summary>
    Private NotInheritable Class g_Localization
        Public Shared Function GetLocalizeText(ByVal text As String) As String
            Return text
        End Function
    End Class
#End Region

#Region "Helpers the handlers call"
    ''' <summary>Restores the user's saved layout of a grid.</summary>
    Private Sub CreateDefaultGridLayout(ByRef view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        UserLayoutFile.Restore(view, key, userID, company)
    End Sub
    ''' <summary>Restores the user's saved layout of the document fields.</summary>
    Private Sub LoadDefaultLayout(ByRef layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        UserLayoutFile.Restore(layout, key, userID, company)
    End Sub
    Private Sub FormatGridColumn(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        UserLayoutFile.Restore(view, key, userID, company)
    End Sub
    ''' <summary>Restores the list panel's dock layout saved for this user.</summary>
    Private Sub setDockPanel(ByVal panel As Object, ByVal formName As String, ByVal userID As String, ByVal company As Integer)
        UserLayoutFile.Restore(panel, formName, userID, company)
    End Sub
    ''' <summary>Marks a list column by its colour when the list has it.</summary>
    Private Sub SetColumnColor(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal fieldName As String, ByVal userID As String, ByVal company As Integer)
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = view.Columns.ColumnByFieldName(fieldName)
        If column IsNot Nothing Then column.AppearanceCell.BackColor = System.Drawing.Color.LightYellow
    End Sub
    ''' <summary>Ends a wait: the screen shows the normal cursor again.</summary>
    Private Sub DisplayIdealStatus(ByVal frm As Form, ByVal message As String)
        frm.Cursor = Cursors.Default
    End Sub
    ''' <summary>Shows the number of attachments in the attachment link.</summary>
    Private Sub PopulateAttachment(ByVal edit As HyperLinkEdit, ByVal dt As DataTable)
        PopulateAttachmentHyperLink(edit, dt)
    End Sub
    Private Sub PopulateAttachmentCtrl(ByVal edit As HyperLinkEdit, ByVal dt As DataTable)
        PopulateAttachment(edit, dt)
    End Sub
    ''' <summary>Fills an item lookup with the company's items of one type.</summary>
    Private Sub PopulateItemLookup(ByVal dbset As DBsetting, ByVal rowLimit As Integer, ByVal company As String, ByVal lookup As GridLookUpEdit, ByVal type As ItemType)
        ResourceCommon.PopulateItemLookup(dbset, rowLimit, CInt(company), lookup, type)
    End Sub
    ''' <summary>The search button of the list panel.</summary>
    Private Sub cmdSearchSt_Click(ByVal sender As Object, ByVal e As EventArgs)
        cmdSearch_Click(sender, e)
    End Sub
    Private Shared Function RemoveSQuote(ByVal value As Object) As String
        Return FixQuote(value)
    End Function
#End Region

End Class

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' Members of the goods receiving screen that its pieces use and no piece declares: the names the
''' pieces give the connection, company, user and main window, the open note's number and
''' revision, the statuses, tables and column names of a note and its lines, and the small
''' helpers its handlers call.
''' </summary>
Partial Public Class XtraFrmGoodsReceiving

#Region "The one connection, company, user and main window under the names the pieces use"
    Private ReadOnly Property myDBSetting As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property BackOfficeSetting As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property goDBsetting As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property m_sConnection As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property conn As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property gc_conChronos As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property g_LibUser As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    Private ReadOnly Property _Configuration As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property gnLocationCode As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property giUserID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property m_iCompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property m_intCompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property gv_iCompanyId As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property SystemCurrentCompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    ''' <summary>The local currency a receipt is recorded in.</summary>
    Private ReadOnly Property gv_strCurrency As String
        Get
            Return g_BaseCurrency
        End Get
    End Property

    Private ReadOnly Property _UserInfo As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property gv_struser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property objCurrentUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    ''' <summary>The edition's limits: a receipt put into locations counts as transactions.</summary>
    Private ReadOnly Property productLimitControl As ProductEditionLimitControl
        Get
            Return g_ProductArray
        End Get
    End Property

    ''' <summary>The main window (closes the tab, opens the goods return a conversion goes to).</summary>
    Private ReadOnly Property MainFrame As XtraFrmMain
        Get
            Return g_MainForm
        End Get
    End Property
    Private ReadOnly Property ThisMainForm As XtraFrmMain
        Get
            Return g_MainForm
        End Get
    End Property

    ''' <summary>The session under the names this screen reads through modGlobal.</summary>
    Private NotInheritable Class modGlobal
        Public Shared ReadOnly Property CompanyID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        ''' <summary>The connection the stock-IN location checks run on.</summary>
        Public Shared ReadOnly Property TranNo As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        Public Shared ReadOnly Property SessionInfo As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property
        Public NotInheritable Class g_Setting
            Public Shared ReadOnly Property ConnectionInfo As DBsetting
                Get
                    Return g_DbConnection
                End Get
            End Property
        End Class
        Public Shared Function EscapeQuote(ByVal value As Object) As String
            Return FixQuote(value)
        End Function
        ''' <summary>Restores the search panel the user arranged (UserLayoutFile).</summary>
        Public Shared Sub GetWindowsTitle(ByVal panel As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
            UserLayoutFile.Restore(panel, key, userID, company)
        End Sub
    End Class

    Private NotInheritable Class SysAdmin
        Public Shared ReadOnly Property LangCode As String
            Get
                Return CStr(g_CompanyID)
            End Get
        End Property
    End Class

    Private NotInheritable Class GlobalModule
        Public Shared ReadOnly Property CompanyID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        Public Shared ReadOnly Property DbConnection As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        ''' <summary>A value inside quotes of a DataTable filter.</summary>
        Public Shared Function EscapeFilterValue(ByVal value As String) As String
            Return "'" & FixQuote(value) & "'"
        End Function
    End Class

    Private NotInheritable Class PublicModule
        Public Shared ReadOnly Property GDateFormat As String
            Get
                Return g_DateFormat
            End Get
        End Property
        ''' <summary>Whether the user may change the lookup lists (packing, quantity type) from the grid.</summary>
        Public Shared ReadOnly Property GPermitUpdateList As Boolean
            Get
                Return g_CurrentUser IsNot Nothing AndAlso g_CurrentUser.IsPrivilegesCodeAllowed("UpdateLookupList")
            End Get
        End Property
        Public Shared Function ReplaceQuote(ByVal value As Object) As String
            Return FixQuote(value)
        End Function
    End Class

    ''' <summary>The company profile the searches run against, and the user's list layout.</summary>
    Private NotInheritable Class MyComp
        Public Shared ReadOnly Property MyCompanyProfile As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        Public Shared ReadOnly Property MyModule As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        Public Shared ReadOnly Property UserProfile As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property
        Public Shared Sub ApplyGridLayout(ByVal view As GridView, ByVal key As String, ByVal userID As String, ByVal company As Integer)
            UserLayoutFile.Restore(view, key, userID, company)
        End Sub
    End Class

    Private NotInheritable Class clsLayout
        Public Const TransactionList As String = "GoodsReceivingTransactionList"
    End Class

    ''' <summary>Captions of the custom fields: the label as stored.</summary>
    Private NotInheritable Class g_LibMultilanguage
        Public Shared Function GetLocalizeText(ByVal text As String) As String
            Return text
        End Function
    End Class

    ''' <summary>Format of quantities.</summary>
    Private NotInheritable Class poPro
        Public Shared ReadOnly Property FORMAT_STD_QTY As String
            Get
                Return "N" & g_DecimalPlace
            End Get
        End Property
    End Class
    Private ReadOnly Property FormatPatternFromQty As String
        Get
            Return "N" & g_DecimalPlace
        End Get
    End Property
    Private ReadOnly Property dDecimal As Integer
        Get
            Return g_DecimalPlace
        End Get
    End Property
    ''' <summary>The date a date cell holds when it was left empty (the first day SQL Server stores).</summary>
    Private Const StandardDateFormatFromDB As String = "1900-01-01"
#End Region

#Region "The open note: one field each, under the names the pieces read"
    ''' <summary>Number of the open note (NEW_TXN_NO for a new one).</summary>
    Private Property CurrentTxnNo As String
        Get
            Return If(m_strTxnNo, String.Empty)
        End Get
        Set(ByVal value As String)
            m_strTxnNo = value
        End Set
    End Property
    ''' <summary>Revision id of the open note; -1 when none is loaded.</summary>
    Private Property CurrentRevNo As Integer
        Get
            Return m_lngGoodsReceivingTxnNo
        End Get
        Set(ByVal value As Integer)
            m_lngGoodsReceivingTxnNo = value
        End Set
    End Property
    Private Property CurrentRevisionText As String
        Get
            Return m_lastRevisionNo
        End Get
        Set(ByVal value As String)
            m_lastRevisionNo = value
        End Set
    End Property
    ''' <summary>
    ''' The open note's revision id (-1 means no saved revision), number (TxnCreatedTxnNo for a new
    ''' receipt) and revision text under the names the save piece reads.
    ''' </summary>
    Private Property m_CurTxnNo As Integer
        Get
            Return m_lngGoodsReceivingTxnNo
        End Get
        Set(ByVal value As Integer)
            m_lngGoodsReceivingTxnNo = value
        End Set
    End Property
    Private Property m_CurTxnNoNoString As String
        Get
            Return m_strTxnNo
        End Get
        Set(ByVal value As String)
            m_strTxnNo = value
        End Set
    End Property
    Private Property m_RevisionNo As String
        Get
            Return m_lastRevisionNo
        End Get
        Set(ByVal value As String)
            m_lastRevisionNo = value
        End Set
    End Property
    ''' <summary>The open note's number, revision id and revision text under the names the void, revision and convert piece reads.</summary>
    Private ReadOnly Property mstrTxnNo As String
        Get
            Return m_strTxnNo
        End Get
    End Property
    Private ReadOnly Property mintRevNo As Integer
        Get
            Return m_lngGoodsReceivingTxnNo
        End Get
    End Property
    Private ReadOnly Property mstrCurrRevNo As String
        Get
            Return m_lastRevisionNo
        End Get
    End Property
    ''' <summary>The purchase order a conversion starts from.</summary>
    Private Property PurchaseConvertInfo As PurchaseModuleConvertToInfo
        Get
            Return m_FromConvertToInfo
        End Get
        Set(ByVal value As PurchaseModuleConvertToInfo)
            m_FromConvertToInfo = value
        End Set
    End Property
    ''' <summary>The open note as the convert menu hands it on (filled when the note is loaded).</summary>
    Private ReadOnly Property objConvertToInfo As PurchaseModuleConvertToInfo
        Get
            Return srConvert
        End Get
    End Property
    ''' <summary>The advanced search's criteria.</summary>
    Private Property myAdvancedSearchResult As clsResultAdvancedSearchPurchase
        Get
            Return objclsResultAdvancedSearchP
        End Get
        Set(ByVal value As clsResultAdvancedSearchPurchase)
            objclsResultAdvancedSearchP = value
        End Set
    End Property
    Private ReadOnly Property objAdvanceSearch As clsResultAdvancedSearchPurchase
        Get
            Return objclsResultAdvancedSearchP
        End Get
    End Property
    ''' <summary>Header of the open note, its lookup lists and the company profile read with them.</summary>
    Private mdsTxn As DataSet
    Private ReadOnly Property dsMaster As DataSet
        Get
            Return mdsTxn
        End Get
    End Property
    ''' <summary>The same header, as the more-info link and the ship-to box name it.</summary>
    Private ReadOnly Property dsGR As DataSet
        Get
            Return mdsTxn
        End Get
    End Property
    ''' <summary>The note's attachments, as the link and the closing name them.</summary>
    Private Property dtAttachment As DataTable
        Get
            Return m_dtAttachment
        End Get
        Set(ByVal value As DataTable)
            m_dtAttachment = value
        End Set
    End Property
    Private ReadOnly Property dtAttachedFiles As DataTable
        Get
            Return m_dtAttachment
        End Get
    End Property
    Private GridLookupEditSupplierView As DataSet
    Private GridLookupEditSearchSupplierView As DataSet
    Private CompanyInfoVar As String
#End Region

#Region "Statuses, kinds and names"
    Private Const NEW_TXN_NO As String = "New"
    Private Const INIT_REVISION_NO As String = ""

    ''' <summary>Statuses of a note and of the orders it receives.</summary>
    Private NotInheritable Class COMConst
        Public Const OUTSTANDING As String = "Outstanding"
        Public Const COMPLETED As String = "Completed"
        Public Const CLOSED As String = "Closed"
        Public Const CANCELLED As String = "Void"
        Public Const PO_FULLY_RECEIVED As String = "Fully Received"
        ''' <summary>Tables and columns of the unit list and the list on the left.</summary>
        Public Const UOM As String = "UOM"
        Public Const TempTable As String = "TempTable"
        Public Const RHSList As String = "RHSList"
        Public Const ItemCode As String = "ItemCode"
        Public Const TXN_UOM As String = "UOM"
        Public Const TxnNo As String = "TxnNo"
        Public Const TxnCreatedTxnNo As String = "GRNNo"
        Public Const PONo As String = "TPONO"
        Public Const RevisionNo As String = "RevTxnNo"
        Public Const Status As String = "Status"
        Public Const DateModified As String = "TxnDateTime"
    End Class
    Private NotInheritable Class DocState
        Public Const ACTIVE As String = COMConst.OUTSTANDING
    End Class
    Private NotInheritable Class EnableType
        Public Const Recall As String = "Recall"
    End Class
    Private Enum TxnStatus
        Void
    End Enum
    Private Enum TxnType
        ssComplete
    End Enum
    Private NotInheritable Class BisFilterType
        Public Const All As String = Common.ConWhere_Type
    End Class
    Private NotInheritable Class StatusCode
        Public Const OK As Integer = 0
        Public Const Err As Integer = -1
    End Class
    ''' <summary>What the list on the left shows (cmbSearchBy).</summary>
    Private NotInheritable Class SearchPOorGRN
        Public Const SearchGRN As String = "GRN"
        Public Const SearchPO As String = "PO"
    End Class
    Private Const SEARCH_GRN As String = SearchPOorGRN.SearchGRN
    Private Const SEARCH_PURCHASE_ORDER As String = SearchPOorGRN.SearchPO
    Private NotInheritable Class SearchType
        Public Const SearchSupplier As String = XtraFrmCommonSearch.strSupplierSearchType
        Public Const SearchSupplierCode As String = "SuppCode"
    End Class
    Private NotInheritable Class POPFromList
        Public Const lookupSupplierNOTFOUNDLIST As String = "-Create New-"
    End Class
    ''' <summary>The split dialog's choices (XtraFrmSplitQuestionBox).</summary>
    Private NotInheritable Class SplitType
        Public Const Value As String = "SPLIT_BY_QUANTITY"
        Public Const Partition As String = "SPLIT_EQUALLY_INTO"
    End Class
    Private Enum reportType
        GOODS_RECEIVING_NOTE
    End Enum

    ''' <summary>Tables of a note: header, inventory and non-inventory lines, units.</summary>
    Private Const TABLE_GR As String = "GoodsReceivingMaster"
    Private ReadOnly tblGoodsReceivingDetail As String = "GoodsReceivingDetail"
    Private ReadOnly tblNonInventoryDetail As String = "NonInventoryDetail"
    Private ReadOnly tblItemUOM As String = COMConst.UOM

    ''' <summary>Columns of the header.</summary>
    Private Const COL_BILL_CODE As String = "BillTo"
    Private Const COL_IS_SHIP_SAME_BILL As String = "ShipToSameAsBill"
    Private Const TXN_MST_COL_TXN_NO As String = "GRNNo"
    Private Const TXN_MST_COL_REV_TXN_NO As String = "RevTxnNo"
    Private Const FLD_TXN_NO As String = "TxnNo"
    Private Const FLD_REVISION_NO As String = "RevTxnNo"
    Private NotInheritable Class DataGoodsReceivingMaster
        Public Const POTxnNo As String = "POTxnNo"
    End Class
    Private NotInheritable Class XGoodsReceivingMaster
        Public Const GRNNo As String = "GRNNo"
        Public Const RevTxnNo As String = "RevTxnNo"
    End Class
    Private NotInheritable Class XPurchaseOrderMaster
        Public Const PONo As String = "PONo"
    End Class

    ''' <summary>Columns of a line.</summary>
    Private Const COL_ITEM_CODE As String = "ItemCode"
    Private Const COL_QTY As String = "Qty"
    Private Const COL_UOM As String = "UOM"
    Private Const TXN_DETAIL_COL_ITEM_CODE As String = COL_ITEM_CODE
    Private Const TXN_DETAIL_COL_DESCRIPTION_2 As String = "ItemDesc"
    Private Const TXN_DETAIL_COL_QUANTITY As String = COL_QTY
    Private Const TXN_DETAIL_COL_UOM As String = COL_UOM
    Private Const ColItemCodePur As String = COL_ITEM_CODE
    Private Const ColItemDescription As String = TXN_DETAIL_COL_DESCRIPTION_2
    Private Const ColItemUOM As String = COL_UOM
    Private Const ColQty As String = COL_QTY
    Private Const ColRecNo As String = "RecNo"
    Private Const ItemCode As String = COL_ITEM_CODE
    Private Const OrdQty As String = "OrderQty"
    Private Const GoodQty As String = "GoodQty"
    Private Const Rejqty As String = "RejectQty"
    Private Const Packing As String = "Packing"
    Private Const QtyType As String = "QtyType"
    Private Const Warehouse As String = "Location"
    Private Const FldRowIndex As String = "RowIndex"
    Private Const DocDate As String = "DocDate"
    Private Const ReqDate As String = "ReqDate"
    Private Const txnDate As String = "TxnDate"
    Private Const DocDesc As String = "DocDesc"
    Private Const FLD_LINE_NO As String = "LineNo"
    Private Const FLD_LINE_NO_STR As String = "LineNoStr"
    Private Const FLD_MGRPHD_ID As String = "MGrpHdID"
    Private Const FLD_MG_LINE_NO As String = "MGLineNo"
    Private Const FLD_SYSOPGRPH As String = "SysOpGrpH"
    Private NotInheritable Class XGoodsReceivingDetail
        Public Const RowNumber As String = "RowNumber"
        Public Const GridItemCode As String = COL_ITEM_CODE
    End Class
    Private NotInheritable Class XItemUOM
        Public Const ItemCode As String = COL_ITEM_CODE
        Public Const UOM As String = COL_UOM
    End Class
    ''' <summary>Columns of the rows put into locations (stock IN).</summary>
    Private Const IdxDAPIDLine As String = "IdxDAPIDLine"
    Private Const GR_NonInventory As String = "NonInventory"
    Private Const GR_ExpiryDate As String = "ExpiryDate"
    Private Const GR_RequiredQty As String = "RequiredQty"
    Private Const GR_Coll_ItemCode As String = COL_ITEM_CODE
    Private Const GR_Coll_LocationID As String = "LocationID"
    ''' <summary>Columns of the excluded-field list (LookupCustomizeFieldByName).</summary>
    Private Const FLD_OPR As String = "Operator"
    Private Const FLD_FIELD_NAME As String = "FieldName"
    Private Const OPR_NOT_IN As String = "NOT IN"
#End Region

#Region "Messages"
    Private Shared Function Msg(ByVal name As String) As String
        Return If(My.Resources.ResourceManager.GetString(name), name)
    End Function
    Private ReadOnly Property LBL_GRIDEMPTY As String
        Get
            Return Msg("LBL_GRIDEMPTY")
        End Get
    End Property
    Private ReadOnly Property IN_TXN_DOC_DATE_TEXT As String
        Get
            Return Msg("IN_TXN_DOC_DATE_TEXT")
        End Get
    End Property
    Private ReadOnly Property Msg_COM_VALUE_MUST_LESS_OR_EQUAL As String
        Get
            Return Msg("Msg_COM_VALUE_MUST_LESS_OR_EQUAL")
        End Get
    End Property
    Private ReadOnly Property Msg_COM_VALUE_MUST_MORE_OR_EQUAL As String
        Get
            Return Msg("Msg_COM_VALUE_MUST_MORE_OR_EQUAL")
        End Get
    End Property
    Private ReadOnly Property Msg_Delete_GoodsReceivingNote_First As String
        Get
            Return Msg("Msg_Delete_GoodsReceivingNote_First")
        End Get
    End Property
    Private ReadOnly Property Msg_IN_DUPLICATE_ITEM_CODE_WAREHOUSE_AND_UOM As String
        Get
            Return Msg("Msg_IN_DUPLICATE_ITEM_CODE_WAREHOUSE_AND_UOM")
        End Get
    End Property
    Private ReadOnly Property Msg_IN_RECEIVE_QTY_MORE_OR_EQUAL_OPEN_QTY As String
        Get
            Return Msg("Msg_IN_RECEIVE_QTY_MORE_OR_EQUAL_OPEN_QTY")
        End Get
    End Property
    Private ReadOnly Property Msg_PO_GoodsReceivingNote_Nothing_To_Be_Convert As String
        Get
            Return Msg("Msg_PO_GoodsReceivingNote_Nothing_To_Be_Convert")
        End Get
    End Property
    Private ReadOnly Property Msg_Txn_Already_ConvertTO As String
        Get
            Return Msg("Msg_Txn_Already_ConvertTO")
        End Get
    End Property
    Private ReadOnly Property Msg_Txn_Cannot_ConvertTo_GoodsReceivingNote_Because_The_PurchaseOrder As String
        Get
            Return Msg("Msg_Txn_Cannot_ConvertTo_GoodsReceivingNote_Because_The_PurchaseOrder")
        End Get
    End Property
#End Region

#Region "Helpers the handlers call"
    ''' <summary>A value as a quoted literal of a DataTable filter.</summary>
    Private Shared Function ConvertToSingleQuotedParameter(ByVal value As String) As String
        Return "'" & FixQuote(value) & "'"
    End Function
    ''' <summary>A code with each ' doubled, to go between quotes in a filter.</summary>
    Private Shared Function ProductCodeWithQuote(ByVal value As String) As String
        Return FixQuote(value)
    End Function

    ''' <summary>Removes an attachment stored for the note.</summary>
    Private NotInheritable Class clsAttachment
        Public Shared Sub RemoveAttachment(ByVal attachID As Long)
            Dim dbset As DBsetting = g_DbConnection
            If dbset Is Nothing Then Return
            Try
                dbset.OpenDB()
                Using cmd As New SqlClient.SqlCommand("DELETE FROM m_GoodsReceivingAttach WHERE intTxnNo = @AttachID", dbset.DBConnection)
                    cmd.Parameters.AddWithValue("@AttachID", attachID)
                    cmd.ExecuteNonQuery()
                End Using
            Finally
                dbset.CloseDB()
            End Try
        End Sub
    End Class

    ''' <summary>Shows the number of attached files on the attachment link.</summary>
    Private Sub EnableAttachmentLink(ByVal link As HyperLinkEdit, ByVal dt As DataTable)
        Dim n As Integer = 0
        If dt IsNot Nothing Then
            For Each r As DataRow In dt.Rows
                If r.RowState <> DataRowState.Deleted Then n += 1
            Next
        End If
        link.EditValue = If(n = 0, "Attachment", "Attachment (" & n & ")")
    End Sub
    Private Sub PopulateDocumentMasterToHyperLnkEdt(ByVal link As HyperLinkEdit, ByVal dt As DataTable)
        EnableAttachmentLink(link, dt)
    End Sub

    ''' <summary>Applies the layout the user saved for a grid (UserLayoutFile).</summary>
    Private Sub CustomizeField(ByVal view As GridView, ByVal table As CustomizeTable, ByVal userID As String, ByVal company As Integer)
        UserLayoutFile.Restore(view, Me.Name & "_" & table.ToString, userID, company)
    End Sub
    Private Sub CustomizeLayoutControl(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal table As CustomizeTable, ByVal userID As String, ByVal company As Integer)
        UserLayoutFile.Restore(layout, Me.Name & "_" & table.ToString, userID, company)
    End Sub

    ''' <summary>Quantities of the lines with the quantity decimals.</summary>
    Private Sub SetGoodsReceivingGridFormat(ByVal view As GridView)
        For Each col As DevExpress.XtraGrid.Columns.GridColumn In view.Columns
            If col.FieldName.EndsWith("Qty", StringComparison.OrdinalIgnoreCase) Then
                col.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                col.DisplayFormat.FormatString = FormatPatternFromQty
            End If
        Next
    End Sub

    ''' <summary>Runs the search of the list on the left (the search button).</summary>
    Private Sub PerformSearch(ByVal sender As Object, ByVal e As EventArgs)
        cmdSearch_Click(sender, e)
    End Sub

    ''' <summary>A name typed into the received-by lookup is added to its list (glkReceiveBy_ProcessNewValue).</summary>
    Private Sub GridLookUpEdit_ProcessNewValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)
        glkReceiveBy_ProcessNewValue(sender, e)
    End Sub
#End Region

End Class

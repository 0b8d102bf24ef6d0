' Gives the bill form's partial class the names its other pieces read, and maps most of them onto
' one global session value (g_DbConnection, g_CompanyID, g_CurrentUser, g_BaseCurrency) or one
' backing field, so the aliases cannot drift apart. The open bill's number, revision id and
' revision text each live in a single field (m_strTxnNo, m_intRevNo, m_strRevisionNo), and several
' properties read and write each one, so setting any alias changes what all the others return.
' Nested NotInheritable classes expose the same values under static names and hold constant table,
' column, status and message names. Small helpers finish it: resource lookup with a fallback, a
' keypress filter, a delete of one stored attachment, an attachment counter on a link, and
' restoring user layouts through UserLayoutFile.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' Members of the supplier bill screen that its pieces use and no piece declares: the names the
''' pieces give the connection, company, user and main window, the open bill's number and
''' revision, the kinds, statuses and column names of a bill and its lines, and the small helpers
''' its handlers call.
''' </summary>
Partial Public Class XtraFrmPurchaseBill

#Region "The one connection, company, user and main window under the names the pieces use"
    ''' <summary>
    ''' Reads g_DbConnection on every call instead of keeping its own copy, so a connection replaced
    ''' in the global is seen at once.
    ''' </summary>
    Private ReadOnly Property DBServer As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    ''' <summary>
    ''' COMPANY_CODE, goAppInfo.intCompanyID, p_Common_LoginInfo.CompanyID and
    ''' objGlobal.g_intApplicationType all return g_CompanyID, so they always agree.
    ''' </summary>
    Private ReadOnly Property COMPANY_CODE As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    ''' <summary>
    ''' The nesting lets code written as CommonClass.clsCommon.X compile; each shared property only
    ''' forwards to a global.
    ''' </summary>
    Private NotInheritable Class CommonClass
        Public NotInheritable Class clsCommon
            Public Shared ReadOnly Property g_DBsetting As DBsetting
                Get
                    Return g_DbConnection
                End Get
            End Property
            Public Shared ReadOnly Property g_iCompID As Integer
                Get
                    Return g_CompanyID
                End Get
            End Property
            Public Shared ReadOnly Property g_UserInfo As ClsUserManager
                Get
                    Return g_CurrentUser
                End Get
            End Property
            ''' <summary>The local currency a new bill starts in.</summary>
            Public Shared ReadOnly Property g_strCurrency As String
                Get
                    Return g_BaseCurrency
                End Get
            End Property
            ''' <summary>Edit mask of an amount: digits with the currency's decimals.</summary>
            Public Shared ReadOnly Property g_strAmountMask As String
                Get
                    ' The mask is "n" followed by g_CurrencyPlace, so with 2 currency places it
                    ' becomes "n2", a numeric mask with two decimals.
                    Return "n" & g_CurrencyPlace
                End Get
            End Property
        End Class
    End Class

    Private NotInheritable Class goAppInfo
        Public Shared ReadOnly Property intCompanyID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        Public Shared ReadOnly Property strLocalCurrCode As String
            Get
                Return g_BaseCurrency
            End Get
        End Property
    End Class

    ''' <summary>
    ''' goUser, p_Common_LoginInfo.UserInfo, objGlobal.g_dtMe and clsCommon.g_UserInfo all return
    ''' g_CurrentUser.
    ''' </summary>
    Private ReadOnly Property goUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    Private NotInheritable Class p_Common_LoginInfo
        Public Shared ReadOnly Property CompanyID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        Public Shared ReadOnly Property UserSetting As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        Public Shared ReadOnly Property UserInfo As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property
        ''' <summary>Applies the layout the user saved for a control (UserLayoutFile).</summary>
        Public Shared Sub LoadFormLayout(ByVal target As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
            ' Ignores the Boolean that Restore returns, so a control with no saved layout keeps
            ' its current one; RestoreOriginalLayout below is the variant that acts on a False
            ' result.
            UserLayoutFile.Restore(target, key, userID, company)
        End Sub
    End Class

    ''' <summary>The main window and the session under the names the pieces read through objGlobal.</summary>
    Private NotInheritable Class objGlobal
        Public Shared ReadOnly Property g_dtMe As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property
        ''' <summary>
        ''' Returns the company id, so the Load handler's SetGridLayout calls pass the company as
        ''' their company argument, and layouts are restored per user and company.
        ''' </summary>
        Public Shared ReadOnly Property g_intApplicationType As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        ''' <summary>
        ''' Returns the text unchanged, so the captions AddDynamicText sets show the label names
        ''' exactly as LoadCustomLabel supplied them.
        ''' </summary>
        Public Shared Function GetLocalizeText(ByVal text As String) As String
            Return text
        End Function
        Public Shared Sub XtraTabControlMain_CloseButtonClick(ByVal sender As Object, ByVal e As EventArgs)
            ' With no main window set, the call does nothing; otherwise the main window's tab
            ' close handler runs with this form as sender, as the Closing handler expects.
            If g_MainForm IsNot Nothing Then g_MainForm.XtraTabControlMain_CloseButtonClick(sender, e)
        End Sub
    End Class

    ''' <summary>A value as a quoted SQL literal.</summary>
    Private NotInheritable Class eStockInDB
        ''' <summary>
        ''' Whatever FixQuote returns for the value is wrapped as a Unicode SQL literal; for the
        ''' value abc, if FixQuote returns it unchanged, the result is N'abc'.
        ''' </summary>
        Public Shared Function SQLString(ByVal value As Object) As String
            Return "N'" & FixQuote(value) & "'"
        End Function
    End Class

    Private ReadOnly Property UsaIsoFullDateMask As String
        Get
            Return g_DateFormat
        End Get
    End Property
    ''' <summary>
    ''' Builds "N" plus g_DecimalPlace, a .NET numeric format string; with 3 places it gives "N3".
    ''' </summary>
    Private ReadOnly Property DATE_STRING_FORMAT As String
        Get
            Return "N" & g_DecimalPlace
        End Get
    End Property
    Private ReadOnly Property DECIMAL_2_STRING_FORMAT As String
        Get
            Return "N2"
        End Get
    End Property
    ''' <summary>
    ''' Follows the currency's decimals, while DECIMAL_2_STRING_FORMAT is fixed at two; with 2
    ''' currency places both give "N2".
    ''' </summary>
    Private ReadOnly Property MONEY_DECIMAL_STRING_FORMAT As String
        Get
            Return "N" & g_CurrencyPlace
        End Get
    End Property
#End Region

#Region "The open bill: one field each, under the names the pieces read"
    ''' <summary>Number of the open bill.</summary>
    Private Property m_TxnNo As String
        Get
            ' A null number reads as String.Empty, so callers can Trim or compare without a null
            ' check; g_PurBillTxnNo and m_BillNoInfo pass through this getter and keep the same
            ' rule.
            Return If(m_strTxnNo, String.Empty)
        End Get
        Set(ByVal value As String)
            m_strTxnNo = value
        End Set
    End Property
    Private Property g_PurBillTxnNo As String
        Get
            Return m_TxnNo
        End Get
        Set(ByVal value As String)
            m_TxnNo = value
        End Set
    End Property
    Private Property m_BillNoInfo As String
        Get
            Return m_TxnNo
        End Get
        Set(ByVal value As String)
            m_TxnNo = value
        End Set
    End Property
    ''' <summary>Revision id of the open bill; -1 when none is loaded.</summary>
    Private Property m_RevTxnNo As Integer
        Get
            ' m_RevTxnNo, RevisionNo, m_iRevTxnNo and m_intTxnNo all read m_intRevNo, so setting
            ' any of the three writable ones changes what all four return.
            Return m_intRevNo
        End Get
        Set(ByVal value As Integer)
            m_intRevNo = value
        End Set
    End Property
    Private Property RevisionNo As Integer
        Get
            Return m_intRevNo
        End Get
        Set(ByVal value As Integer)
            m_intRevNo = value
        End Set
    End Property
    Private Property m_iRevTxnNo As Integer
        Get
            Return m_intRevNo
        End Get
        Set(ByVal value As Integer)
            m_intRevNo = value
        End Set
    End Property
    ''' <summary>-1 for a new bill, which the save gives the active status.</summary>
    Private ReadOnly Property m_intTxnNo As Integer
        Get
            ' Being read-only, it changes only when one of the writable revision aliases is set.
            Return m_intRevNo
        End Get
    End Property
    ''' <summary>Revision number (text) of the open bill.</summary>
    Private Property m_RevisionNo As String
        Get
            ' A null revision reads as String.Empty; Revision and m_strDefaultRevNo pass through
            ' this getter, so all three return the same text.
            Return If(m_strRevisionNo, String.Empty)
        End Get
        Set(ByVal value As String)
            m_strRevisionNo = value
        End Set
    End Property
    Private Property Revision As String
        Get
            Return m_RevisionNo
        End Get
        Set(ByVal value As String)
            m_RevisionNo = value
        End Set
    End Property
    ''' <summary>The revision text a new bill sets (InitNewTransactionValue), where the load sets m_RevisionNo, the save Revision and the revision pick reads m_strRevisionNo.</summary>
    Private Property m_strDefaultRevNo As String
        Get
            Return m_RevisionNo
        End Get
        Set(ByVal value As String)
            m_RevisionNo = value
        End Set
    End Property
    ''' <summary>The bill's attachments.</summary>
    Private Property mdtAttachment As DataTable
        Get
            ' The table is created on first read, so callers get an empty table with no columns
            ' instead of Nothing; assigning Nothing makes the next read create a fresh one.
            If m_dtAttachment Is Nothing Then m_dtAttachment = New DataTable("attachment")
            Return m_dtAttachment
        End Get
        Set(ByVal value As DataTable)
            m_dtAttachment = value
        End Set
    End Property
    ''' <summary>The order or receipt a conversion starts from.</summary>
    Private Property gdtFromConvertToInfo As PurchaseModuleConvertToInfo
        Get
            ' Backed by objConvertToInfo, a field apart from m_InitData, which FromConvertToInfo
            ' and InitConvertFromData use, so setting one property does not change the other.
            Return objConvertToInfo
        End Get
        Set(ByVal value As PurchaseModuleConvertToInfo)
            objConvertToInfo = value
        End Set
    End Property
    ''' <summary>The advanced search's criteria.</summary>
    Private ReadOnly Property m_FormInformation As clsResultAdvancedSearchPurchase
        Get
            Return objResultAdvancedSearch
        End Get
    End Property
    ''' <summary>The same criteria, as the advanced search dialog and the search panel's clear name them.</summary>
    Private Property objResultAdvancedSearch As clsResultAdvancedSearchPurchase
        Get
            ' objResultAdvancedSearch, m_ResultAdvancedSearchPurchase and the read-only
            ' m_FormInformation all reach m_objAdvancedSearchResult, so criteria set under one
            ' name are seen under the others.
            Return m_objAdvancedSearchResult
        End Get
        Set(ByVal value As clsResultAdvancedSearchPurchase)
            m_objAdvancedSearchResult = value
        End Set
    End Property
    Private Property m_ResultAdvancedSearchPurchase As clsResultAdvancedSearchPurchase
        Get
            Return m_objAdvancedSearchResult
        End Get
        Set(ByVal value As clsResultAdvancedSearchPurchase)
            m_objAdvancedSearchResult = value
        End Set
    End Property
    ''' <summary>Header and lines of the open bill, the lists and lookups of the screen.</summary>
    Private Property m_dsPurchaseBillMaster As DataSet
        Get
            ' Creates an empty DataSet on first read, so callers never get Nothing, even before
            ' any bill is loaded.
            If dsMaster Is Nothing Then dsMaster = New DataSet
            Return dsMaster
        End Get
        Set(ByVal value As DataSet)
            dsMaster = value
        End Set
    End Property
    ''' <summary>
    ''' Starts as an empty DataSet, whereas mdsTxnList and mdsUOM stay Nothing until something
    ''' assigns them.
    ''' </summary>
    Private m_dsPurchaseBillList As New DataSet
    Private mdsTxnList As DataSet
    Private mdsUOM As DataSet
    Private ReadOnly Property dtListItemNo As DataSet
        Get
            ' Returns the detail DataSet object itself, so edits made through it show up in
            ' m_dsPurchaseBillDetail.HasChanges, which the Closing handler checks before
            ' prompting.
            Return m_dsPurchaseBillDetail
        End Get
    End Property
    ''' <summary>Where the lines' numbering continues from.</summary>
    Private m_dtDetailItemTemplate As Integer
    Private RepositoryItemGridLookUpSupplierList As DataSet
    Private RepositoryItemGridLookUpEditSearchSuppl As DataSet
    ''' <summary>The company's profile read when the lookups are filled.</summary>
    Private var_PAY_TO As String
#End Region

#Region "Kinds, statuses and names"
    Private Const NULL_RevisionNo As String = ""
    ''' <summary>
    ''' The status a new bill is saved with is clsPurchaseBill's Pending value.
    ''' </summary>
    Private Const STATUS_ACTIVE As String = clsPurchaseBill.PurchaseBillStatus.Pending
    ''' <summary>What the list on the left shows (cmbSearchBy): the search type the status list is filled for.</summary>
    Private Const ITEM_SEARCH_PO As String = clsPurchaseBill.PurchaseBillMaster.TABLE

    ''' <summary>
    ''' Some constants here repeat others: Returns takes ITEM_SEARCH_PO, which is the bill master
    ''' table name, so Returns and PUBILL hold the same text, and Confirm is the Completed status.
    ''' </summary>
    Private NotInheritable Class StockCardDB
        ''' <summary>Document type of a bill (load, void, confirm, revision and attachment checks).</summary>
        Public Const PUBILL As String = clsPurchaseBill.PurchaseBillMaster.TABLE
        Public Const Confirm As String = clsPurchaseBill.PurchaseBillStatus.Completed
        Public Const Revision As String = "Revision"
        Public Const Returns As String = ITEM_SEARCH_PO
        Public Const Account_Payable As String = "Account Payable"
        Public Const TxnNo As String = clsPurchaseBill.PurchaseBillMaster.TXN_NO
        Public Const RevTxnNo As String = clsPurchaseBill.PurchaseBillMaster.REV_TXN_NO
        Public Const DeliverToCode As String = "ShipTo"
        Public Const Inventory_IsStandardBill As String = "ShipToSameAsAbove"
        Public Const MoreDesc As String = "MoreDesc"
        Public Shared ReadOnly Property ALERT_NEGATIVE_SUPPLIER_STMT As String
            Get
                ' Each message is looked up through Msg on every read, so a missing resource shows
                ' its key, for example "ALERT_NEGATIVE_SUPPLIER_STMT".
                Return Msg("ALERT_NEGATIVE_SUPPLIER_STMT")
            End Get
        End Property
        Public Shared ReadOnly Property ALERT_NEGATIVE_SUPPLIER_STMT_EQUAL As String
            Get
                Return Msg("ALERT_NEGATIVE_SUPPLIER_STMT_EQUAL")
            End Get
        End Property
        Public Shared ReadOnly Property SO_ENTER_ITEM_CODE As String
            Get
                Return Msg("SO_ENTER_ITEM_CODE")
            End Get
        End Property
        Public Shared ReadOnly Property SO_ENTER_DESC As String
            Get
                Return Msg("SO_ENTER_DESC")
            End Get
        End Property
        Public Shared ReadOnly Property SO_PRICE_IS_ZERO As String
            Get
                Return Msg("SO_PRICE_IS_ZERO")
            End Get
        End Property
    End Class

    Private NotInheritable Class PreviligesCodeM
        Public Const StockCard_EditPurchaseBill As String = "EditPurchaseBill"
    End Class
    Private NotInheritable Class CustomTable
        ''' <summary>
        ''' The Load handler passes this name to InitCustomLabel, which loads the custom labels
        ''' stored under it and adds one hidden field per label.
        ''' </summary>
        Public Const PurchaseBillItemTable As String = "PurchaseBill"
    End Class
    ''' <summary>
    ''' These values are joined into layout keys: PurchaseModule, frmTransaction and
    ''' gvPurchaseRequisitionDetail give "PurchaseTransactiongv" for the line grid, and with
    ''' lycHeader plus Me.Name the header key is "PurchaseTransactionlycMain" followed by the form's
    ''' name.
    ''' </summary>
    Private NotInheritable Class ObjectName
        Public Const PurchaseModule As String = "Purchase"
        Public Const frmTransaction As String = "Transaction"
        Public Const gvPurchaseRequisitionDetail As String = "gv"
        Public Const lycHeader As String = "lycMain"
    End Class
    Private Const ACTIVITY_PURCHASE_BILL_GENERATION As String = "PurchaseBillList"

    ''' <summary>Tables and columns of the lines (PurchaseBillRevRel).</summary>
    Private Const TABLE_ITEM As String = clsPurchaseBill.PurchaseBillDetail.TABLE
    Private NotInheritable Class MasterTable
        Public NotInheritable Class XLTBDetail
            ''' <summary>
            ''' The column GiveNumberToEachMasterRow writes; COL_DTL_TXNNO and FLD_ITEM_SEQ_NO name
            ''' the same column.
            ''' </summary>
            Public Const RowNumber As String = "Lineno"
        End Class
    End Class
    ''' <summary>
    ''' Several constants share one column name (SuppInvoiceAmt, LineTotal, PurchaseOrderUOM, UOM,
    ''' PONO), so either name of a pair reaches the same column.
    ''' </summary>
    Private Const COL_DTL_TXNNO As String = "Lineno"
    Private Const COL_DTL_SUPP_PO As String = "PONO"
    Private Const COL_DTL_INV_NO As String = "GRNNO"
    Private Const COL_DTL_INV_AMOUNT As String = "SuppInvoiceAmt"
    Private Const COL_DTL_SUPP_INV_AMT As String = "SuppInvoiceAmt"
    Private Const COL_DTL_INV_DATE As String = "SuppInvoiceDate"
    Private Const COL_DTL_SUPP_INV_NO As String = "SuppInvoice"
    Private Const COL_DTL_SUPP_DO_NO As String = "DOCode"
    Private Const COL_DTL_LINE_TOTAL As String = "LineTotal"
    Private Const COL_LOCAL_LINE_TOTAL As String = "LocalLineTotal"
    Private Const COL_DTL_MOREDESC As String = "MoreDesc"
    Private Const COL_DTL_RESERVECOL1 As String = "ReserveCol1"
    Private Const COL_DTL_RESERVECOL2 As String = "ReserveCol2"
    Private Const COL_DTL_RESERVECOL3 As String = "ReserveCol3"
    Private Const COL_DTL_RESERVECOL4 As String = "ReserveCol4"
    Private Const COL_DTL_RESERVECOL5 As String = "ReserveCol5"
    Private Const FLD_ITEM_SEQ_NO As String = "Lineno"
    Private Const FLD_ITEM_CODE As String = "ItemCode"
    Private Const FLD_ITEM_NAME As String = "Description"
    Private Const FLD_SUP_ITEM_CODE As String = "SuppItemCode"
    Private Const FLD_QTY As String = "Qty"
    Private Const FLD_PRICE As String = "UnitCost"
    Private Const FLD_TOTAL_PRICE As String = "LineTotal"
    Private Const FLD_ITEM_UOM As String = "UOM"
    Private Const FLD_PURCHASE_UOM As String = "PurchaseOrderUOM"
    Private Const FLD_PURCHASE_UNIT_CODE As String = "PurchaseOrderUOM"
    Private Const FLD_PONO As String = "PONO"
    Private Const FLD_STOCK_ON_HAND As String = "QtyOnHand"
    Private Const FLD_ITEM_MIN_STOCK_UNIT As String = "ActualShipDate"
    Private Const FLD_ITEM_MAX_STOCK_UNIT As String = "SuppInvoiceDate"
    Private Const FLD_ITEM_CUST_STOCK_UNIT As String = "LocalUnitCost"
    Private Const _UnitMeasureCode As String = "UOM"
#End Region

#Region "Helpers the handlers call"
    Private Shared Function Msg(ByVal name As String) As String
        ' GetString returns Nothing for an unknown name, and If then falls back to the name; with
        ' no SO_PRICE_IS_ZERO resource, Msg("SO_PRICE_IS_ZERO") returns "SO_PRICE_IS_ZERO".
        Return If(My.Resources.ResourceManager.GetString(name), name)
    End Function

    ''' <summary>Only digits, one decimal point, a minus sign and editing keys reach an amount box.</summary>
    Private NotInheritable Class clsNumeric
        Public Shared Sub KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            ' Each key is judged on its own, without looking at the box's text; control keys such
            ' as Backspace and all digits pass unchanged.
            If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Return
            If e.KeyChar = "."c OrElse e.KeyChar = "-"c Then Return
            ' Any other key is swallowed by marking the event handled, so letters and spaces never
            ' reach the editor.
            e.Handled = True
        End Sub
    End Class

    ''' <summary>Removes an attachment stored for the bill.</summary>
    Private NotInheritable Class clsReTxn
        Public Shared Sub ChangeFileState(ByVal seqNo As Long)
            Dim dbset As DBsetting = g_DbConnection
            ' With no connection set, the call returns quietly and deletes nothing.
            If dbset Is Nothing Then Return
            Try
                dbset.OpenDB()
                Using cmd As New SqlClient.SqlCommand("DELETE FROM PurchaseBillAttachment WHERE SeqNo = @SeqNo", dbset.DBConnection)
                    ' The sequence number goes in as a parameter, not as text spliced into the
                    ' statement.
                    cmd.Parameters.AddWithValue("@SeqNo", seqNo)
                    cmd.ExecuteNonQuery()
                End Using
            Finally
                ' Runs even when the delete throws, so the connection is closed while the
                ' exception still reaches the caller.
                dbset.CloseDB()
            End Try
        End Sub
    End Class

    ''' <summary>Shows the number of attached files on the attachment link.</summary>
    Private Sub LoadAttachmentIcons(ByVal link As HyperLinkEdit, ByVal dt As DataTable)
        Dim n As Integer = 0
        ' A Nothing table counts as zero files and shows the plain caption.
        If dt IsNot Nothing Then
            For Each r As DataRow In dt.Rows
                ' Deleted rows remain in Rows until AcceptChanges, so they are skipped; three rows
                ' with one deleted shows "Attachment (2)".
                If r.RowState <> DataRowState.Deleted Then n += 1
            Next
        End If
        link.EditValue = If(n = 0, "Attachment", "Attachment (" & n & ")")
    End Sub

    ''' <summary>Applies the layout the user saved for a grid or layout control (UserLayoutFile).</summary>
    Private Sub SetGridLayout(ByVal target As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        ' Like LoadTableLayOut, this ignores whether a saved layout was found, so the control
        ' keeps its current layout when none exists.
        UserLayoutFile.Restore(target, key, userID, company)
    End Sub
    Private Sub LoadTableLayOut(ByVal view As GridView, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        UserLayoutFile.Restore(view, key, userID, company)
    End Sub
    ''' <summary>The list's layout as the user saved it, else its columns fitted to their text.</summary>
    Private Sub RestoreOriginalLayout(ByVal view As GridView, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        ' Restore returning False means nothing was applied, so the columns are fitted to their
        ' content instead.
        If Not UserLayoutFile.Restore(view, key, userID, company) Then view.BestFitColumns()
    End Sub

    ''' <summary>Refreshes the list on the left (the search button).</summary>
    Private Sub btnSearchSuppBill_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' The search button reuses cmdSearch_Click and passes on its own sender and arguments.
        cmdSearch_Click(sender, e)
    End Sub
#End Region

End Class

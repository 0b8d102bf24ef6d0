' Gives the supplier payment screen's partial pieces one shared set of members, most of them under
' several names each. The connection, company, user, currency and format properties all read the
' same globals on every call. The payment's number, revision, attachments, header dataset and
' search criteria each live in one backing field that several alias properties read and write, so
' setting any alias changes what every other alias returns. Constants fix the statuses, table
' names and column names that a payment, its lines and its supplier are read under. Small helpers
' count attachments onto a link, delete a stored attachment row, restore saved layouts through
' UserLayoutFile, and send list refreshes to the search button's handler.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' Members of the supplier payment screen that its pieces use and no piece declares: the names
''' the pieces give the connection, company, user and currency, the open payment's number and
''' revision, the statuses, tables and column names of a payment and its lines, and the small
''' helpers its handlers call.
''' </summary>
Partial Public Class XtraFrmPurchasePayment

#Region "The one connection, company, user and currency under the names the pieces use"
    ''' <summary>
    ''' Both connection names return the same g_DbConnection object, so a connection opened or
    ''' closed through one is the one the other reports.
    ''' </summary>
    Private ReadOnly Property eStockCardConnStr As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property gs_DBSetting As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>
    ''' gf_CompanyID, gn_CurComp and gsLanguage all return g_CompanyID, and strShopID returns it as
    ''' text; none keeps a copy, so each follows any later change to the global.
    ''' </summary>
    Private ReadOnly Property gf_CompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property gn_CurComp As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property gsLanguage As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property strShopID As String
        Get
            Return CStr(g_CompanyID)
        End Get
    End Property

    ''' <summary>
    ''' Both user names hand back the same g_CurrentUser instance on every read.
    ''' </summary>
    Private ReadOnly Property g_UserInfo As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property go_CurrentUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    ''' <summary>The local currency amounts are converted to.</summary>
    Private ReadOnly Property gc_strLocalCurrencyCode As String
        Get
            ' Read from g_BaseCurrency on each call; CurrentCultureName below returns the same
            ' value.
            Return g_BaseCurrency
        End Get
    End Property
    Private ReadOnly Property CurrentCultureName As String
        Get
            Return g_BaseCurrency
        End Get
    End Property

    ''' <summary>Captions of the custom fields: the label as stored.</summary>
    Private NotInheritable Class gcl
        Public Shared Function GetLocalizeText(ByVal text As String) As String
            ' The argument comes back unchanged, so a caption passed in is shown exactly as given.
            Return text
        End Function
    End Class

    Private ReadOnly Property NUMBER_MASK As String
        Get
            ' Both masks append g_CurrencyPlace to a .NET numeric format letter: with 2 places
            ' NUMBER_MASK is "n2" and gn_SystemFormatNumberCurrency is "N2", which group thousands
            ' and round to two decimals, so 1234.567 shows as 1,234.57.
            Return "n" & g_CurrencyPlace
        End Get
    End Property
    Private ReadOnly Property gn_SystemFormatNumberCurrency As String
        Get
            Return "N" & g_CurrencyPlace
        End Get
    End Property
    Private ReadOnly Property _FormatStringDateViewing As String
        Get
            ' Returned as stored in g_DateFormat, with no default when it is empty.
            Return g_DateFormat
        End Get
    End Property
    ''' <summary>Decimals payment amounts are compared at.</summary>
    Private ReadOnly Property pdAmount As Integer
        Get
            ' Uses the same g_CurrencyPlace as the masks, so amounts rounded to pdAmount places
            ' match the precision the amount boxes display.
            Return g_CurrencyPlace
        End Get
    End Property
#End Region

#Region "The open payment: one field each, under the names the pieces read"
    ''' <summary>Number of the open payment ("New" for a new one).</summary>
    Private Property m_ITEM_TXN_NO As String
        Get
            ' Never returns Nothing: an unset m_strTxnNo reads as an empty string, so callers can
            ' compare or concatenate without a null check, even after Nothing is assigned.
            Return If(m_strTxnNo, String.Empty)
        End Get
        Set(ByVal value As String)
            m_strTxnNo = value
        End Set
    End Property
    ''' <summary>
    ''' m_strPurchasePaymentNo and txnTxt both go through m_ITEM_TXN_NO, so they share its
    ''' empty-string rule, and writing any one of the three changes all of them.
    ''' </summary>
    Private Property m_strPurchasePaymentNo As String
        Get
            Return m_ITEM_TXN_NO
        End Get
        Set(ByVal value As String)
            m_ITEM_TXN_NO = value
        End Set
    End Property
    Private Property txnTxt As String
        Get
            Return m_ITEM_TXN_NO
        End Get
        Set(ByVal value As String)
            m_ITEM_TXN_NO = value
        End Set
    End Property
    ''' <summary>Revision id of the open payment; -1 when none is loaded.</summary>
    Private Property m_REV_TXN_NO As Integer
        Get
            ' m_REV_TXN_NO, m_intPurchasePaymentRevision, mRevisionNo and m_RowID all read and
            ' write m_lngTxnNo, so assigning through m_RowID also replaces the revision id the
            ' other three report.
            Return m_lngTxnNo
        End Get
        Set(ByVal value As Integer)
            m_lngTxnNo = value
        End Set
    End Property
    Private Property m_intPurchasePaymentRevision As Integer
        Get
            Return m_lngTxnNo
        End Get
        Set(ByVal value As Integer)
            m_lngTxnNo = value
        End Set
    End Property
    Private Property mRevisionNo As Integer
        Get
            Return m_lngTxnNo
        End Get
        Set(ByVal value As Integer)
            m_lngTxnNo = value
        End Set
    End Property
    Private Property m_RowID As Integer
        Get
            Return m_lngTxnNo
        End Get
        Set(ByVal value As Integer)
            m_lngTxnNo = value
        End Set
    End Property
    ''' <summary>Revision number (text) of the open payment.</summary>
    Private Property m_REV_NO As String
        Get
            ' Like the payment number, an unset revision text reads as empty rather than Nothing.
            Return If(m_strRevNo, String.Empty)
        End Get
        Set(ByVal value As String)
            m_strRevNo = value
        End Set
    End Property
    Private Property m_strLastRevision As String
        Get
            ' m_strLastRevision and m_strNewRevision both alias m_REV_NO, so a value written
            ' through either one is what both return.
            Return m_REV_NO
        End Get
        Set(ByVal value As String)
            m_REV_NO = value
        End Set
    End Property
    Private Property m_strNewRevision As String
        Get
            Return m_REV_NO
        End Get
        Set(ByVal value As String)
            m_REV_NO = value
        End Set
    End Property
    ''' <summary>Status of the open payment.</summary>
    Private Property m_TxnStatus As String
        Get
            ' No field stands behind the status: it is the txtStatus box's text, so it can only be
            ' read once the form's controls exist, and whatever the box holds is the status the
            ' pieces see.
            Return txtStatus.Text
        End Get
        Set(ByVal value As String)
            txtStatus.Text = value
        End Set
    End Property
    ''' <summary>The payment's attachments.</summary>
    Private Property dsAttachmentTable As DataTable
        Get
            ' On first read this creates an empty table named "Attachment" with no columns, so the
            ' property never returns Nothing.
            If m_dtAttachment Is Nothing Then m_dtAttachment = New DataTable("Attachment")
            Return m_dtAttachment
        End Get
        Set(ByVal value As DataTable)
            m_dtAttachment = value
        End Set
    End Property
    Private Property m_dsAttachmentList As DataTable
        Get
            ' Routed through dsAttachmentTable, so it gets the same creation on first read.
            Return dsAttachmentTable
        End Get
        Set(ByVal value As DataTable)
            dsAttachmentTable = value
        End Set
    End Property
    Private ReadOnly Property m_dsAttachment As DataTable
        Get
            ' Reads the field directly, so unlike the two properties above it returns Nothing
            ' until one of them has run.
            Return m_dtAttachment
        End Get
    End Property
    ''' <summary>The bill or order a conversion starts from.</summary>
    Private Property m_dsFromInfo As PurchaseModuleConvertToInfo
        Get
            Return m_ConvertToInfo
        End Get
        Set(ByVal value As PurchaseModuleConvertToInfo)
            m_ConvertToInfo = value
        End Set
    End Property
    ''' <summary>The advanced search's criteria.</summary>
    Private Property m_SearchResult As clsResultAdvancedSearchPurchase
        Get
            ' m_SearchResult writes the criteria and m_objCriteria only reads them; both hand out
            ' the same m_AdvancedSearchInfo object.
            Return m_AdvancedSearchInfo
        End Get
        Set(ByVal value As clsResultAdvancedSearchPurchase)
            m_AdvancedSearchInfo = value
        End Set
    End Property
    Private ReadOnly Property m_objCriteria As clsResultAdvancedSearchPurchase
        Get
            Return m_AdvancedSearchInfo
        End Get
    End Property
    ''' <summary>Header of the open payment, its address and the lists and lookups of the screen.</summary>
    Private Property m_dsPurchasePaymentMaster As DataSet
        Get
            Return m_dsPurchasePayment
        End Get
        Set(ByVal value As DataSet)
            m_dsPurchasePayment = value
        End Set
    End Property
    Private ReadOnly Property m_ShippingAddress As DataSet
        Get
            ' A read-only view of the header DataSet itself, so the address comes from whatever
            ' tables that dataset holds.
            Return m_dsPurchasePayment
        End Get
    End Property
    ''' <summary>
    ''' These two are created empty along with the form and so are never Nothing at first, unlike
    ''' m_dsLeft, m_dsAllSupplier and m_dsSearchSupplier, which stay Nothing until something assigns
    ''' them.
    ''' </summary>
    Private m_dsMasterSource As New DataSet
    Private m_dsPurchasePaymentList As New DataSet
    Private m_dsLeft As DataSet
    ''' <summary>
    ''' dsTxnList gives read-only access to the very same DataSet object as m_dsLeft.
    ''' </summary>
    Private ReadOnly Property dsTxnList As DataSet
        Get
            Return m_dsLeft
        End Get
    End Property
    Private m_dsAllSupplier As DataSet
    Private m_dsSearchSupplier As DataSet
    ''' <summary>The company's profile read when the lookups are filled.</summary>
    Private m_CompInfo As String
    ''' <summary>Amount last typed into the pay amount box.</summary>
    Private dblTxtPayAmtValue As Double
#End Region

#Region "Statuses and names"
    Private NotInheritable Class TxnType
        ''' <summary>Document type of a payment (load and void).</summary>
        Public Const PURCHASE_PAYMENT As String = "Purchase Payment"
    End Class
    Private NotInheritable Class TxnStatus
        ''' <summary>
        ''' The constant names and the stored values differ: [PARTIAL] is stored as "ACTIVE" and
        ''' COMPLETE as "CONFIRMED", so comparisons must use these constants rather than their
        ''' names. PARTIAL is bracketed because Partial is a VB keyword.
        ''' </summary>
        Public Const [PARTIAL] As String = "ACTIVE"
        Public Const COMPLETE As String = "CONFIRMED"
        Public Const VOID As String = "VOID"
    End Class
    ''' <summary>
    ''' STR_ACTIVE_S is defined from TxnStatus.[PARTIAL], so changing that constant changes both.
    ''' </summary>
    Private Const STR_ACTIVE_S As String = TxnStatus.[PARTIAL]
    Private Const STR_Revision_Index0 As String = ""
    Private NotInheritable Class TypeSupplierStatement
        ''' <summary>
        ''' Holds the same text as TxnType.PURCHASE_PAYMENT, but as a separate constant.
        ''' </summary>
        Public Const dcClose As String = "Purchase Payment"
    End Class
    Private NotInheritable Class SystemPrivilegesCode
        Public Const P0409 As String = "EditPurchasePayment"
    End Class

    ''' <summary>Tables of a payment and the lists.</summary>
    Private Const VIEW_PURCHASE_PAYMENT_LIST As String = "Master"
    Private Const VIEW_PURCHASE_PAYMENT_DETAIL As String = "Detail"
    ''' <summary>
    ''' The supplier list table is named the same as the SuppCode column, and the report's revision
    ''' field is the same column as TB_PURCHASE_PAYMENT_MASTER.REVISION_NO.
    ''' </summary>
    Private Const VIEW_SUPPLIER_LIST As String = "SuppCode"
    Private Const XtraFrmViewReport_FIELD_REVNO As String = "PurchasePaytRevisionNo"
    Private Const STR_PurchasePayment_Header As String = "PurchasePaymentHeader"
    Private Const STR_PurchasePayment_Detail As String = "PurchasePaymentDetail"
    Private Const STR_RowNum As String = "RowNum"

    ''' <summary>Columns of a payment's header (vw_tblpurchasepaytxn_revision_master).</summary>
    Private NotInheritable Class TB_PURCHASE_PAYMENT_MASTER
        ''' <summary>
        ''' Each constant maps a screen name to a view column, and several of them differ:
        ''' SUPP_ADDRESS reads BillTo, PAYMENT_TYPE reads PayTerm, PREV_PAY_AMOUNT reads LessCredit
        ''' and TOTAL_BILLAMOUNT reads DueAmount.
        ''' </summary>
        Public Const PURCHASE_PAY_NO As String = "PurchasePayNo"
        Public Const REVISION_NO As String = "PurchasePaytRevisionNo"
        Public Const PONO As String = "PONo"
        Public Const STATUS As String = "RecordStatus"
        Public Const TXN_DATE As String = "PurchasePaytTxnDate"
        Public Const RECORD_DATE As String = "ModDate"
        Public Const SUPP_CODE As String = "SuppCode"
        Public Const SUPP_ADDRESS As String = "BillTo"
        Public Const SUPP_ATTENTION_TO As String = "Contact"
        Public Const SUPP_TEL_NO As String = "TelNo"
        Public Const SUPP_FAX_NO As String = "FaxNo"
        Public Const CURRENCY As String = "Currency"
        Public Const PAYMENT_TYPE As String = "PayTerm"
        Public Const BANK_NAME As String = "BankName"
        Public Const CHEQUE_DD_NO As String = "ChequeNo"
        Public Const VOUCHER_NO As String = "VoucherNo"
        Public Const PAY_AMOUNT As String = "PaidAmount"
        Public Const PREV_PAY_AMOUNT As String = "LessCredit"
        Public Const BALANCE As String = "Balance"
        Public Const TOTAL_BILLAMOUNT As String = "DueAmount"
        Public Const REMARK As String = "remark"
        Public Const RESERVE_COL1 As String = "ReserveCol1"
        Public Const RESERVE_COL2 As String = "ReserveCol2"
        Public Const RESERVE_COL3 As String = "ReserveCol3"
        Public Const RESERVE_COL4 As String = "ReserveCol4"
        Public Const RESERVE_COL5 As String = "ReserveCol5"
        Public Const RESERVE_COL6 As String = "ReserveCol6"
        Public Const RESERVE_COL7 As String = "ReserveCol7"
        Public Const RESERVE_COL8 As String = "ReserveCol8"
        Public Const RESERVE_COL9 As String = "ReserveCol9"
        Public Const RESERVE_COL10 As String = "ReserveCol10"
        Public Const RESERVE_COL11 As String = "ReserveCol11"
        Public Const RESERVE_COL15 As String = "ReserveCol15"
    End Class
    Private NotInheritable Class TB_PURCHASE_PAYMENT_DETAIL
        ''' <summary>
        ''' TABLE_NAME equals VIEW_PURCHASE_PAYMENT_DETAIL ("Detail"), and INTER_REF_NO names each
        ''' line's PurchaseBillTxnNo column.
        ''' </summary>
        Public Const TABLE_NAME As String = VIEW_PURCHASE_PAYMENT_DETAIL
        Public Const INTER_REF_NO As String = "PurchaseBillTxnNo"
    End Class

    ''' <summary>Columns of the supplier read into the header.</summary>
    Private Const STR_Supplier As String = "SuppCode"
    ''' <summary>
    ''' Some supplier columns differ from the header's: the contact is AttentionTo here but Contact
    ''' in the header, and the payment type is PaymentType here but PayTerm there.
    ''' </summary>
    Private Const STR_ContactPerson As String = "AttentionTo"
    Private Const STR_SupplierTelNo As String = "TelNo"
    Private Const STR_SupplierFaxNo As String = "FaxNo"
    Private Const STR_Currency As String = "Currency"
    Private Const STR_PAYMENT_TYPE As String = "PaymentType"
    ''' <summary>
    ''' Address parts and the ship-to parts are separate columns here, while the header holds the
    ''' address in its single BillTo column.
    ''' </summary>
    Private Const STR_Address1 As String = "Address1"
    Private Const STR_Address2 As String = "Address2"
    Private Const STR_Address3 As String = "Address3"
    Private Const STR_Address4 As String = "Address4"
    Private Const STR_CITY As String = "City"
    Private Const STR_STATE As String = "State"
    Private Const STR_POSTCODE As String = "PostCode"
    Private Const STR_COUNTRY As String = "Country"
    Private Const STR_SHIPTO_ADDRESS1 As String = "ShipToAddress1"
    Private Const STR_SHIPTO_ADDRESS2 As String = "ShipToAddress2"
    Private Const STR_SHIPTO_ADDRESS3 As String = "ShipToAddress3"
    Private Const STR_SHIPTO_ADDRESS4 As String = "ShipToAddress4"
    Private Const STR_SHIPTO_BuildingName As String = "ShipToBuildingName"
    Private Const STR_SHIPTO_AREA As String = "ShipToArea"
    Private Const STR_SHIPTO_City As String = "ShipToCity"
    Private Const STR_SHIPTO_State As String = "ShipToState"
    Private Const STR_SHIPTO_POSTCODE As String = "ShipToPostCode"
    Private Const STR_SHIPTO_Country As String = "ShipToCountry"
#End Region

#Region "Helpers the handlers call"
    ''' <summary>Text of a numbered string (hidden in the program; the number stands as its text).</summary>
    Private Shared Function L(ByVal key As String) As String
        ' Returns the key unchanged, so every text built with L shows its key.
        Return key
    End Function

    ''' <summary>Shows the number of attached files on the attachment link.</summary>
    Private Sub SetAttachmentLink(ByVal link As HyperLinkEdit, ByVal dt As DataTable)
        ' Only rows not marked Deleted are counted, and a Nothing table counts as zero. For
        ' example, three rows with one deleted give "Attachment (2)", while no rows give plain
        ' "Attachment".
        Dim n As Integer = 0
        If dt IsNot Nothing Then
            For Each r As DataRow In dt.Rows
                If r.RowState <> DataRowState.Deleted Then n += 1
            Next
        End If
        link.EditValue = If(n = 0, "Attachment", "Attachment (" & n & ")")
    End Sub
    Private Sub ShowAttachmentList(ByVal link As HyperLinkEdit, ByVal dt As DataTable)
        ' Does nothing beyond refreshing the link text through SetAttachmentLink.
        SetAttachmentLink(link, dt)
    End Sub

    ''' <summary>Removes an attachment stored for the payment.</summary>
    Private Sub DeleteAttachmentFile(ByVal attachID As Long)
        Dim dbset As DBsetting = g_DbConnection
        ' With no connection, nothing is deleted and no error is raised.
        If dbset Is Nothing Then Return
        Try
            ' CloseDB runs in Finally, so the connection is closed even when the delete throws;
            ' the exception still reaches the caller.
            dbset.OpenDB()
            Using cmd As New SqlClient.SqlCommand("DELETE FROM tblPurchasePayPTxn_revision_attachment WHERE PurchasePayAttachID = @AttachID", dbset.DBConnection)
                ' The id is passed as a command parameter rather than written into the SQL text.
                cmd.Parameters.AddWithValue("@AttachID", attachID)
                cmd.ExecuteNonQuery()
            End Using
        Finally
            dbset.CloseDB()
        End Try
    End Sub

    ''' <summary>Applies the layout the user saved for a grid, layout control or panel (UserLayoutFile).</summary>
    Private Sub LoadGridLayout(ByVal view As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        ' Each layout helper passes its object, key, user and company unchanged to
        ' UserLayoutFile.Restore.
        UserLayoutFile.Restore(view, key, userID, company)
    End Sub
    Private Sub LoadFormLayout(ByVal layout As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        UserLayoutFile.Restore(layout, key, userID, company)
    End Sub
    Private Sub RestoreDockPanel(ByVal panel As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        UserLayoutFile.Restore(panel, key, userID, company)
    End Sub
    Private Sub LoadMultiLanguages(ByVal view As GridView, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        UserLayoutFile.Restore(view, key, userID, company)
    End Sub
    Private Sub ShowGridPreference(ByVal view As GridView, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        ' Only this helper uses Restore's Boolean result: when it returns False, the columns are
        ' best-fit instead, so a user with no saved layout still gets sized columns.
        If Not UserLayoutFile.Restore(view, key, userID, company) Then view.BestFitColumns()
    End Sub

    ''' <summary>Refreshes the list on the left (the search button).</summary>
    Private Sub FillTxnList(ByVal sender As Object, ByVal e As EventArgs)
        ' Both handlers simply run cmdSearch_Click with their own sender and e, so the list on the
        ' left reloads by the same path as the search button.
        cmdSearch_Click(sender, e)
    End Sub
    Private Sub cboStatus_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        cmdSearch_Click(sender, e)
    End Sub
#End Region

End Class

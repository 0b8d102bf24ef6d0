' Maps the many names that the receive-payment screen's pieces use onto a few shared values.
' Connection, company, user, currency, decimal places and date format each come from one global.
' The open payment's number, revision number, revision text and attachments each live in one
' backing field, so a write through any alias changes what every alias returns. Constants name the
' grid columns, tables, statuses and resource keys that the handlers read and write. Small helpers
' forward to the screen's handlers or to the layout and attachment routines.
Imports DevExpress.XtraEditors

''' <summary>
''' Members of the receive-payment screen that its pieces use and no piece declares: the names the
''' pieces give the connection, company and user, the open payment under the names each piece
''' reads it by, the column, table, status and search names of its data, and the helpers its
''' handlers call.
''' </summary>
Partial Public Class XtraFrmSalesReceivePayment

#Region "The one connection, company and user under the names the pieces use"
    ''' <summary>
    ''' All four connection names return g_DbConnection on every read. Nothing is cached, so a
    ''' change to the global shows through each name at once.
    ''' </summary>
    Private ReadOnly Property m_MasterDB As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property g_DefDBSetting As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property gclsLogin As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    ''' <summary>The connection the on-hold check and its payment object are given.</summary>
    Private ReadOnly Property g_CompanyName As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    ''' <summary>
    ''' These four integer names all return g_CompanyID on each read.
    ''' </summary>
    Private ReadOnly Property m_intCompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property SystemCompanyId As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property intAccountTypePK As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property g_strCompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    ''' <summary>
    ''' Both user names return the same g_CurrentUser.
    ''' </summary>
    Private ReadOnly Property SystemUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property CurrUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    ''' <summary>The local (home) currency.</summary>
    Private ReadOnly Property SystemCurrency As String
        Get
            Return g_BaseCurrency
        End Get
    End Property
    ''' <summary>
    ''' Gives the same base currency as SystemCurrency.
    ''' </summary>
    Private ReadOnly Property m_strStockCurrency As String
        Get
            Return g_BaseCurrency
        End Get
    End Property
    ''' <summary>
    ''' The decimal places that both amount formats below are built from.
    ''' </summary>
    Private ReadOnly Property SystemRoundedDigit As Integer
        Get
            Return g_CurrencyPlace
        End Get
    End Property
    ''' <summary>Display formats and edit mask of the amounts and dates.</summary>
    Private ReadOnly Property m_str_Default_CurrencyFormat As String
        Get
            ' Builds a .NET numeric format from the decimal places. With g_CurrencyPlace of 2 this
            ' gives "N2", so 1234.5 shows as 1,234.50 under group-separator culture rules.
            Return "N" & g_CurrencyPlace
        End Get
    End Property
    Private ReadOnly Property g_strAmountMask As String
        Get
            ' Uses the same digit count as the display format but a lowercase letter. With 2
            ' places it gives "n2".
            Return "n" & g_CurrencyPlace
        End Get
    End Property
    Private ReadOnly Property str_Default_DateFormat As String
        Get
            Return g_DateFormat
        End Get
    End Property
    ''' <summary>
    ''' ClearReserveColValue formats today's date with this name, so the reserve date shows in
    ''' g_DateFormat.
    ''' </summary>
    Private ReadOnly Property PI_SHORT_DATE_FORMAT As String
        Get
            Return g_DateFormat
        End Get
    End Property
    ''' <summary>The session as the pieces read it through gSession.</summary>
    Private NotInheritable Class gSession
        ''' <summary>
        ''' Shared members let code read gSession.ConnectionString and the others without creating
        ''' an instance. They return the same globals as the form's own aliases.
        ''' </summary>
        Public Shared ReadOnly Property ConnectionString As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        Public Shared ReadOnly Property Companyid As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        Public Shared ReadOnly Property UserInfo As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property
        ''' <summary>Shows the number of attachments in the attachment link.</summary>
        Public Shared Sub BindAttchment(ByVal edit As HyperLinkEdit, ByVal dt As DataTable)
            PopulateAttachmentHyperLink(edit, dt)
        End Sub
        ''' <summary>Restores a dock panel's layout saved for the user.</summary>
        Public Shared Sub RestoreFromRegistry(ByVal panel As Object, ByVal formName As String, ByVal userID As String, ByVal company As Integer)
            ' The form name is passed as given, while DevExpressMisc.ApplyLayout adds a prefix to
            ' its key.
            UserLayoutFile.Restore(panel, formName, userID, company)
        End Sub
    End Class
    Private NotInheritable Class DevExpressMisc
        ''' <summary>Restores the user's saved layout of a grid.</summary>
        Public Shared Sub ApplyLayout(ByVal view As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
            ' The key gets the form's name as a prefix. For example, key "gv" is restored as
            ' "XtraFrmSalesReceivePayment.gv", while LoadColor passes its key unchanged.
            UserLayoutFile.Restore(view, "XtraFrmSalesReceivePayment." & key, userID, company)
        End Sub
    End Class
    ''' <summary>The customer screen's editing mode for a new customer, and a layout key.</summary>
    Private NotInheritable Class SysTableMode
        ''' <summary>
        ''' Any comparison with SysTableMode.Normal compares against the text "Add".
        ''' </summary>
        Public Const Normal As String = "Add"
    End Class
    Private NotInheritable Class g_objLocalize
        Public Shared Function GetLocalizeText(ByVal text As String) As String
            ' The text comes back unchanged. For example, GetLocalizeText(ResString.str_PaidAmt)
            ' yields "str_PaidAmt".
            Return text
        End Function
    End Class
#End Region

#Region "The open payment under the names the pieces read it by"
    Private Property g_strTxnNo As String
        Get
            ' Never returns Nothing. An unset or Nothing number reads back as an empty string, so
            ' callers can compare or Trim it without a null check.
            Return If(m_TxnNo, String.Empty)
        End Get
        Set(ByVal value As String)
            m_TxnNo = value
        End Set
    End Property
    ''' <summary>
    ''' This name and m_strReceivePayNo both route through g_strTxnNo. They share its null-to-empty
    ''' reading and store into m_TxnNo, so writing any one of the three changes all three.
    ''' </summary>
    Private Property strPreTxnNo As String
        Get
            Return g_strTxnNo
        End Get
        Set(ByVal value As String)
            g_strTxnNo = value
        End Set
    End Property
    Private Property m_strReceivePayNo As String
        Get
            Return g_strTxnNo
        End Get
        Set(ByVal value As String)
            g_strTxnNo = value
        End Set
    End Property
    ''' <summary>
    ''' These three revision-number names read and write m_RevTxnNo directly, so they always agree.
    ''' </summary>
    Private Property g_intRevTxnNo As Integer
        Get
            Return m_RevTxnNo
        End Get
        Set(ByVal value As Integer)
            m_RevTxnNo = value
        End Set
    End Property
    Private Property intPreRevTxnNo As Integer
        Get
            Return m_RevTxnNo
        End Get
        Set(ByVal value As Integer)
            m_RevTxnNo = value
        End Set
    End Property
    Private Property m_intRevTxnNo As Integer
        Get
            Return m_RevTxnNo
        End Get
        Set(ByVal value As Integer)
            m_RevTxnNo = value
        End Set
    End Property
    ''' <summary>The revision text as loaded; a changed text saves a new revision.</summary>
    Private Property g_strRevisionNo As String
        Get
            ' Nothing reads back as an empty string here too, the same as the transaction number.
            Return If(m_RevisionNo, String.Empty)
        End Get
        Set(ByVal value As String)
            m_RevisionNo = value
        End Set
    End Property
    ''' <summary>
    ''' strPreRevisionNo and m_strRevision go through g_strRevisionNo, so all three share
    ''' m_RevisionNo.
    ''' </summary>
    Private Property strPreRevisionNo As String
        Get
            Return g_strRevisionNo
        End Get
        Set(ByVal value As String)
            g_strRevisionNo = value
        End Set
    End Property
    Private Property m_strRevision As String
        Get
            Return g_strRevisionNo
        End Get
        Set(ByVal value As String)
            g_strRevisionNo = value
        End Set
    End Property
    ''' <summary>The attachments of the open payment.</summary>
    Private Property m_AttachmentDB As DataTable
        Get
            ' The first read with nothing stored creates an empty table with no columns and keeps
            ' it. Later reads return that same instance. After a Nothing is assigned, the next
            ' read makes a fresh empty table.
            If m_Attachments Is Nothing Then m_Attachments = New DataTable
            Return m_Attachments
        End Get
        Set(ByVal value As DataTable)
            m_Attachments = value
        End Set
    End Property
    ''' <summary>
    ''' Both names go through m_AttachmentDB and get its lazy creation. They return the same table
    ''' reference, not copies, so assigning through any of the three replaces what all three return.
    ''' </summary>
    Private Property m_dsSalesRecPayTxnAttLinks As DataTable
        Get
            Return m_AttachmentDB
        End Get
        Set(ByVal value As DataTable)
            m_AttachmentDB = value
        End Set
    End Property
    Private Property m_tmpdtOrgAttachment As DataTable
        Get
            Return m_AttachmentDB
        End Get
        Set(ByVal value As DataTable)
            m_AttachmentDB = value
        End Set
    End Property
    ''' <summary>The payment's header, its lines, the list panel and the search results.</summary>
    Private m_dsSalesReceivePayMaster As New DataSet
    ''' <summary>
    ''' Read-only as a name, but it returns whatever m_dsSalesReceivePayMaster currently holds. If
    ''' the field is reassigned, the property follows.
    ''' </summary>
    Private ReadOnly Property dsSalesReceivePayment As DataSet
        Get
            Return m_dsSalesReceivePayMaster
        End Get
    End Property
    Private m_dsSalesReceivePay As New DataSet
    Private ReadOnly Property dsMain As DataSet
        Get
            Return m_dsSalesReceivePay
        End Get
    End Property
    ''' <summary>
    ''' Has no initializer, unlike the two data sets above, so it is Nothing until assigned.
    ''' </summary>
    Private m_dsSearch As DataSet
    ''' <summary>Customer lookups of the header and of the lines.</summary>
    Private m_CustomerLookupData As DataSet
    Private m_CustomerLookupDataForDetail As DataSet
    Private m_blnIncludeInactive As DataSet
    ''' <summary>Line numbering of the loaded lines.</summary>
    Private m_strDtlOrdListOrder As Integer
#End Region

#Region "Names of the data and the screen's texts"
    Private Const NEWFLAG As String = "NEW"
    Private Const GRID_HEADERINFO_TXT As String = "Attachment"
    Private Const gc_NormalTxnCode As String = "Normal"
    Private Const gc_TableSalesReceivePayDetail As String = "SalesReceivePayDetail"
    ''' <summary>
    ''' The table name used for the list panel's results.
    ''' </summary>
    Private Const gc_TableSalesRecevePayList As String = "TABLE"
    Private Const gs_CUSTOMERCODE As String = "Customer"
    ''' <summary>
    ''' gs_STATUS_NORMAL and gc_NormalTxnCode hold the same text "Normal".
    ''' </summary>
    Private Const gs_STATUS_NORMAL As String = "Normal"
    Private Const gs_STATUS_FULLY_PAID As String = "Fully Paid"
    Private Const gs_STATUS_CANCELLED As String = "Cancelled"

    ''' <summary>Columns of the header and attachment rows and of the customer's details.</summary>
    Private Const COL_TXNNO As String = "txnno"
    Private Const COL_REVISIONNO As String = "RevTxnNo"
    Private Const COL_RUNNING As String = "RowNo"
    Private Const COL_ATT_SESSIONID As String = "AttachID"
    Private Const COL_MOBILE As String = "phone_no_1_contact"
    Private Const COL_FAXNO As String = "fax_no_1_contact"
    Private Const COL_ATTENTION As String = "contact_person"
    Private Const TPLSMCUS_UDF As String = "reserve_col"
    Private Const TPLCUS_ADDR1 As String = "Address1"
    Private Const TPLCUS_ADDR2 As String = "Address2"
    Private Const TPLCUS_ADDR3 As String = "Address3"
    Private Const TPLCUS_ADDR4 As String = "Address4"
    Private Const TPLCUS_TOWN As String = "City"
    Private Const TPLCUS_POSTCODE As String = "PostCode"
    Private Const TPLCUS_STATE As String = "State"
    Private Const TPLCUS_COUNTRY As String = "Country"
    Private Const TPLCUS_CURRENCY As String = "Currency"
    Private NotInheritable Class ColumnName
        ''' <summary>
        ''' Cal_Receive_Amount and CalculateNetAmount use these names as grid column field names.
        ''' They write CHECK_BOX and WRITE_OFF_AMOUNT and read the other four.
        ''' </summary>
        Public Const ADJUSTMENTCOST As String = "ADJUSTMENTCOST"
        Public Const CHECK_BOX As String = "CHECK_BOX"
        Public Const TOTAL_CUSTOMER_AMOUNT As String = "TOTAL_CUSTOMER_AMOUNT"
        Public Const TOTAL_DEPOSIT As String = "TOTAL_DEPOSIT"
        Public Const TOTAL_PAID_AMOUNT As String = "TOTAL_PAID_AMOUNT"
        Public Const WRITE_OFF_AMOUNT As String = "WRITE_OFF_AMOUNT"
    End Class
    Private NotInheritable Class ResString
        ''' <summary>
        ''' Each value is the constant's own name, except str_MtnLine_AddNewCustomerOption, which
        ''' takes Common.gEntity. As a Const, that value must itself be a compile-time constant.
        ''' </summary>
        Public Const Msg_NoSIandRIExists As String = "Msg_NoSIandRIExists"
        Public Const str_CustomerCode As String = "str_CustomerCode"
        Public Const str_GrossTotal As String = "str_GrossTotal"
        Public Const str_LineNo As String = "str_LineNo"
        Public Const str_MtnLine_AddNewCustomerOption As String = Common.gEntity
        Public Const str_NumIssued As String = "str_NumIssued"
        Public Const str_PaidAmt As String = "str_PaidAmt"
        Public Const str_PayOption As String = "str_PayOption"
        Public Const str_PendingAmt As String = "str_PendingAmt"
        Public Const str_ProductCode As String = "str_ProductCode"
        Public Const str_ReceiveAmount As String = "str_ReceiveAmount"
        Public Const str_SKU As String = "str_SKU"
        Public Const str_TxnIdentifier As String = "str_TxnIdentifier"
        Public Const str_TxnRefDateTime As String = "str_TxnRefDateTime"
        Public Const str_TxnRefNum As String = "str_TxnRefNum"
    End Class
#End Region

#Region "Helpers the handlers call"
    ''' <summary>The search panel's search (as the search button).</summary>
    Private Sub ShowTransaction(ByVal sender As Object, ByVal e As EventArgs)
        ' Passes the same sender and arguments, so the panel search does exactly what the search
        ' button does.
        btnSearch_Click(sender, e)
    End Sub
    ''' <summary>The pay-type and bank boxes add a value the user types (Add_Pay_Type, Add_Bank_Name).</summary>
    Private Sub glkPayType_ProcessNewValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)
        ' ClearCustomerInfo removes and re-adds this handler and the bank one around resetting the
        ' edit style, so each box keeps one subscription.
        Add_Pay_Type(sender, e)
    End Sub
    Private Sub glkBankName_ProcessNewValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)
        Add_Bank_Name(sender, e)
    End Sub
    ''' <summary>Shows the number of attachments in the attachment link.</summary>
    Private Sub BindAttLinksBindingSource(ByVal edit As HyperLinkEdit, ByVal dt As DataTable)
        PopulateAttachmentHyperLink(edit, dt)
    End Sub
    ''' <summary>Removes an attachment of the open payment.</summary>
    Private Sub DeleteAttachment(ByVal attachID As Long)
        ' The info is filled from the current m_RevTxnNo and g_CompanyID. The attachment is
        ' therefore removed under whatever payment revision is open at the time of the call.
        Dim info As New RemoveAttachmentInfo
        info.intAttachID = attachID
        info.intRevTxnNo = m_RevTxnNo
        info.intCompanyID = g_CompanyID
        ' Call New creates a clsNewSalesReceivePayment on the shared connection just for this call
        ' and keeps no reference to it.
        Call New clsNewSalesReceivePayment(g_DbConnection).RemoveTxnAttachment(info)
    End Sub
    ''' <summary>Restores the user's saved grid layouts (column colours) and layout (custom field colours).</summary>
    Private Sub LoadColor(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        ' The key is passed unchanged, with no form-name prefix, unlike
        ' DevExpressMisc.ApplyLayout.
        UserLayoutFile.Restore(view, key, userID, company)
    End Sub
    Private Sub ApplyCustomControlColor(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        UserLayoutFile.Restore(layout, key, userID, company)
    End Sub
    ''' <summary>Lets only digits, one decimal point and control keys into an amount box.</summary>
    Private Sub NumberValidationKeyPressHandler(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' Backspace and other control keys, and any digit, pass straight through.
        If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Exit Sub
        ' A period passes only while the box text has none. For example, "12" accepts ".", but
        ' "12.5" refuses a second one.
        If e.KeyChar = "."c AndAlso Not CType(sender, Control).Text.Contains(".") Then Exit Sub
        ' Marking the key handled discards it, so minus signs, commas and letters never reach the
        ' box.
        e.Handled = True
    End Sub
#End Region

End Class

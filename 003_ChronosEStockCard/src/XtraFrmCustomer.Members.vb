Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

' What the customer form's pieces read and nobody declared: the names they give the row, list
' and mode they edit, the item-sell table and the helpers they call.
Partial Public Class XtraFrmCustomer

    ''' <summary>The value the shipping address flag is stored with when it is ticked.</summary>
    Private Const CHECKED As String = "Yes"

    ''' <summary>The name of the customer's item-sell table.</summary>
    Private Const strItemSellTable As String = "ItemSell"

    ''' <summary>The custom-field table of each screen.</summary>
    Private NotInheritable Class enumCustomInfoModule
        Public Const Customer As String = "CUSTOMER_SETUP"
    End Class

    ''' <summary>The customer's item-sell prices as the picker edits them.</summary>
    Private tmpItemSellds As New DataSet

    ''' <summary>The customer details the last lookup returned.</summary>
    Private eDtsLookup As DataSet

    Private m_dsView As DataSet

    ''' <summary>The database the form works on.</summary>
    Private ReadOnly Property m_eStock As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    Private m_EobjInfo As DataRow

    ''' <summary>
    ''' The customer being edited (FocusedRow, a row of the customer list) under the names the lookup and
    ''' the save use: the customer's row of tbCustomer, read once by the list row's customer_id.
    ''' </summary>
    Private ReadOnly Property EobjInfo As DataRow
        Get
            If m_EobjInfo Is Nothing AndAlso OriginalDr IsNot Nothing Then
                Dim detail As DataSet = LookupCustomerDetail(m_eStock, CInt(OriginalDr(clsCustomer.Column.RUN_NO)))
                If detail.Tables(0).Rows.Count > 0 Then m_EobjInfo = detail.Tables(0).Rows(0)
            End If
            Return m_EobjInfo
        End Get
    End Property

    ''' <summary>
    ''' The customer's row in the list (FocusedRow, a row of the active or the void list) that the save
    ''' writes the saved values into and loads into the list (SaveCurPos).
    ''' </summary>
    Private ReadOnly Property CurPosDr As DataRow
        Get
            Return OriginalDr
        End Get
    End Property

    ''' <summary>The customer list (OriginalDs) the save mirrors its result into.</summary>
    Private ReadOnly Property dsCust As DataSet
        Get
            Return ds
        End Get
    End Property

    ''' <summary>The customer writer (the save's name for Cust).</summary>
    Private ReadOnly Property objCustomerOp As clsCustomer
        Get
            Return Cust
        End Get
    End Property

    ''' <summary>
    ''' The editing mode (TableMode) as the save reads it: Add or Edit; reusing a void customer
    ''' saves it as an edit, a copy is saved as a new customer.
    ''' </summary>
    Private ReadOnly Property tbState As String
        Get
            If m_mode = "Reuse" Then Return "Edit"
            If m_mode = "Copy" Then Return "Add"
            Return m_mode
        End Get
    End Property

    ''' <summary>The editing mode (TableMode) as InitializeData reads it.</summary>
    Private ReadOnly Property EstrFromWhere As String
        Get
            Select Case m_mode
                Case "Edit" : Return "Modify"
                Case "Copy" : Return "NewVoucher"
                Case "Reuse" : Return "ReUse"
                Case Else : Return "New"
            End Select
        End Get
    End Property

    ''' <summary>
    ''' The item-sell prices stored for the customer being edited: item, code, description, unit and
    ''' price, in the table strItemSellTable. A new customer has none (the list's New hands over the
    ''' row its last Modify or Copy picked).
    ''' </summary>
    Private ReadOnly Property dsView As DataSet
        Get
            If m_dsView Is Nothing Then
                m_dsView = New DataSet
                If OriginalDr IsNot Nothing AndAlso EstrFromWhere <> "New" Then
                    Using cmd As New SqlCommand("SELECT c.intItemID, i.strItemCode AS StrItemCode, i.strItemDesc AS StrItemDesc, c.ItemUOM AS uom, u.strUOMCode AS StrUOM, c.LocalItemPrice " & _
                                                "FROM CustomerItemInfo c LEFT JOIN ITEM_MASTER_INFO i ON i.intItemId = c.intItemID LEFT JOIN tbUOM u ON u.intUOMID = c.ItemUOM " & _
                                                "WHERE c.intCustID = @CustID AND c.intCompanyID = @CompanyID")
                        cmd.Parameters.AddWithValue("@CustID", OriginalDr(clsCustomer.Column.RUN_NO))
                        cmd.Parameters.AddWithValue("@CompanyID", g_CompanyID)
                        m_eStock.OpenDB()
                        cmd.Connection = m_eStock.DBConnection
                        Using da As New SqlDataAdapter(cmd)
                            da.Fill(m_dsView, strItemSellTable)
                        End Using
                        m_eStock.CloseDB()
                    End Using
                End If
            End If
            Return m_dsView
        End Get
    End Property

    ''' <summary>The checks before saving (ShowMessage_Load): -1 stops the save.</summary>
    Private Function FindLoop() As Integer
        Return ShowMessage_Load()
    End Function

    ''' <summary>A salesperson typed into the lookup is added to its list.</summary>
    Private Sub AddSalesInChargeOnFly(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)
        glkSalesPerson_ProcessNewValue(sender, e)
    End Sub

    ''' <summary>Phone and fax numbers take digits only (and control keys such as Backspace).</summary>
    Private Sub PhoneFaxNumber_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

    ''' <summary>Shows a date editor in the program's date format, keeping its value.</summary>
    Private Sub EditDateByLangID(ByVal value As DateTime, ByVal editor As DateEdit)
        editor.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        editor.Properties.DisplayFormat.FormatString = g_DateFormat
        editor.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        editor.Properties.EditFormat.FormatString = g_DateFormat
        If editor.EditValue IsNot Nothing Then editor.DateTime = value
    End Sub

    ''' <summary>A hint shown by the checks (titles in titles) goes away when the user enters any editor.</summary>
    Private Sub HookEventToControl(ByVal parent As Control, ByVal titles As ArrayList)
        For Each c As Control In parent.Controls
            If TypeOf c Is BaseEdit Then
                AddHandler c.Enter, AddressOf HideHint
            Else
                HookEventToControl(c, titles)
            End If
        Next
    End Sub

    ''' <summary>A hint goes away when the user turns to another tab.</summary>
    Private Sub HookEventToTabControl()
        AddHandler XtraTabControl1.SelectedPageChanged, AddressOf HideHint
    End Sub

    Private Sub HideHint(ByVal sender As Object, ByVal e As EventArgs)
        ToolTipCustomer.HideHint()
    End Sub

    ''' <summary>Only administrators change the layout of the custom fields.</summary>
    Private Function checkAccessRight(ByVal user As ClsUserManager) As Boolean
        Return user IsNot Nothing AndAlso user.IsAdministratorGroup(user.UserID)
    End Function

    Private Sub saveCustomizedLayout(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal companyID As Integer)
        MasterDataLayout.Save(layout, key, userID, companyID)
    End Sub

    ''' <summary>Puts back the user's layout; False when none was kept.</summary>
    Private Function loadCustomizedLayout(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal companyID As Integer) As Boolean
        Return MasterDataLayout.Load(layout, key, userID, companyID)
    End Function


#Region "Session names of the save and item-price code"
    Private ReadOnly Property gCompID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    Private ReadOnly Property g_dbConn As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>The company the customer's ID is looked up in (GetIDValue's last argument).</summary>
    Private ReadOnly Property g_dbTrans As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    Private ReadOnly Property gCompConnectionString As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>The format the reserve date fields are written in.</summary>
    Private ReadOnly Property gREPORT_DATE_FORMAT As String
        Get
            Return g_DateFormat
        End Get
    End Property

    ''' <summary>The company's base currency, which the day's rate converts to (getTodayCurrencyRate's third argument).</summary>
    Private ReadOnly Property gDTFormat As String
        Get
            Return g_BaseCurrency
        End Get
    End Property

    ''' <summary>The decimal places of prices and the edition's record counts.</summary>
    Private NotInheritable Class CustomerEnvironment
        Public ReadOnly Property roundDefault As Integer
            Get
                Return g_CurrencyPlace
            End Get
        End Property

        Public ReadOnly Property Engine As ProductEditionLimitControl
            Get
                Return g_ProductArray
            End Get
        End Property
    End Class

    Private ReadOnly gEnv As New CustomerEnvironment
#End Region

    ''' <summary>The entry of a customer picker that opens this screen to add a customer there and then.</summary>
    Public Const ConstQuickCreateCustomer As String = "<New Customer>"
End Class

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

' What the viewer's pieces read and nobody declared: the list keys, the names the pieces give
' the same state, and the helpers they call.
Partial Public Class XtraUserCtrlGeneralViewer

#Region "List keys"
    ' The list ShowDataSet loads. The values are the TableName values the main window gives the
    ' viewer (XtraFrmMain.LoadUserCtrlGeneralViewer, and the items' navigation link's DocType.Product
    ' through CallManagementScreen); the last ones the main window does not use.
    Private Const MAINT_CUSTOMER As String = "CUSTOMER"
    Private Const MAINT_COMPANY As String = "SYSTEM"
    Private Const MAINT_UOM As String = "Table3"
    Private Const MAINT_SUPPLIER As String = "Table4"
    Private Const MAINT_OPERATION_TASK As String = "Table5"
    Private Const MAINT_PACKAGE As String = "Table6"
    Private Const MAINT_ITEM_GROUP As String = "Table7"
    Private Const MAINT_ITEM_CATEGORY As String = "Table8"
    Private Const MAINT_PAYTER As String = "Table10"
    Private Const MAINT_SHIPPINGMETHOD As String = "Table15"
    Private Const MAINT_ITEM As String = DocType.Product
    Private Const MAINT_SHIPPINGTERM As String = "SHIPPINGTERM"
    Private Const MAINT_TAXSCHEME As String = "TAXSCHEME"
    Private Const MAINT_COSTCENTER As String = "COSTCENTER"
    Private Const MAINT_CURRENCY_CONVERSION As String = "CURRENCY"

    ' The lists checkItemSelected knows.
    Private Const COMPANY_TABLE As String = MAINT_COMPANY
    Private Const INVT_MSTR_TABLE As String = MAINT_ITEM
    Private Const UOM_MSTR_TABLE As String = MAINT_UOM
    Private Const SUPP_MSTR_TABLE As String = MAINT_SUPPLIER
    Private Const CUST_MSTR_TABLE As String = MAINT_CUSTOMER
    Private Const SP_MSTR_TABLE As String = "SALESPERSON"
    Private Const IC_JOB_TABLE As String = "ICJOB"
    Private Const BRAND_TABLE As String = "BRAND"
    Private Const OTR_PYMT_TYPE_TABLE As String = "OTHERPAYMENTTYPE"
    Private Const MODULE_CROSS_MAPPING_TABLE As String = "MODULECROSSMAPPING"

    ' The editor OpenEditorForm opens (strButtonType).
    Private Const co_Product As String = "itemproduct"
    Private Const co_Supplier As String = "itemsupplier"
    Private Const co_Customer As String = "itemcustomer"
    Private Const co_Company As String = "company"
    ' The tax scheme editor saves only when opened from the setup list (its TableName "Setup").
    Private Const co_Tax As String = "Setup"
    Private Const co_CostCenter As String = "department"
    Private Const co_Currency As String = "itemcurrency"
    Private Const co_linemaster As String = "linemaster"
    Private Const co_Group As String = "group"
    Private Const co_Type As String = "type"
    Private Const co_Color As String = "color"
    Private Const co_SO As String = "so"

    ' The parts of the record-limit message around its resource lines.
    Private ReadOnly Property co_CompanyName1 As String
        Get
            Return "'" & g_CompanyName & "' "
        End Get
    End Property
    Private ReadOnly co_CompanyName2 As String = vbCrLf
    Private ReadOnly co_CompanyName3 As String = vbCrLf

    ' The editing mode handed to the editor.
    Private Const co_A As String = "Add"
    Private Const co_U As String = "Edit"
    Private Const co_Reuse As String = "Reuse"

    ''' <summary>The editor keys and the copy mode under the names cmdCopy uses.</summary>
    Private NotInheritable Class frmCode
        Public Const PRODUCT As String = co_Product
        Public Const CUSTOMER As String = co_Customer
        Public Const SUPPLIER As String = co_Supplier
        Public Const MODE_COPY As String = "Copy"
    End Class

    ''' <summary>The record kinds the limit messages name.</summary>
    Private NotInheritable Class Language
        Public Const CHAR_PRODUCT As String = "product"
        Public Const CHAR_CUSTOMER As String = "customer"
        Public Const CHAR_SUPPLIER As String = "supplier"
        Public Const CHAR_ITEM As String = "item"

        ''' <summary>The text with its first letter in upper case: "product" gives "Product".</summary>
        Public Shared Function capitalizeFirstLetter(ByVal text As String) As String
            If String.IsNullOrEmpty(text) Then Return text
            Return Char.ToUpper(text(0)) & text.Substring(1)
        End Function
    End Class

    ''' <summary>The session under the names the void button uses: database, user and company.</summary>
    Private NotInheritable Class gApp
        Public Shared ReadOnly Property DbServer As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        Public Shared ReadOnly Property xGenBiz As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property
        Public Shared ReadOnly Property CompanyName As String
            Get
                Return g_CompanyName
            End Get
        End Property
    End Class

    Private NotInheritable Class clsChronosTableObject
        Public Const cChronosTable_USER As String = "USER"
    End Class

    ''' <summary>The master file a list holds (the void button acts on it).</summary>
    Private Enum MasterFile
        None
        Company
        Item
        Packing
        PaymentTerm
        TransactionTask
        UOM
        Supplier
        Customer
        ItemCategory
        ItemGroup
        ShipMethod
        ShipTerm
        TaxScheme
        CostCenter
        POSMachine
    End Enum

    Private _MasterFile As MasterFile = MasterFile.None
#End Region

#Region "Tables and columns the lookups return"
    ''' <summary>The table each Common lookup fills.</summary>
    Private NotInheritable Class Tables
        Public Const LookupProduct As String = "ITEM"
        Public Const LookupCompany As String = "Company"
        Public Const LookupPacking As String = "ITEM"
        Public Const LookupPayTerm As String = "PaymentTerm"
        Public Const LookupCategory As String = "ItemCategory"
        Public Const LookupGroup As String = "ItemGroup"
        Public Const LookupSrTxnType As String = "TSRSRTxnType"
        Public Const LookupUom As String = "tbUOM"
        Public Const LookupSupplier As String = "Supplier"
        Public Const LookupCustomer As String = "Customer"
        Public Const LookupShippingMethod As String = "ShippingMethod"
        Public Const LookupShippingTerm As String = "ShippingTerm"
        Public Const LookupTaxScheme As String = "TaxScheme"
        Public Const LookupCostCenter As String = "CostCenter"
        Public Const LookupExchangeRate As String = "CurrencyCode"
    End Class

    ' The key (and caption) columns of each list.
    Private NotInheritable Class LookupProduct
        Public Const productId As String = "productid"
    End Class
    Private NotInheritable Class LookupCompanyCols
        Public Const CompanyId As String = "ID"
    End Class
    Private NotInheritable Class LookupPackingCols
        Public Const packingTypeId As String = "PackID"
    End Class
    Private NotInheritable Class LookupPayTerm
        Public Const payTermId As String = "ID"
    End Class
    Private NotInheritable Class LookupCategory
        Public Const CategoryCode As String = "item_category_code"
    End Class
    Private NotInheritable Class LookupGroup
        Public Const groupCode As String = "item_group_code"
    End Class
    Private NotInheritable Class LookupSrTxnTypeCols
        Public Const srTxnTypeId As String = "RowNum"
    End Class
    Private NotInheritable Class LookupUomCols
        Public Const uomId As String = "ID"
    End Class
    Private NotInheritable Class LookupSupplierCols
        Public Const supplierId As String = "intSupplierID"
    End Class
    Private NotInheritable Class LookupCustomerCols
        Public Const customerId As String = "customer_id"
    End Class
    Private NotInheritable Class LookupShippingMethodCols
        Public Const shippingMethodId As String = "shipping_method_id"
    End Class
    Private NotInheritable Class LookupShippingTermCols
        Public Const shippingTermId As String = "shipping_term_id"
    End Class
    Private NotInheritable Class LookupTaxSchemeCols
        Public Const taxSchemeId As String = "intTaxSchemeID"
        Public Const taxSchemeCode As String = "strTaxCode"
        Public Const taxSchemeName As String = "strTaxDesc"
        Public Const taxRate As String = "dblTaxRate"
    End Class
    Private NotInheritable Class LookupCostCenterCols
        Public Const costCenterId As String = "CostCenterID"
    End Class
    Private NotInheritable Class LookupExchangeRate
        Public Const currencyConvertId As String = "ID"
        Public Const fromCurrencyCode As String = "Code"
        Public Const toCurrencyCode As String = "Desc_1"
        Public Const convertRate As String = "Desc_2"
    End Class

    ' Code, name and the other shown columns by position: column 0 is the hidden key.
    Private Const MasterCode As Integer = 1
    Private Const MasterName As Integer = 2
    Private Const MasterDesc As Integer = 3
    Private Const MasterAddress As Integer = 4
    Private Const MasterTel As Integer = 5
#End Region

#Region "State under the names the pieces use"
    ' The active, void and kept-in-view lists ShowDataSet loads.
    Private dsGItemLookup As DataSet
    Private dsVItemLookup As DataSet
    Private dsKIVItemLookup As DataSet

    ''' <summary>The active list shown, which the editors receive as OriginalDs.</summary>
    Friend ReadOnly Property ShownList As DataSet
        Get
            Return dsGItemLookup
        End Get
    End Property

    ''' <summary>The active list (the void button's name for it).</summary>
    Private ReadOnly Property xGridDataSet As DataSet
        Get
            Return dsGItemLookup
        End Get
    End Property

    ''' <summary>The void list (the void button's name for it).</summary>
    Private ReadOnly Property xDataSet As DataSet
        Get
            Return dsVItemLookup
        End Get
    End Property

    ''' <summary>The progress window InitScreen shows.</summary>
    Private ReadOnly Property m_frmProgress As XtrafrmProgress
        Get
            Return svrfrmProgress
        End Get
    End Property

    ''' <summary>The key the grid formats of this list are kept under.</summary>
    Private ReadOnly Property m_strScreenName As String
        Get
            Return Me.Name & "." & mTableName
        End Get
    End Property

    ''' <summary>The company the lists are read for (the lookups take it where this name stands).</summary>
    Private ReadOnly Property CurrentConnectionString As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    ''' <summary>The edition's record limits, which New and Copy check.</summary>
    Private ReadOnly Property objActivationManager As ProductEditionLimitControl
        Get
            Return g_ProductArray
        End Get
    End Property

    ''' <summary>Products, customers and suppliers are always held to the edition's limits.</summary>
    Private ReadOnly Property blnEnableUserLimit As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>The login's state under the names cmdCopy and checkItemSelected use.</summary>
    Private NotInheritable Class clsUtility
        Public Shared ReadOnly Property objCurrentLogInInfo As New LogInInfo
    End Class

    Private NotInheritable Class LogInInfo
        Public ReadOnly Property dbName As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        Public ReadOnly Property blnActive As Boolean = True
        Public ReadOnly Property bolCheckLimit As Boolean = True
        Public ReadOnly Property objActivationManager As ProductEditionLimitControl
            Get
                Return g_ProductArray
            End Get
        End Property
    End Class
#End Region

#Region "Joining TableName to the list"
    ''' <summary>
    ''' Loads the list TableName names and sets the keys the buttons read from it: the editor
    ''' (strButtonType, also read by Copy), the master file Void acts on, and the active and void
    ''' data the editors receive.
    ''' </summary>
    Private Sub InitGridLayout(ByVal tableName As String)
        Select Case tableName
            Case MAINT_ITEM : strButtonType = co_Product : _MasterFile = MasterFile.Item
            Case MAINT_SUPPLIER : strButtonType = co_Supplier : _MasterFile = MasterFile.Supplier
            Case MAINT_CUSTOMER : strButtonType = co_Customer : _MasterFile = MasterFile.Customer
            Case MAINT_COMPANY : strButtonType = co_Company : _MasterFile = MasterFile.Company
            Case MAINT_TAXSCHEME : strButtonType = co_Tax : _MasterFile = MasterFile.TaxScheme
            Case MAINT_COSTCENTER : strButtonType = co_CostCenter : _MasterFile = MasterFile.CostCenter
            Case MAINT_CURRENCY_CONVERSION : strButtonType = co_Currency : _MasterFile = MasterFile.None
            Case MAINT_UOM : strButtonType = co_linemaster : _MasterFile = MasterFile.UOM
            Case MAINT_PACKAGE : strButtonType = co_linemaster : _MasterFile = MasterFile.Packing
            Case MAINT_PAYTER : strButtonType = co_linemaster : _MasterFile = MasterFile.PaymentTerm
            Case MAINT_OPERATION_TASK : strButtonType = co_linemaster : _MasterFile = MasterFile.TransactionTask
            Case MAINT_ITEM_CATEGORY : strButtonType = co_linemaster : _MasterFile = MasterFile.ItemCategory
            Case MAINT_ITEM_GROUP : strButtonType = co_linemaster : _MasterFile = MasterFile.ItemGroup
            Case MAINT_SHIPPINGMETHOD : strButtonType = co_linemaster : _MasterFile = MasterFile.ShipMethod
            Case MAINT_SHIPPINGTERM : strButtonType = co_linemaster : _MasterFile = MasterFile.ShipTerm
            Case Else : strButtonType = String.Empty : _MasterFile = MasterFile.None
        End Select
        XxHb97i3a = strButtonType
        ShowDataSet(tableName)
        _ds = dsGItemLookup
        _voidDs = dsVItemLookup
    End Sub

    ''' <summary>Copy opens the editor on the copied row.</summary>
    Private Sub OpenCopiedRowEditor(ByVal table As String, ByVal actionMode As String)
        _dr = drSelectedRow
        OpenEditorForm(table, actionMode)
    End Sub

    ''' <summary>A double-click on a void row reuses it.</summary>
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As EventArgs)
        cmdReuse_Click(sender, e)
    End Sub
#End Region

#Region "Buttons"
    ''' <summary>Sets the buttons for a list just loaded: the same as for the active tab.</summary>
    Private Sub EnableCopyNewReuseButton(ByVal pIsVoidData As Boolean, ByVal IsOpen As Boolean)
        FormatControls(pIsVoidData, IsOpen)
    End Sub

    ''' <summary>
    ''' Sets the buttons for the tab just shown: open-only lists show only Open; otherwise the
    ''' void tab allows only Reuse, and without edit permission New, Modify, Copy and Void are off.
    ''' </summary>
    Private Sub ButtonPermissionManagement(ByVal blnAllowEdit As Boolean, ByVal blnOpenOnly As Boolean)
        FormatControls(XtraTabCtrlViewer.SelectedTabPage Is XtraTabPageVoidList, blnOpenOnly)
        If Not blnAllowEdit AndAlso Not blnOpenOnly Then
            cmdNew.Enabled = False
            cmdModify.Enabled = False
            cmdCopy.Enabled = False
            cmdVoid.Enabled = False
        End If
    End Sub

    ''' <summary>Whether the user may void records of this master file.</summary>
    Private Function Checking_Permission(ByVal master As MasterFile) As Boolean
        If g_CurrentUser Is Nothing Then Return False
        If g_CurrentUser.IsPrivilegesCodeAllowed(master.ToString()) Then Return True
        XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_ACCESS_DENIED & master.ToString(), My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return False
    End Function
#End Region

#Region "Grid formats"
    ''' <summary>
    ''' Shows numbers with the program's decimals and dates in its date format. The screen, user
    ''' and company say whose list it is; the format is the same for all.
    ''' </summary>
    Private Sub ApplyGridColumnFormat(ByVal view As GridView, ByVal screenName As String, ByVal userID As Object, ByVal companyID As Integer)
        Dim table As DataTable = ViewTable(view)
        If table Is Nothing Then Exit Sub
        For Each col As DevExpress.XtraGrid.Columns.GridColumn In view.Columns
            If Not table.Columns.Contains(col.FieldName) Then Continue For
            Dim t As Type = table.Columns(col.FieldName).DataType
            If t Is GetType(Decimal) OrElse t Is GetType(Double) OrElse t Is GetType(Single) Then
                col.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                col.DisplayFormat.FormatString = "N" & g_DecimalPlace
            ElseIf t Is GetType(DateTime) Then
                col.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                col.DisplayFormat.FormatString = g_DateFormat
            End If
        Next
    End Sub

    ''' <summary>Shows the number of records under the code column in the footer.</summary>
    Private Sub ApplyGridColumnSummary(ByVal view As GridView, ByVal screenName As String, ByVal userID As Object, ByVal companyID As Integer)
        If view.Columns.Count <= MasterCode Then Exit Sub
        view.Columns(MasterCode).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
        view.Columns(MasterCode).SummaryItem.DisplayFormat = "{0:0}"
        view.OptionsView.ShowFooter = True
    End Sub

    Private Shared Function ViewTable(ByVal view As GridView) As DataTable
        Dim source As Object = view.GridControl.DataSource
        If TypeOf source Is DataView Then Return CType(source, DataView).Table
        Return TryCast(source, DataTable)
    End Function

    ''' <summary>Puts back the columns the user kept for this list's view, if there are any.</summary>
    Private Sub ReLoadXMLLayout(ByVal tableName As String, ByVal view As GridView)
        MasterDataLayout.LoadGrid(view, Me.Name & "." & tableName & "." & view.Name, If(g_CurrentUser Is Nothing, "", g_CurrentUser.UserID), g_CompanyID)
    End Sub
#End Region


#Region "Session names of the print, close and open buttons"
    ''' <summary>Shows the list's print preview under the title (landscape and fit are the preview's to set).</summary>
    Private Sub PrintGridControl(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal strTitle As String, ByVal strSubTitle As String, ByVal bLandscape As Boolean, ByVal bFitToPage As Boolean)
        modGeneral.ShowGridPrintPreview(grid, strTitle, strSubTitle, False, False)
    End Sub

    ''' <summary>The word put before "Tax Scheme ..." in the tax list's captions; none is set.</summary>
    Private ReadOnly Property g_strTaxName As String
        Get
            Return String.Empty
        End Get
    End Property

    ''' <summary>The edition's record counts, read again after a product, supplier or customer is voided.</summary>
    Private ReadOnly Property g_RecordCounter As ProductEditionLimitControl
        Get
            Return g_ProductArray
        End Get
    End Property

    ''' <summary>The main window, whose tab the close button closes.</summary>
    Private ReadOnly Property gv_frmMain As XtraFrmMain
        Get
            Return g_MainForm
        End Get
    End Property

    ''' <summary>True while a user is logged in.</summary>
    Private ReadOnly Property gv_IsLoginSuccess As Boolean
        Get
            Return g_CurrentUser IsNot Nothing
        End Get
    End Property

    Private ReadOnly Property gv_CompanyName As String
        Get
            Return g_CompanyName
        End Get
    End Property

    Private ReadOnly Property gv_DBsetting As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
#End Region
End Class

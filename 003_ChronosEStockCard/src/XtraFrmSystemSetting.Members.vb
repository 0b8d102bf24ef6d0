' Gives this settings form its session values, stored settings, applied settings and helper
' objects, all drawn from program-wide globals or kept in Shared fields. LoadDBSetting reads the
' company's Table_System row into Shared fields, fills the decimal combos and clears the change
' flag. Saving goes through saveSettingFile, which runs SaveSetting and then saveData_New. The
' nested MainWindowView holds no state of its own: each member either forwards to g_MainForm or
' returns one of the form's Shared fields. Its values therefore follow the most recent load or
' assignment in this process.
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.IO
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmSystemSetting

#Region "Session"
    ' The company database and the company the settings belong to, under the names the pieces use.
    Private Shared ReadOnly Property MultipleDBSetting As DBsetting
        Get
            ' Each of these aliases returns the same g_DbConnection object at the moment it is
            ' read, so they can never point at different databases.
            Return g_DbConnection
        End Get
    End Property

    Private Shared ReadOnly Property ConnectionStr As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    Private Shared ReadOnly Property gcnStockCard As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    Private Shared ReadOnly Property g_LocalSQLConn As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    Private Shared ReadOnly Property compID As Integer
        Get
            ' compID, CurrentCompID, iCurrentCompanyID and gintEditionID all return g_CompanyID,
            ' so a company switch shows through every one of them at once.
            Return g_CompanyID
        End Get
    End Property

    Private Shared ReadOnly Property CurrentCompID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    Private Shared ReadOnly Property iCurrentCompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    ''' <summary>The company the layouts on the server are kept for.</summary>
    Private Shared ReadOnly Property gintEditionID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    Private Shared ReadOnly Property iDBTimeOut As Integer
        Get
            Return g_CommandTimeout
        End Get
    End Property

    ''' <summary>The logged-in user (its UserID names the layout files).</summary>
    Private Shared ReadOnly Property gobjLogin As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    Private Shared ReadOnly Property oUserProfile As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    ''' <summary>The user's folder of the program: the GridView and ScreenLayout layout folders are in it.</summary>
    Private Shared ReadOnly Property gstrUserFolder As String
        Get
            ' The path is LocalApplicationData, then the assembly's CompanyName, then its
            ' ProductName, so each Windows user has a separate folder.
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), My.Application.Info.CompanyName, My.Application.Info.ProductName)
        End Get
    End Property

    ''' <summary>The program's folder (its SavedLayout folder gets the layouts loaded from the server).</summary>
    Private Shared ReadOnly Property sAppPath As String
        Get
            Return Application.StartupPath
        End Get
    End Property

    ''' <summary>Date format shown when none is saved.</summary>
    Private Shared ReadOnly Property DATE_FORMAT_SHOW As String
        Get
            Return g_DateFormat
        End Get
    End Property

    ''' <summary>The culture the program formats numbers and dates with; made writable before the screen changes it.</summary>
    Private Shared ReadOnly Property thCultureInfo As CultureInfo
        Get
            ' This getter has a side effect: it replaces the program-wide g_USFormatInfo with a
            ' writable clone the first time it finds it read-only. Later reads return that same
            ' clone, so changes made through this property are seen by all code that reads
            ' g_USFormatInfo.
            If g_USFormatInfo.IsReadOnly Then g_USFormatInfo = CType(g_USFormatInfo.Clone, CultureInfo)
            Return g_USFormatInfo
        End Get
    End Property

    ''' <summary>True for an administrator, who may run database tasks.</summary>
    Private Shared ReadOnly Property bAllowDatabaseTask As Boolean
        Get
            ' With no logged-in user this is False, and IsAdministratorGroup is not called.
            Return g_CurrentUser IsNot Nothing AndAlso g_CurrentUser.IsAdministratorGroup(g_CurrentUser.UserID)
        End Get
    End Property

    ''' <summary>The edition can be chosen only where the program shows the product edition.</summary>
    Private Shared ReadOnly Property CanChangeProductEdition As Boolean
        Get
            Return My.Settings.showProductEdition
        End Get
    End Property
#End Region

#Region "Settings read from Table_System (LoadDBSetting)"
    ' Document numbering: prefix and postfix of each document type.
    Private Shared prefix_quotation As String = String.Empty, postfix_quotation As String = String.Empty
    Private Shared prefix_salesorder As String = String.Empty, postfix_salesorder As String = String.Empty
    Private Shared prefix_picking As String = String.Empty, postfix_picking As String = String.Empty
    Private Shared prefix_packing As String = String.Empty, postfix_packing As String = String.Empty
    Private Shared prefix_shipment As String = String.Empty, postfix_shipment As String = String.Empty
    Private Shared prefix_SalesPayment As String = String.Empty, postfix_SalesPayment As String = String.Empty
    Private Shared prefix_deliveryorder As String = String.Empty, postfix_deliveryorder As String = String.Empty
    Private Shared prefix_invoice As String = String.Empty, postfix_invoice As String = String.Empty
    Private Shared prefix_SalesReturn As String = String.Empty, postfix_SalesReturn As String = String.Empty
    Private Shared prefix_purchaseorder As String = String.Empty, postfix_purchaseorder As String = String.Empty
    Private Shared prefix_goodsreceivenote As String = String.Empty, postfix_goodsreceivenote As String = String.Empty
    Private Shared prefix_PurchasePayment As String = String.Empty, postfix_PurchasePayment As String = String.Empty
    Private Shared prefix_purchasebill As String = String.Empty, postfix_purchasebill As String = String.Empty
    Private Shared prefix_PurchaseReturn As String = String.Empty, postfix_purchasereturn As String = String.Empty
    Private Shared prefix_cash_sales As String = String.Empty, postfix_cash_sales As String = String.Empty

    Private Shared enableUOMConversion As Boolean
    Private Shared bEnableReprint As Boolean
    Private Shared bAutoPrintTagOUT As Boolean
    Private Shared pEnableAutoUpdateItem As Boolean
    Private Shared promptUserIfNotRuleAllowed As Boolean
    Private Shared blockUserIfNotRuleAllowed As Boolean
    Private Shared pAllowPartPick As Boolean
    Private Shared pPickBasedSO As Boolean
    Private Shared pEnableTreeStructure As Boolean
    Private Shared pDefaultCurrency As String = String.Empty
    Private Shared CurrSymbol As String = String.Empty
    Private Shared MRU_TAX_SCHEME As String = String.Empty
    ''' <summary>GENERAL or CUSTOM document sequences (empty when not chosen).</summary>
    Private Shared categoryType As String = String.Empty
    ''' <summary>YES when each company keeps its own sequences.</summary>
    Private Shared UseSeperateSeq As String = "NO"
    ''' <summary>Y or N: the separate sequences as last applied to the company.</summary>
    Private Shared sSeperateSeqAtCompLevel As String = "N"
    ''' <summary>When the hit ranking was last reset (Nothing when never).</summary>
    Private Shared pResetBalanceDate As Object

    ''' <summary>
    ''' Reads the company's row of Table_System into the settings above, and shows them. A company
    ''' without a row keeps the defaults.
    ''' </summary>
    Private Sub LoadDBSetting()
        ' The row stays Nothing when the query fails or finds nothing. Because the fields are
        ' Shared, a missing row leaves whatever values an earlier load in this process put there.
        Dim row As DataRow = Nothing
        Try
            Using conn As New SqlConnection(g_DbConnection.DBConnectionString)
                conn.Open()
                Using da As New SqlDataAdapter("SELECT * FROM Table_System WHERE compID = @compID", conn)
                    da.SelectCommand.Parameters.AddWithValue("@compID", compID)
                    Dim dt As New DataTable
                    da.Fill(dt)
                    ' Only the first matching row is used, even if the company has several.
                    If dt.Rows.Count > 0 Then row = dt.Rows(0)
                End Using
            End Using
        Catch ex As SqlException
            ' Only SqlException is caught here; any other exception leaves the method before the
            ' combos and the change flag are set.
            XtraMessageBox.Show(Me.LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        If row IsNot Nothing Then
            prefix_quotation = SettingText(row, "Qfx") : postfix_quotation = SettingText(row, "Qsx")
            prefix_salesorder = SettingText(row, "Sfx") : postfix_salesorder = SettingText(row, "Ssx")
            prefix_picking = SettingText(row, "PKfx") : postfix_picking = SettingText(row, "PKsx")
            prefix_packing = SettingText(row, "PACKfx") : postfix_packing = SettingText(row, "PACKsx")
            prefix_shipment = SettingText(row, "DOfx") : postfix_shipment = SettingText(row, "DOsx")
            prefix_SalesPayment = SettingText(row, "SalesPaymentfx") : postfix_SalesPayment = SettingText(row, "SalesPaymentsx")
            prefix_deliveryorder = SettingText(row, "DelfX") : postfix_deliveryorder = SettingText(row, "DelsX")
            prefix_invoice = SettingText(row, "INVfX") : postfix_invoice = SettingText(row, "INVsX")
            prefix_SalesReturn = SettingText(row, "SRETfx") : postfix_SalesReturn = SettingText(row, "SRETsx")
            prefix_purchaseorder = SettingText(row, "POfx") : postfix_purchaseorder = SettingText(row, "POsx")
            prefix_goodsreceivenote = SettingText(row, "GRNfx") : postfix_goodsreceivenote = SettingText(row, "GRNsx")
            prefix_PurchasePayment = SettingText(row, "POPAYfX") : postfix_PurchasePayment = SettingText(row, "POPAYsX")
            prefix_purchasebill = SettingText(row, "BILLfx") : postfix_purchasebill = SettingText(row, "BILLsx")
            prefix_PurchaseReturn = SettingText(row, "GRETfX") : postfix_purchasereturn = SettingText(row, "GRETsX")
            prefix_cash_sales = SettingText(row, "CashSalesfx") : postfix_cash_sales = SettingText(row, "CashSalessx")
            ' Each flag is True only when the column holds the text TRUE in any case; see Flag.
            enableUOMConversion = Flag(row, "enableConv")
            bEnableReprint = Flag(row, "enablePrintTagIn")
            bAutoPrintTagOUT = Flag(row, "enablePrintTagOut")
            pEnableAutoUpdateItem = Flag(row, "enableAutoItem")
            promptUserIfNotRuleAllowed = Flag(row, "enableShowPrompt")
            blockUserIfNotRuleAllowed = Flag(row, "enableAllowProceed")
            pAllowPartPick = Flag(row, "allowPartPick")
            pPickBasedSO = Flag(row, "pickBasedOrderNo")
            pDefaultCurrency = SettingText(row, "tb_curr_rate")
            CurrSymbol = SettingText(row, "curr_symbol")
            MRU_TAX_SCHEME = SettingText(row, "taxSchemeCode")
            ' Both sequence fields come from the same column: a TRUE use_sep_seq gives "YES" and
            ' "Y", anything else "NO" and "N". chkUseSeperateSeq_CheckedChanged compares the box
            ' with the "Y"/"N" form.
            UseSeperateSeq = If(Flag(row, "use_sep_seq"), "YES", "NO")
            sSeperateSeqAtCompLevel = If(Flag(row, "use_sep_seq"), "Y", "N")
            ' custCat wins over compCat: custCat "A" with compCat "B" gives CUSTOM. When both are
            ' empty, categoryType is not assigned and keeps its earlier value.
            If SettingText(row, "custCat") <> String.Empty Then
                categoryType = "CUSTOM"
            ElseIf SettingText(row, "compCat") <> String.Empty Then
                categoryType = "GENERAL"
            End If
            ' A null reset_date becomes Nothing rather than DBNull, so callers can test for
            ' Nothing.
            pResetBalanceDate = If(row.IsNull("reset_date"), Nothing, row("reset_date"))
        End If
        ' The tree setting comes from the local settings file, not the database, so it is set even
        ' when no row was found.
        pEnableTreeStructure = My.Settings.useTreeLoc

        ' The items are added only while the list is empty, so loading again does not duplicate 0
        ' to 4.
        If cmbNumDecimal.Items.Count = 0 Then cmbNumDecimal.Items.AddRange(New Object() {"0", "1", "2", "3", "4"})
        If cmbCurrDecimal.Items.Count = 0 Then cmbCurrDecimal.Items.AddRange(New Object() {"0", "1", "2", "3", "4"})
        ' Text is set from the program's current places, not from the database row. For example,
        ' g_DecimalPlace 2 selects "2".
        cmbNumDecimal.Text = g_DecimalPlace.ToString
        cmbCurrDecimal.Text = g_CurrencyPlace.ToString
        dsCurrecy = dsCurrency
        SetBoolDefaultOperationTask()
        ' The flag is cleared last, after the controls have been filled, so the loaded values
        ' count as unchanged.
        isSettingChanged = False
    End Sub

    Private Shared Function SettingText(ByVal row As DataRow, ByVal column As String) As String
        ' A missing column and a DBNull value both give an empty string. Otherwise the text is
        ' trimmed, so " ABC " becomes "ABC".
        If Not row.Table.Columns.Contains(column) OrElse row.IsNull(column) Then Return String.Empty
        Return row(column).ToString.Trim
    End Function

    ''' <summary>A setting column holding TRUE or FALSE (any case).</summary>
    Private Shared Function Flag(ByVal row As DataRow, ByVal column As String) As Boolean
        ' " true " trims to "true" and upper-cases to "TRUE", giving True. "1", "Y" and an empty
        ' value all give False.
        Return SettingText(row, column).ToUpperInvariant = "TRUE"
    End Function
#End Region

#Region "Settings the screen applies (SaveSetting, WriteConfig)"
    Private Shared TaxSchemeId As Integer
    Private Shared g_Use_UOM_Conversion As Boolean
    Private Shared g_Use_Printtag_IN As Boolean
    Private Shared g_Use_Printtag_OUT As Boolean
    Private Shared g_Use_AutoUpdateItem As Boolean
    Private Shared g_Currency_Selected As String = String.Empty
    Private Shared g_Currency_Symbol As String = String.Empty
    ''' <summary>
    ''' Both defaults start at 2 places, matching the "n2" and "c2" format strings below.
    ''' </summary>
    Private Shared g_Num_Decimal As Integer = 2
    Private Shared g_Currency_Decimal As Integer = 2
    Private Shared g_Num_Format As String = "n2"
    Private Shared g_Currency_Format As String = "c2"
    Private Shared g_GroupProductInSO_No_Filter_Price As Boolean
    Private Shared g_PromptUserIfCustomerNotInSalesPerson As Boolean
    Private Shared g_BlockUserIfCustomerNotInSalesPerson As Boolean
    Private Shared g_UseSequenceTypeID As String = "2.0"
    Private Shared g_Date_Format As String = String.Empty
    Private Shared g_Use_Locationtree_Sort As Boolean
    Private Shared g_ProdLoc_DefaultLocType As String = "MIX"
    Private Shared g_Use_PartPick_NoPick As Boolean
    Private Shared g_AllowedPickingOrderBySalesOrder As Boolean

    ''' <summary>
    ''' AllowPartPick and PickBasedOrderNo wrap the applied g_ fields. They are separate from
    ''' pAllowPartPick and pPickBasedSO, which hold what was read from the table.
    ''' </summary>
    Private Shared Property AllowPartPick As Boolean
        Get
            Return g_Use_PartPick_NoPick
        End Get
        Set(ByVal value As Boolean)
            g_Use_PartPick_NoPick = value
        End Set
    End Property

    Private Shared Property PickBasedOrderNo As Boolean
        Get
            Return g_AllowedPickingOrderBySalesOrder
        End Get
        Set(ByVal value As Boolean)
            g_AllowedPickingOrderBySalesOrder = value
        End Set
    End Property

    ' Prefix and postfix of each document's number as applied.
    Private Shared g_Quote_Prefix, g_Quote_Postfix, g_SO_Prefix, g_SO_Postfix, g_PD_Prefix, g_PD_Postfix As String
    Private Shared g_PK_Prefix, g_PK_Postfix, g_Ship_Prefix, g_Ship_Postfix, g_DO_Prefix, g_DO_Postfix As String
    Private Shared g_Invoice_Prefix, g_Invoice_Postfix, g_Payment_Prefix, g_Payment_Postfix As String
    Private Shared g_ProductsReturn_Prefix, g_ProductsReturn_Postfix, g_PO_Prefix, g_PO_Postfix As String
    Private Shared g_GRN_Prefix, g_GRN_Postfix, g_Purchase_Bill_Prefix, g_Purchase_Bill_Postfix As String
    Private Shared g_PoPayment_Prefix, g_PoPayment_Postfix, g_GoodsReturn_Prefix, g_GoodsReturn_Postfix As String

    ''' <summary>Postfix that numbers documents by year and month.</summary>
    Private Const g_strYYMM As String = "YYMM"

    ''' <summary>"P": the documents' prefixes are found in the reports (the indicators get the company).</summary>
    Private IsPrefix As String = "P"
#End Region

#Region "Screen state"
    Private isSettingChanged As Boolean

    Private ReadOnly Property IsDataChanged As Boolean
        Get
            ' Read-only view of isSettingChanged; code outside the setters can only read it.
            Return isSettingChanged
        End Get
    End Property

    Private myLookupTable As New DataSet
    Private myUDFSetting As DataSet
    Private myUDF1Setting As DataSet
    Private myUDF2Setting As DataSet

    ''' <summary>Closing without saving: the changes are dropped.</summary>
    Private Sub CloseForm()
        ' Only the change flag is cleared; the form itself is not closed here.
        isSettingChanged = False
    End Sub

    ''' <summary>After a save that needs a restart, the buttons that act at once are locked; Close stays.</summary>
    Private Sub disableAllButtons()
        ' The fourteen listed buttons are disabled. Any button not in the array, such as Close,
        ' keeps its state.
        For Each button As DevExpress.XtraEditors.SimpleButton In New DevExpress.XtraEditors.SimpleButton() {cmdSave, cmdResetHitRank, cmdChangeCollation, cmdINAddInfo, cmdOUTAddInfo, cmdRecalculateAveragePrice, cmdRemoveScreenLayout, cmdRemoveGridLayout, cmdRebuildCustomer, cmdRebuildSupplier, cmdSaveLayoutIntoServer, cmdSaveGridLayoutIntoServer, cmdLoadScreenLayoutFromServer, cmdLoadGridLayoutFromServer}
            button.Enabled = False
        Next
    End Sub

    ''' <summary>Applies the screen to the program and writes it to Table_System. 0 when saved, -1 on an error.</summary>
    Private Function saveSettingFile() As Integer
        ' SaveSetting runs first; if it throws, saveData_New never runs and the database write is
        ' skipped.
        Try
            SaveSetting()
            saveData_New()
            Return 0
        Catch ex As Exception
            XtraMessageBox.Show(Me.LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1
        End Try
    End Function

    ''' <summary>Shows an amount in the chosen currency's format (symbol and decimal places).</summary>
    Private Sub setCurrencyLabel()
        ' The culture's format is cloned so that changing the symbol and places for the sample
        ' does not alter CultureInfo.CurrentCulture.
        Dim nfi As NumberFormatInfo = CType(CultureInfo.CurrentCulture.NumberFormat.Clone, NumberFormatInfo)
        If txtCurrSymbol.Text.Trim <> String.Empty Then nfi.CurrencySymbol = txtCurrSymbol.Text.Trim
        Dim places As Integer
        ' A non-numeric places text falls back to g_CurrencyPlace. The combo's values 0 to 4 lie
        ' within the 0 to 99 range that CurrencyDecimalDigits accepts.
        If Integer.TryParse(cmbCurrDecimal.Text, places) Then nfi.CurrencyDecimalDigits = places Else nfi.CurrencyDecimalDigits = g_CurrencyPlace
        ' With symbol "RM" and "2" places, the sample shows 1,234.50 with RM placed by the
        ' culture's currency pattern; with "0" places the amount is rounded to no decimals.
        LabelControl51.Text = (1234.5D).ToString("C", nfi)
    End Sub

    ''' <summary>Shows today's date in the chosen format and separator.</summary>
    Private Sub UpdateDateSample(ByVal sender As Object, ByVal e As EventArgs)
        ' A clone again, so the chosen separator affects only the sample.
        Dim dtfi As DateTimeFormatInfo = CType(CultureInfo.CurrentCulture.DateTimeFormat.Clone, DateTimeFormatInfo)
        If cmbDateSeparator.Text <> String.Empty Then dtfi.DateSeparator = cmbDateSeparator.Text
        ' A blank format falls back to DATE_FORMAT_SHOW, which is g_DateFormat. A "/" in a custom
        ' format prints the DateSeparator, so "dd/MM/yyyy" with separator "-" shows day, month and
        ' year joined by dashes.
        Dim format As String = If(cmbDateFormat.Text.Trim = String.Empty, DATE_FORMAT_SHOW, cmbDateFormat.Text.Trim)
        Try
            lblDateSample.Text = Now.Date.ToString(format, dtfi)
        Catch ex As FormatException
            lblDateSample.Text = String.Empty
        End Try
    End Sub

    ''' <summary>The operation task's code (TxnType) from the description a task button shows.</summary>
    Private Function GetTxnType(ByVal description As String) As String
        Return Common.GetTxnTaskCodeFromDesc(g_DbConnection, g_CompanyID, description, True)
    End Function

    ''' <summary>Keeps a layout file's bytes on the server; returns their number (0 when not kept).</summary>
    Private Function LoadFromBinary(ByVal stream As Stream) As Long
        ' The stream is passed to BlobStore as is, so its position at the call decides which bytes
        ' are stored.
        Return BlobStore.CreateBlob(g_DbConnection, stream)
    End Function

    ''' <summary>A layout kept on the server, by its number.</summary>
    Private Function GetLayout(ByVal id As Long) As Byte()
        ' GetLayout and GetBlobData make the same BlobStore call with the same arguments.
        Return BlobStore.GetBlobData(g_DbConnection, id)
    End Function

    Private Function GetBlobData(ByVal id As Long) As Byte()
        Return BlobStore.GetBlobData(g_DbConnection, id)
    End Function

    Private Shared Function SaveAuditTrail(ByVal dbset As DBsetting, ByVal ModuleName As Audit.auditmodule, ByVal TxnNo As String, ByVal RevTxnNo As Integer, ByVal ModUser As String, ByVal EditDesc As String) As Boolean
        ' Passes every argument straight to Audit.SaveAuditTrail and returns its result.
        Return Audit.SaveAuditTrail(dbset, ModuleName, TxnNo, RevTxnNo, ModUser, EditDesc)
    End Function

    ''' <summary>The audit trail's module of this screen.</summary>
    Private NotInheritable Class auditmodule
        ''' <summary>
        ''' Because this nested class has the same name as Audit.auditmodule,
        ''' auditmodule.OperationSetting inside the form resolves to
        ''' Audit.auditmodule.OperationSetting.
        ''' </summary>
        Public Shared ReadOnly OperationSetting As Audit.auditmodule = Audit.auditmodule.OperationSetting
    End Class
#End Region

#Region "Helpers the pieces name"
    ''' <summary>The product editions and their descriptions.</summary>
    Private ReadOnly Property gc As ClsProductEdition
        Get
            ' Returns objProEd each time it is read, so it reflects any later assignment to that
            ' field.
            Return objProEd
        End Get
    End Property

    ''' <summary>Document types of the running numbers LookupTransactionNo returns.</summary>
    Private Enum TaskScreen
        ''' <summary>
        ''' No values are given, so the members number 0 to 14 in the order written; reordering them
        ''' changes the number of each document type.
        ''' </summary>
        Quotation
        SalesOrder
        Picking
        Packing
        Shipment
        DeliveryOrder
        Invoice
        SalesPayment
        SalesReturn
        CashSales
        PurchaseOrder
        GoodsReceiveNote
        PurchasePayment
        PurchaseBill
        GoodsReturnNote
    End Enum

    ''' <summary>Postfixes a document number can take, with their English captions.</summary>
    Private NotInheritable Class clsDocPostFix
        Public Enum ePostFix
            None
            YYMM
        End Enum

        Public Shared Function dPostFixEN(ByVal postfix As ePostFix) As String
            ' Only YYMM maps to text; None and any other value give an empty string.
            Return If(postfix = ePostFix.YYMM, "YYMM", String.Empty)
        End Function
    End Class

    ''' <summary>Look of the currency lookup: the drop-down as wide as its columns, no null text.</summary>
    Private NotInheritable Class MyModule
        Public Shared Sub InternalLookupFormat(ByVal lookup As DevExpress.XtraEditors.LookUpEdit)
            lookup.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
            lookup.Properties.NullText = String.Empty
        End Sub
    End Class

    ''' <summary>Keeps the chosen product edition (package_module) in the settings file.</summary>
    Private NotInheritable Class PackageSetting
        Public Shared Sub SavePackageSetting()
            ' My.Settings.Save writes every user-scoped setting that has been changed, not only
            ' package_module.
            My.Settings.Save()
        End Sub
    End Class

    ''' <summary>The main window as this screen reads and refreshes it.</summary>
    Private NotInheritable Class fMain
        ''' <summary>
        ''' TheInstance is created once, when fMain is first used. Since MainWindowView looks up
        ''' g_MainForm on each call, it always acts on whatever main form g_MainForm holds at that
        ''' moment.
        ''' </summary>
        Public Shared ReadOnly TheInstance As New MainWindowView
    End Class

    ''' <summary>
    ''' The main window's menus and trees (refreshed after an edition change) and the settings in
    ''' force, which a change is compared with.
    ''' </summary>
    Private NotInheritable Class MainWindowView
        Public Sub ReloadSkinOnMain()
            ' Each method in this class forwards to g_MainForm with the same name and arguments;
            ' nothing is cached.
            g_MainForm.ReloadSkinOnMain()
        End Sub

        Public Sub RebuildAllTree()
            g_MainForm.RebuildNavigation()
        End Sub

        Public Sub SetupProductEdition()
            g_MainForm.SetupProductEdition()
        End Sub

        Public Sub SetupMenuAccessLevelByUserManagerPrivileges()
            g_MainForm.SetupMenuAccessLevelByUserManagerPrivileges()
        End Sub

        Public Sub ControlWhichTabPagesToShow()
            g_MainForm.ControlWhichTabPagesToShow()
        End Sub

        Public ReadOnly Property UserCtrlOperationMenu As XtraUserCtrlOperationMenu
            Get
                Return g_MainForm.UserCtrlOperationMenu
            End Get
        End Property

        Public ReadOnly Property UserCtrlPurchaseMenu As XtraUserCtrlPurchaseMenu
            Get
                Return g_MainForm.UserCtrlPurchaseMenu
            End Get
        End Property

        Public ReadOnly Property UserCtrlSalesMenu As XtraUserCtrlSalesMenu
            Get
                Return g_MainForm.UserCtrlSalesMenu
            End Get
        End Property

        Public Sub SetupMenuPrivilegesForOperationMainScreen(ByVal menu As XtraUserCtrlOperationMenu)
            g_MainForm.SetupMenuPrivilegesForOperationMainScreen(menu)
        End Sub

        Public Sub SetupMenuPrivilegesForPurchaseMainScreen(ByVal menu As XtraUserCtrlPurchaseMenu)
            g_MainForm.SetupMenuPrivilegesForPurchaseMainScreen(menu)
        End Sub

        Public Sub SetupMenuPrivilegesForSalesMainScreen(ByVal menu As XtraUserCtrlSalesMenu)
            g_MainForm.SetupMenuPrivilegesForSalesMainScreen(menu)
        End Sub

        Public ReadOnly Property auto_print_tagOUT As Boolean
            Get
                ' These flags return the Shared fields LoadDBSetting fills, so they show the
                ' values last read from Table_System, not what the screen currently shows.
                Return bAutoPrintTagOUT
            End Get
        End Property

        Public ReadOnly Property enableAutoUpdateItem As Boolean
            Get
                Return pEnableAutoUpdateItem
            End Get
        End Property

        Public ReadOnly Property enableUOMConversion As Boolean
            Get
                ' The class name is written out because this property has the same name as the
                ' Shared field; without it the getter would call itself.
                Return XtraFrmSystemSetting.enableUOMConversion
            End Get
        End Property

        Public ReadOnly Property enablePrinttagIN As Boolean
            Get
                Return bEnableReprint
            End Get
        End Property

        Public ReadOnly Property block_user_retrieve_onhand As Boolean
            Get
                Return blockUserIfNotRuleAllowed
            End Get
        End Property

        Public ReadOnly Property PromptUserFIFO As Boolean
            Get
                Return promptUserIfNotRuleAllowed
            End Get
        End Property

        Public ReadOnly Property CompanyBaseCurrency As String
            Get
                Return g_BaseCurrency
            End Get
        End Property

        ''' <summary>The company's amount format, "#,##0." and a 0 per currency place.</summary>
        Public ReadOnly Property CompanyCurrencyFormat As String
            Get
                ' With g_CurrencyPlace 2 the format is "#,##0.00"; with 0 it is "#,##0." with no
                ' digit after the point.
                Return "#,##0." & New String("0"c, g_CurrencyPlace)
            End Get
        End Property

        Public ReadOnly Property sCurrencyFormatInfo As CultureInfo
            Get
                Return g_USFormatInfo
            End Get
        End Property

        ''' <summary>Format of the dates the screen shows.</summary>
        Public ReadOnly Property gcSQLDateFormat As String
            Get
                Return g_DateFormat
            End Get
        End Property

        ''' <summary>When the hit ranking was last reset.</summary>
        Public Property resetHitRankDate As Object
            Get
                ' Reads and writes the same Shared pResetBalanceDate that LoadDBSetting sets from
                ' reset_date.
                Return pResetBalanceDate
            End Get
            Set(ByVal value As Object)
                pResetBalanceDate = value
            End Set
        End Property

        Public ReadOnly Property DBstg As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public ReadOnly Property objLangCap As Integer
            Get
                ' Returns the current company ID under this name.
                Return g_CompanyID
            End Get
        End Property
    End Class
#End Region

End Class

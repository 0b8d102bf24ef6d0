Imports System.Globalization
Imports System.Data.SqlClient
Imports System.IO
Imports Chronos.EStockCard

' The program's globals: the state every screen reads (database connection, company, user, main
' window, number and date formats, edition and licence), the modules the code names (Globals,
' modMain, modSystemInfo, SystemLogging, ...) and the small shared helpers they call.
' One declaration per thing: the code reads several of them under more than one name; those names
' are properties that read and write the one field.
Namespace Global

    ''' <summary>
    ''' State of the running program. The start-up module and the login fill it; every screen reads it.
    ''' </summary>
    Public Module Globals

#Region "Database connection"
        ''' <summary>The company database the program works on; the login sets it.</summary>
        Public g_DbConnection As DBsetting

        Public ReadOnly Property DBConnection As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public ReadOnly Property g_DBsetting As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public Property g_DB As DBsetting
            Get
                Return g_DbConnection
            End Get
            Set(ByVal value As DBsetting)
                g_DbConnection = value
            End Set
        End Property

        Public Property gdbSetting As DBsetting
            Get
                Return g_DbConnection
            End Get
            Set(ByVal value As DBsetting)
                g_DbConnection = value
            End Set
        End Property

        Public Property DBsetting As DBsetting
            Get
                Return g_DbConnection
            End Get
            Set(ByVal value As DBsetting)
                g_DbConnection = value
            End Set
        End Property

        Public ReadOnly Property oDBEngine As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public ReadOnly Property DB_SETTING As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public ReadOnly Property g_CompDBsetting As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public ReadOnly Property MainDBSet As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public ReadOnly Property gc_dbSet As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public ReadOnly Property mydbsettings As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public ReadOnly Property dbConn As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public ReadOnly Property gcon As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public ReadOnly Property objDBSetting As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public ReadOnly Property gConnection As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public ReadOnly Property goDBCon As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public ReadOnly Property g_DBConfig As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public ReadOnly Property strConnstring As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public ReadOnly Property gsDBName As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public ReadOnly Property ConnStr As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public ReadOnly Property g_strConnection As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        ''' <summary>Seconds a long query may run (reports, schema upgrade, transactions).</summary>
        Public g_CommandTimeout As Integer = 3600

        Public ReadOnly Property CommandTimeOut As Integer
            Get
                Return g_CommandTimeout
            End Get
        End Property

        Public ReadOnly Property gintCommandTimeOut As Integer
            Get
                Return g_CommandTimeout
            End Get
        End Property
#End Region

#Region "Company"
        ''' <summary>ID of the company the user logged in to; the login sets it.</summary>
        Public g_CompanyID As Integer

        Public ReadOnly Property CompanyID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property

        Public ReadOnly Property intCompanyID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property

        ''' <summary>Name of the company the user logged in to.</summary>
        Public g_CompanyName As String = String.Empty

        Public ReadOnly Property gCompanyName As String
            Get
                Return g_CompanyName
            End Get
        End Property

        Public Property gintCompanyID As Integer
            Get
                Return g_CompanyID
            End Get
            Set(ByVal value As Integer)
                g_CompanyID = value
            End Set
        End Property

        Public ReadOnly Property gCompanyID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property

        Public ReadOnly Property g_intCompanyID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property

        Public ReadOnly Property gn_company_id As Integer
            Get
                Return g_CompanyID
            End Get
        End Property

        Public ReadOnly Property CurrentCompanyId As Integer
            Get
                Return g_CompanyID
            End Get
        End Property

        Public ReadOnly Property gintCurrentCompanyID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property

        Public ReadOnly Property g_intUserCompanyKey As Integer
            Get
                Return g_CompanyID
            End Get
        End Property

        Public ReadOnly Property gsCompanyID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property

        ''' <summary>The company's base currency code (Company Profile [Base Currency]).</summary>
        Public g_BaseCurrency As String = String.Empty
#End Region

#Region "Current user"
        ''' <summary>The logged-in user with the privileges read for the company; the login sets it.</summary>
        Public g_CurrentUser As ClsUserManager

        ''' <summary>Type of the logged-in user, shown in the main window's title.</summary>
        Public g_CurrentUserType As String = String.Empty

        Public Property g_CurrentUserID As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
            Set(ByVal value As ClsUserManager)
                g_CurrentUser = value
            End Set
        End Property

        Public ReadOnly Property CurrentUser As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property

        Public ReadOnly Property UserInfo As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property

        Public ReadOnly Property GlobalUser As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property

        Public ReadOnly Property gUserInfo As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property

        Public ReadOnly Property g_objCurrentUser As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property

        Public ReadOnly Property gobjUser As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property

        Public ReadOnly Property gCurrentUser As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property

        Public ReadOnly Property gUser As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property

        Public ReadOnly Property goCurrentUser As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property

        Public ReadOnly Property gobjCurrentUser As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property

        Public ReadOnly Property g_CHUser As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property

        Public ReadOnly Property gc_User As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property

        Public ReadOnly Property LoginUser As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property

        Public ReadOnly Property objUserInfo As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property

        ''' <summary>User name and full name of the company's administrator, read by Common.GetExistAdmin for the free edition's automatic login.</summary>
        Public gn_get_exist_username As String = String.Empty
        Public gn_getexist_loginName As String = String.Empty
#End Region

#Region "Main window"
        ''' <summary>The main window; the start-up module creates and shows it.</summary>
        Public g_MainForm As XtraFrmMain

        Public ReadOnly Property gMainForm As XtraFrmMain
            Get
                Return g_MainForm
            End Get
        End Property

        Public ReadOnly Property g_DevXtraMain As XtraFrmMain
            Get
                Return g_MainForm
            End Get
        End Property

        Public ReadOnly Property goMain As XtraFrmMain
            Get
                Return g_MainForm
            End Get
        End Property

        Public ReadOnly Property g_frmMain As XtraFrmMain
            Get
                Return g_MainForm
            End Get
        End Property

        Public ReadOnly Property gFrmMain As XtraFrmMain
            Get
                Return g_MainForm
            End Get
        End Property

        Public ReadOnly Property MainForm As XtraFrmMain
            Get
                Return g_MainForm
            End Get
        End Property

        Public ReadOnly Property frmMain As XtraFrmMain
            Get
                Return g_MainForm
            End Get
        End Property

        ''' <summary>The session's shared objects as one object (connection, company, user, main window).</summary>
        Public ReadOnly f As New GlobalObjects

        Public ReadOnly Property g_User As GlobalObjects
            Get
                Return f
            End Get
        End Property

        Public ReadOnly Property _globalObjects As GlobalObjects
            Get
                Return f
            End Get
        End Property
#End Region

#Region "Number and date formats"
        ''' <summary>The machine's own culture, taken at start-up before the program sets its own.</summary>
        Public g_SystemFormatInfo As CultureInfo = CultureInfo.CurrentCulture
        ''' <summary>The culture the program formats and parses with (settings language, decimal places, date format).</summary>
        Public g_USFormatInfo As CultureInfo = CultureInfo.CurrentCulture
        ''' <summary>The same culture with the currency decimal places for every number.</summary>
        Public g_MalaysiaFormatInfo As CultureInfo = CultureInfo.CurrentCulture

        ''' <summary>Decimal places of quantities and unit prices (setting decimalallowed).</summary>
        Public g_DecimalPlace As Integer = 2
        ''' <summary>Decimal places of amounts (setting CurrencyPlaces).</summary>
        Public g_CurrencyPlace As Integer = 2
        ''' <summary>Display format of unit prices, "N" and the decimal places.</summary>
        Public g_UnitPrice As String = "N2"
        ''' <summary>Display format of amounts, "C" and the currency places.</summary>
        Public g_CurrencyPrice As String = "C2"
        ''' <summary>Short date pattern; the Date_Format setting replaces it when set.</summary>
        Public g_DateFormat As String = "dd/MM/yyyy"

        Public ReadOnly Property g_intDecimalPlaces As Integer
            Get
                Return g_DecimalPlace
            End Get
        End Property

        Public ReadOnly Property gintDecimalPlaces As Integer
            Get
                Return g_DecimalPlace
            End Get
        End Property

        Public ReadOnly Property g_strDateFormat As String
            Get
                Return g_DateFormat
            End Get
        End Property

        Public ReadOnly Property gstrDateFormat As String
            Get
                Return g_DateFormat
            End Get
        End Property

        Public ReadOnly Property gs_DateFormat As String
            Get
                Return g_DateFormat
            End Get
        End Property

        Public ReadOnly Property AppCulture As CultureInfo
            Get
                Return g_USFormatInfo
            End Get
        End Property
#End Region

#Region "Product, edition and licence"
        ''' <summary>Folder under the user's local application data that holds the user settings.</summary>
        Public ReadOnly g_CompanyFolderName As String = My.Application.Info.CompanyName
        ''' <summary>Publisher and application folders of the licence files (the ones 001 reads).</summary>
        Public ReadOnly g_AppCompanyName As String = LicenseGuard.KeyVault.LicenseFilePattern
        Public ReadOnly g_AppProductName As String = LicenseGuard.KeyVault.ProductKey
        ''' <summary>Caption of the edition that package_module selects.</summary>
        Public g_ProductEdition As String = String.Empty
        ''' <summary>True for the free edition (the licence reader sets it).</summary>
        Public gFCversion As Boolean
        ''' <summary>True when a registration file exists.</summary>
        Public gfieldRegistered As Boolean
        ''' <summary>True when this machine runs the database server.</summary>
        Public g_IsServer As Boolean
        Public g_LicenseManager As Licensing.clsLicenseManager
        Public ReadOnly Property g_AA As Licensing.clsLicenseManager
            Get
                Return g_LicenseManager
            End Get
        End Property
        Public ReadOnly Property MASTER_INFO As Licensing.clsLicenseManager
            Get
                Return g_LicenseManager
            End Get
        End Property
        ' The licence manager and its files' publisher and application folders under the names the
        ' company registration dialog uses; it registers a trial while no full licence is in place.
        Public ReadOnly Property LicenseManager As Licensing.clsLicenseManager
            Get
                Return g_LicenseManager
            End Get
        End Property
        Public ReadOnly Property LicenseProductCode As String
            Get
                Return g_AppCompanyName
            End Get
        End Property
        ' The same folders under the names the exception reporter opens the licence files with.
        Public ReadOnly Property g_enumLicenceType As String
            Get
                Return g_AppCompanyName
            End Get
        End Property
        Public ReadOnly Property g_iESCCMCount As String
            Get
                Return g_AppProductName
            End Get
        End Property
        Public ReadOnly Property LicenseProductKey As String
            Get
                Return g_AppProductName
            End Get
        End Property
        Public ReadOnly Property IsDoTrial As Boolean
            Get
                Return gFCversion OrElse g_LicenseManager Is Nothing OrElse g_LicenseManager.IsEvalution
            End Get
        End Property
        ''' <summary>True when the login found the licence invalid or the trial/subscription over (reduced mode).</summary>
        Public g_IsEvalutionPeriodExpired As Boolean
        ''' <summary>The vendor's page where the product is bought.</summary>
        Public Const g_BUY_URL As String = "http://www.stockvendor.example/"
        Public g_ProductArray As ProductEditionLimitControl
        Public ReadOnly Property g_LimitCheck As ProductEditionLimitControl
            Get
                Return g_ProductArray
            End Get
        End Property
        ''' <summary>Caption of the edition (login window).</summary>
        Public ReadOnly Property g_ModuleEditionName As String
            Get
                Return g_ProductEdition
            End Get
        End Property
        ''' <summary>True for the warehouse-lite licence, which skips the company profile dialog at login.</summary>
        Public g_bLicensedForWarehouseLite As Boolean
        ''' <summary>Version of the running program (the splash screen sets them).</summary>
        Public g_ASM_MAJOR As Integer
        Public g_ASM_MINOR As Integer
        Public g_ASM_BUILD As Integer
        ''' <summary>Culture of the windows, when the splash screen sets one.</summary>
        Public g_oWinFormCulture As CultureInfo
        ''' <summary>Licence type of a demonstration (evaluation) licence.</summary>
        Public Const LICENSE_TYPE_DEMO As String = "EVAL"
        ''' <summary>The language setting's value for Chinese.</summary>
        Public Const g_ChineseName As String = "zh-CHS"
#End Region

#Region "Paths and devices"
        ''' <summary>Folder of the report layouts.</summary>
        Public gPathConfig As String = String.Empty
        ''' <summary>Program data folders for all users and for this user.</summary>
        Public gUserProgramData As String = String.Empty
        Public gUserProgramDataDef As String = String.Empty
        ''' <summary>Printer of the over-bar labels (setting overbarprinter).</summary>
        Public g_overbarprinter As String = String.Empty
        ''' <summary>Windows service of the program's database server.</summary>
        Public g_strServiceName As String = "MSSQL$ESTOCKCARD3"
        ''' <summary>The program's own SQL Server instance on this machine, where the installed instances are listed, and its login.</summary>
        Public Const g_EstockCardInstanceName As String = "ESTOCKCARD3"
        Public ReadOnly Property g_ApplocalInstanceName As String
            Get
                Return g_EstockCardInstanceName
            End Get
        End Property
        Public Const g_mssqlserver_reg_key As String = "SOFTWARE\Microsoft\Microsoft SQL Server"
        Public Const g_sa_login As String = "sa"
        Public Const g_sa_pwd As String = "<sa-password>"
        ''' <summary>Sign-in mode the login uses with that login (SQL Server sign-in).</summary>
        Public Const g_windowLoginText As String = "SQL"
        Public ReadOnly Property g_util_login_windows_text As String
            Get
                Return g_windowLoginText
            End Get
        End Property
        ''' <summary>The connection the splash screen makes.</summary>
        Public Property g_odb_setting As DBsetting
            Get
                Return g_DbConnection
            End Get
            Set(ByVal value As DBsetting)
                g_DbConnection = value
            End Set
        End Property
        ''' <summary>The existing administrator's name and password the reduced mode logs in with.</summary>
        Public ReadOnly Property g_UserName As String
            Get
                Return gn_get_exist_username
            End Get
        End Property
        Public g_UserPasswd As String = String.Empty
        ''' <summary>The migration of v2.16 data (the main window runs it).</summary>
        Public ReadOnly Property g_migrationTools As XtraFrmMain
            Get
                Return g_MainForm
            End Get
        End Property

        ''' <summary>True when the connected database has a table of this name.</summary>
        Public Function HaveTable(ByVal tableName As String) As Boolean
            If g_DbConnection Is Nothing Then Return False
            Try
                g_DbConnection.OpenDB()
                Using cmd As New SqlCommand("SELECT COUNT(*) FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = @name", g_DbConnection.DBConnection)
                    cmd.Parameters.AddWithValue("@name", tableName)
                    Return CInt(cmd.ExecuteScalar()) > 0
                End Using
            Catch ex As Exception
                Return False
            End Try
        End Function
        ''' <summary>The program's folder (no separator at the end).</summary>
        Public ReadOnly Property AppPath As String
            Get
                Return Application.StartupPath
            End Get
        End Property

        ''' <summary>The program's folder with the separator at the end (print preview settings go under it).</summary>
        Public ReadOnly Property PROGRAME_PATH As String
            Get
                Return AppPath & "\"
            End Get
        End Property

        ''' <summary>The document layout store the print preview reads stored layouts from.</summary>
        Public ReadOnly Property DOC_FORM_CON As XtraFrmRptDesign
            Get
                Return ReportModule.ReportService.GetInstance()
            End Get
        End Property

        ''' <summary>The company the default print documents are kept for.</summary>
        Public ReadOnly Property SystemModule As Integer
            Get
                Return g_CompanyID
            End Get
        End Property

        ''' <summary>Padding the layouts get when their one-shot padding upgrade runs.</summary>
        Public gLayoutPadding As Integer = 2

        Public ReadOnly Property gDateFormat As String
            Get
                Return g_DateFormat
            End Get
        End Property
#End Region

#Region "Grid layouts and attachments"
        ''' <summary>Applies the grid's column layout saved for this key, user and company (UserLayoutFile).</summary>
        Public Function LoadGridLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As Object, ByVal company As Object) As Boolean
            Return UserLayoutFile.Restore(view, key, userID, company)
        End Function

        ''' <summary>Keeps the grid's column layout for this key, user and company (UserLayoutFile).</summary>
        Public Sub SaveGridLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As Object, ByVal company As Object)
            UserLayoutFile.Save(view, key, userID, company)
        End Sub

        ''' <summary>
        ''' Shows how many attachments a document holds in its hyperlink box (deleted rows not
        ''' counted); with none, the box invites the user to open the attachment dialog.
        ''' </summary>
        Public Sub PopulateAttachmentHyperLink(ByVal edit As DevExpress.XtraEditors.HyperLinkEdit, ByVal dt As DataTable)
            Dim n As Integer = 0
            If dt IsNot Nothing Then
                For Each dr As DataRow In dt.Rows
                    If dr.RowState <> DataRowState.Deleted Then n += 1
                Next
            End If
            edit.EditValue = If(n = 0, "<Please click here to open the attachment>", n & " Attachment(s)")
        End Sub
#End Region

#Region "SQL text"
        ''' <summary>
        ''' Makes text safe to put between single quotes in SQL text: each ' becomes ''. Nothing gives "".
        ''' </summary>
        Public Function FixQuote(ByVal value As Object) As String
            If value Is Nothing OrElse Convert.IsDBNull(value) Then Return String.Empty
            Return value.ToString.Replace("'", "''")
        End Function

        ''' <summary>The text as an SQL string literal, quotes included: O'Neil gives 'O''Neil'.</summary>
        Public Function QuotedStr(ByVal value As Object) As String
            Return "'" & FixQuote(value) & "'"
        End Function

        Public Function CPMEncStr(ByVal value As Object) As String
            Return FixQuote(value)
        End Function

        Public Function sqlSafe(ByVal value As Object) As String
            Return FixQuote(value)
        End Function

        ''' <summary>The text with each quote doubled; its callers put it inside their own quotes.</summary>
        Public Function SQLString(ByVal value As Object) As String
            Return FixQuote(value)
        End Function

        Public Function AddSingleWord(ByVal value As Object) As String
            Return QuotedStr(value)
        End Function

        Public Function EscapeQuote(ByVal value As Object) As String
            Return FixQuote(value)
        End Function

        Public Function ReplaceQuote(ByVal value As Object) As String
            Return FixQuote(value)
        End Function

        Public Function ReplaceSingleQuote(ByVal value As Object) As String
            Return FixQuote(value)
        End Function

        Public Function SafeSqlLiteral(ByVal value As Object) As String
            Return FixQuote(value)
        End Function

        Public Function FixApostrophes(ByVal value As Object) As String
            Return FixQuote(value)
        End Function

        Public Function SQLEscape(ByVal value As Object) As String
            Return FixQuote(value)
        End Function

        Public Function QuoteFilter(ByVal value As Object) As String
            Return FixQuote(value)
        End Function

        Public Function SplitApostrophe(ByVal value As Object) As String
            Return FixQuote(value)
        End Function

        Public Function EscapeSQL(ByVal value As Object) As String
            Return FixQuote(value)
        End Function

        Public Function EscapeSingleQuote(ByVal value As Object) As String
            Return FixQuote(value)
        End Function

        Public Function FilterString(ByVal value As Object) As String
            Return QuotedStr(value)
        End Function

        ''' <summary>The text with each quote doubled; its callers put it inside their own quotes.</summary>
        Public Function SafeSQL(ByVal value As Object) As String
            Return FixQuote(value)
        End Function

        Public Function FormatSQLString(ByVal value As Object) As String
            Return QuotedStr(value)
        End Function
#End Region

    End Module

    ''' <summary>
    ''' The session's shared objects under the names the code reads them by: each property reads the
    ''' one global.
    ''' </summary>
    Public NotInheritable Class GlobalObjects
        Public ReadOnly Property clsDB As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public ReadOnly Property DbConn As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public ReadOnly Property CompanyID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property

        ''' <summary>The logged-in user, whose privileges decide what a screen allows.</summary>
        Public ReadOnly Property acPin As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property

        Public ReadOnly Property UserAccess As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property

        Public ReadOnly Property frmMain As XtraFrmMain
            Get
                Return g_MainForm
            End Get
        End Property

        Public ReadOnly Property frmXtraMain As XtraFrmMain
            Get
                Return g_MainForm
            End Get
        End Property

        Public ReadOnly Property DBConnection As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public ReadOnly Property Connection As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public ReadOnly Property ClientConnection As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public ReadOnly Property DBSetting As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public ReadOnly Property DatabaseName As String
            Get
                Return g_DbConnection.DatabaseName
            End Get
        End Property

        ''' <summary>The company the operation start page's document lists are read for.</summary>
        Public ReadOnly Property VariableModule As Integer
            Get
                Return g_CompanyID
            End Get
        End Property

        Public ReadOnly Property CompanyCode As Integer
            Get
                Return g_CompanyID
            End Get
        End Property

        Public ReadOnly Property RegID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property

        Public ReadOnly Property CurrentUser As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property

        Public ReadOnly Property BaseCurrency As String
            Get
                Return g_BaseCurrency
            End Get
        End Property

        ''' <summary>Decimal places of quantities typed in.</summary>
        Public ReadOnly Property InputQtyDecimalPoint As Integer
            Get
                Return g_DecimalPlace
            End Get
        End Property

        ''' <summary>ID of the logged-in user.</summary>
        Public ReadOnly Property UserID As String
            Get
                Return g_CurrentUser.UserID
            End Get
        End Property

        Public ReadOnly Property ConnectionString As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public ReadOnly Property DBName As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public ReadOnly Property LocalDBConn As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public ReadOnly Property LocalCurrency As String
            Get
                Return g_BaseCurrency
            End Get
        End Property

        ''' <summary>What the edition allows (limits and locked features).</summary>
        Public ReadOnly Property UserProfile As ProductEditionLimitControl
            Get
                Return g_ProductArray
            End Get
        End Property

        ''' <summary>True when the logged-in user holds the privilege.</summary>
        Public Function IsPrivilegesCodeAllowed(ByVal code As String) As Boolean
            Return g_CurrentUser.IsPrivilegesCodeAllowed(code)
        End Function

        ''' <summary>Size of the NVARCHAR parameters the documents' saves send.</summary>
        Public ReadOnly Property NVarcharLength As Integer
            Get
                Return 4000
            End Get
        End Property

        ''' <summary>The logged-in user, who signs the documents saved.</summary>
        Public ReadOnly Property Signature As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property

        Public ReadOnly Property AllowDecimal As Integer
            Get
                Return g_DecimalPlace
            End Get
        End Property

        Public ReadOnly Property m_objConnection As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        ''' <summary>Set when a report query failed (RAFramework.eStockCard.GlobalVariable.ev).</summary>
        Public Property ReportQueryFailed As Boolean
            Get
                Return Global.RAFramework.eStockCard.GlobalVariable.ev
            End Get
            Set(ByVal value As Boolean)
                Global.RAFramework.eStockCard.GlobalVariable.ev = value
            End Set
        End Property

        Public ReadOnly Property fc As Boolean
            Get
                Return gFCversion
            End Get
        End Property

        ''' <summary>The logged-in user, whose privileges the screens check.</summary>
        Public ReadOnly Property SecurityManager As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property

        Public Property fj As ProductEditionLimitControl
            Get
                Return g_ProductArray
            End Get
            Set(ByVal value As ProductEditionLimitControl)
                g_ProductArray = value
            End Set
        End Property

        Public ReadOnly Property Z1t4dLcctf As Licensing.clsLicenseManager
            Get
                Return g_LicenseManager
            End Get
        End Property

        ' The licence files' publisher and application folders and the buy page.
        Public ReadOnly Property UUDD7QHIKH As String
            Get
                Return g_AppCompanyName
            End Get
        End Property

        Public ReadOnly Property kUIDYD0SIF As String
            Get
                Return g_AppProductName
            End Get
        End Property

        Public ReadOnly Property vFD4FENqA1 As String
            Get
                Return g_BUY_URL
            End Get
        End Property

        ''' <summary>True after the main window found the database server unreachable (it showed the reconnect dialog).</summary>
        Public ServerConnectionLost As Boolean

        Public Function EscapeSqlString(ByVal value As Object) As String
            Return FixQuote(value)
        End Function

        ' The same session values under the names the warehouse screens use (stock reserve, stock IN
        ' and its retrieve screen).
        Public ReadOnly Property LoginUser As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property

        ''' <summary>Product name the user's saved dock panels are filed under.</summary>
        Public ReadOnly Property AppDesc As String
            Get
                Return g_AppProductName
            End Get
        End Property

        ''' <summary>Decimal places of quantities.</summary>
        Public ReadOnly Property intQtyDecimal As Integer
            Get
                Return g_DecimalPlace
            End Get
        End Property

        Public Function ReplaceSingleQuotation(ByVal value As Object) As String
            Return FixQuote(value)
        End Function

        ''' <summary>Restores the dock panel's size the user saved for the screen (UserLayoutFile).</summary>
        Public Sub RestoreDockPanelSize(ByVal panel As DevExpress.XtraBars.Docking.DockPanel, ByVal screenName As String, ByVal userID As String, ByVal appDesc As String)
            UserLayoutFile.Restore(panel, screenName & "_" & panel.Name, userID, appDesc)
        End Sub

        ''' <summary>True while stock IN may add the items and list values it does not know yet.</summary>
        Public Property IsAllowToReceiveFromIN As Boolean = True

        ''' <summary>True when adding an item checks the edition's product limit first (the free edition).</summary>
        Public ReadOnly Property isExcceedCheckProductLimit As Boolean
            Get
                Return gFCversion
            End Get
        End Property

        ''' <summary>
        ''' Sizes the program defines, by key and field: ProductCodeLength's DefineLength is the longest
        ''' item code the product screen takes (30). Other keys set no limit.
        ''' </summary>
        Public Function geSystemDefine(ByVal key As String, ByVal field As String) As Integer
            If String.Equals(key, "ProductCodeLength", StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(field, "DefineLength", StringComparison.OrdinalIgnoreCase) Then Return 30
            Return Integer.MaxValue
        End Function

        ''' <summary>The session's logged-in user (the sales return's stock-in postings read its UserID).</summary>
        Public ReadOnly Property appSession As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property

        ''' <summary>
        ''' A code as the stock ledger stores it: the IN postings and the screens that read them keep
        ''' codes as typed, so the text is written as it is (Nothing gives Nothing).
        ''' </summary>
        Public Function EncryptData(ByVal value As String) As String
            Return value
        End Function
    End Class

    ''' <summary>The user's preferences the item lookups are ordered by.</summary>
    Public NotInheritable Class usercontext
        Public Shared ReadOnly CurrentContext As New UserContextInfo

        Public NotInheritable Class UserContextInfo
            ''' <summary>ORDER BY list of the item lookups.</summary>
            Public ItemSortOrder As String = "ItemCode"
        End Class
    End Class

    ''' <summary>String helpers the SQL text is built with.</summary>
    Public Module StringSqlExtensions
        ''' <summary>The text with each ' doubled, for use between quotes (keyword and code searches).</summary>
        <System.Runtime.CompilerServices.Extension()>
        Public Function NoCommaStr(ByVal value As String) As String
            Return FixQuote(value)
        End Function

        ''' <summary>The text with each ' doubled, for use between quotes.</summary>
        <System.Runtime.CompilerServices.Extension()>
        Public Function Clean(ByVal value As String) As String
            Return FixQuote(value)
        End Function

        ''' <summary>The text as an SQL string literal, quotes included.</summary>
        <System.Runtime.CompilerServices.Extension()>
        Public Function ToSQL(ByVal value As String) As String
            Return QuotedStr(value)
        End Function

        <System.Runtime.CompilerServices.Extension()>
        Public Function SQLQuote(ByVal value As String) As String
            Return QuotedStr(value)
        End Function

        ''' <summary>Caption of a location's first level (its code).</summary>
        <System.Runtime.CompilerServices.Extension()>
        Public Function LocationDescriptor1(ByVal dbset As DBsetting) As String
            Return "Code"
        End Function

        ''' <summary>Caption of a location's second level (its description).</summary>
        <System.Runtime.CompilerServices.Extension()>
        Public Function LocationDescriptor2(ByVal dbset As DBsetting) As String
            Return "Description"
        End Function

        ''' <summary>Caption of a location's third level (its second description).</summary>
        <System.Runtime.CompilerServices.Extension()>
        Public Function LocationDescriptor3(ByVal dbset As DBsetting) As String
            Return "Description 2"
        End Function
    End Module

    ''' <summary>Error handling of the program's windows.</summary>
    Public Module modMain

        ' Report types of the company and vendor reports whose name cells open the record.
        Public Const COMP_VEND_REPORT1 As String = "COMP_VEND_REPORT1"
        Public Const COMP_VEND_REPORT6 As String = "COMP_VEND_REPORT6"
        Public Const COMP_VEND_REPORT8 As String = "COMP_VEND_REPORT8"
        Public Const COMP_VEND_REPORT11 As String = "COMP_VEND_REPORT11"
        Public Const COMP_VEND_REPORT12 As String = "COMP_VEND_REPORT12"
        Public Const COMP_VEND_REPORT14 As String = "COMP_VEND_REPORT14"

        ''' <summary>
        ''' Handles an exception no window caught: writes it to the log and shows its message; the
        ''' program goes on.
        ''' </summary>
        Public Sub GlobalExceptionHandler(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
            SystemLogging.WriteLog("Unhandled exception: " & e.Exception.ToString)
            MessageBox.Show(e.Exception.Message, My.Application.Info.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub

        ''' <summary>
        ''' True when the program may write into its folder under the common application data (all
        ''' users); the report layouts go there, otherwise under the user's own application data.
        ''' </summary>
        Public Function HasWritePermissionOnDir() As Boolean
            Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), My.Application.Info.CompanyName, My.Application.Info.ProductName)
            Try
                Directory.CreateDirectory(folder)
                Dim probe As String = Path.Combine(folder, Guid.NewGuid.ToString("N") & ".tmp")
                File.WriteAllText(probe, String.Empty)
                File.Delete(probe)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function
    End Module

    ''' <summary>The program's log file, one line per entry with its time.</summary>
    Public Module SystemLogging
        ''' <summary>Log file under the user's local application data.</summary>
        Public ReadOnly Property LogFile As String
            Get
                Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), My.Application.Info.CompanyName, My.Application.Info.ProductName, "eStockCard.log")
            End Get
        End Property

        ''' <summary>Appends a line to the log; a log that can't be written is skipped.</summary>
        Public Sub WriteLog(ByVal message As String)
            Try
                Directory.CreateDirectory(Path.GetDirectoryName(LogFile))
                File.AppendAllText(LogFile, Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message & Environment.NewLine)
            Catch ex As Exception
            End Try
        End Sub
    End Module

    ''' <summary>Writes the machine and program facts to the log at start-up.</summary>
    Public Module modSystemInfo
        Public Sub LogSystemInfo()
            With My.Application.Info
                SystemLogging.WriteLog(.ProductName & " " & .Version.ToString & " starts")
            End With
            SystemLogging.WriteLog("OS: " & Environment.OSVersion.ToString & ", 64-bit: " & Environment.Is64BitOperatingSystem & ", CLR: " & Environment.Version.ToString)
            SystemLogging.WriteLog("Machine: " & Environment.MachineName & ", user: " & Environment.UserName & ", culture: " & CultureInfo.CurrentCulture.Name)
        End Sub
    End Module

    ''' <summary>Document types a transaction's revision, attachment and pick checks are made for.</summary>
    Public NotInheritable Class DocType
        Public Const BudgetUtilization As String = "BU"
        Public Const PurchaseRequisition As String = "PR"
        Public Const Quotation As String = "SALES_QUOTATION"
        Public Const SalesOrder As String = "SO"
        Public Const DeliveryOrder As String = "SalesDeliveryOrder"
        Public Const CashSales As String = "CS"
        Public Const Invoice As String = "SI"
        Public Const CreditNote As String = "CN"
        Public Const AutoPicking As String = "AP"
        Public Const Picking As String = "PK"
        Public Const Packing As String = "PA"
        Public Const PLAccount As String = "PL"
        Public Const StockIn As String = "IN"
        Public Const StockOut As String = "OUT"
        Public Const Transfer As String = "TR"
        Public Const StockReturn As String = "RT"
        Public Const StockTake As String = "ST"
        ' Master files the main window's navigation opens.
        Public Const Customer As String = "Customer"
        Public Const Supplier As String = "Supplier"
        Public Const Product As String = "Product"
        Public Const UOM As String = "UOM"
        Public Const TransactionType As String = "Table5" ' the general viewer's list of them (MAINT_OPERATION_TASK), as the tree's node sets it
        Public Const CompanyProfile As String = "SYSTEM"
    End Class

    ''' <summary>Status texts of a document (the Status column of the document tables).</summary>
    ''' <summary>
    ''' Document type codes the print preview passes as a document's look-up type: where the
    ''' document's business class reads its master and lines by revision number under one case of
    ''' its GetTransactionMaster/GetTransactionDetail, the code is that case's name.
    ''' </summary>
    Public NotInheritable Class EnumDocType
        Public Const QT As String = clsSystemConstant.TxnIntegerType.typeMaster
        Public Const SO As String = "SO"
        Public Const SK As String = clsNewSalesPack.SalesPackingTXN
        Public Const SP As String = "SP"
        Public Const SHP As String = "SHIPLIST"
        Public Const [DO] As String = "DO"
        Public Const IV As String = "IV"
        Public Const CS As String = SalesTxnType.CashSales
        Public Const SLR As String = "Normal"
        Public Const RP As String = "SRPCombine"
        Public Const PO As String = "ByDO"
        Public Const GRN As String = "GRN"
        Public Const GRT As String = clsNewGoodsReturn.TransactionMaster
        Public Const PB As String = clsPurchaseBill.PurchaseBillMaster.TABLE
        Public Const PPY As String = "Purchase Payment"
    End Class

    ''' <summary>The signed-in user's profile.</summary>
    Public NotInheritable Class UserSetting
        Public Shared ReadOnly Property rpstUserProfile As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property
    End Class

    ''' <summary>Look-up table names of the default print document (Common.GetIDValue).</summary>
    Public NotInheritable Class TransactionType
        Public Const frmStockCardNew As String = "frmStockCardNew"
    End Class

    Public NotInheritable Class EnumDocStatus
        Public Const Closed As String = "Closed"
        Public Const Cancelled As String = "Cancelled"
        Public Const Replaced As String = "Replaced"
    End Class

    ''' <summary>SQL text helpers under the names the code calls them by.</summary>
    Public NotInheritable Class SqlHelper
        Public Shared Function EscapeQuote(ByVal value As Object) As String
            Return FixQuote(value)
        End Function

        Public Shared Function EscapeQuotes(ByVal value As Object) As String
            Return FixQuote(value)
        End Function
    End Class

    Public NotInheritable Class clsUtilities
        Public Shared Function AddSingleWord(ByVal value As Object) As String
            Return QuotedStr(value)
        End Function
    End Class

    ''' <summary>The program's folders, connection and SQL text helpers under the names the report, product and handheld screens use.</summary>
    Public NotInheritable Class clsCommon
        ''' <summary>Folder where the handheld's offline database is built: the program data of all users.</summary>
        Public Shared ReadOnly Property GlobalDownPath As String
            Get
                Return gUserProgramData
            End Get
        End Property

        Public Shared ReadOnly Property APP_PATH_GENERALSETTING As String
            Get
                Return gUserProgramData
            End Get
        End Property

        Public Shared ReadOnly Property ocommon As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public Shared Function ConvertStringToSQLString(ByVal value As Object) As String
            Return FixQuote(value)
        End Function

        Public Shared Function InsertStr(ByVal value As Object) As String
            Return FixQuote(value)
        End Function
    End Class

    ''' <summary>The item lookup under the name the goods receiving screen uses.</summary>
    Public NotInheritable Class ItemLookupCommon
        Public Shared Sub PopulateItemLookup(ByVal dbset As DBsetting, ByVal status As Integer, ByVal companyID As Integer, ByVal lookup As DevExpress.XtraEditors.GridLookUpEdit, ByVal type As ItemType)
            ResourceCommon.PopulateItemLookup(dbset, status, companyID, lookup, type)
        End Sub
    End Class

    Public NotInheritable Class Functions
        ''' <summary>Smallest size of a lookup's drop-down.</summary>
        Public Shared ReadOnly _MinimumLookupPopUpSize As New Size(400, 300)

        Public Shared Function MakeSafeQuery(ByVal value As Object) As String
            Return FixQuote(value)
        End Function
    End Class

    ''' <summary>The session as the shared lookups read it: connection, company, user, timeouts.</summary>
    Public NotInheritable Class GlobalVar
        Public Shared ReadOnly Property Sync As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public Shared ReadOnly Property vTimeOut As Integer
            Get
                Return g_CommandTimeout
            End Get
        End Property

        Public Shared ReadOnly Property iCmdTimeOut As Integer
            Get
                Return g_CommandTimeout
            End Get
        End Property

        Public Shared ReadOnly Property CompanyID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property

        Public Shared ReadOnly Property CurrencyCode As String
            Get
                Return g_BaseCurrency
            End Get
        End Property

        Public Shared ReadOnly Property sDateFormat As String
            Get
                Return g_DateFormat
            End Get
        End Property

        Public Shared ReadOnly Property UserInfo As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property

        Public Shared ReadOnly Property AppSession As GlobalObjects
            Get
                Return Globals.f
            End Get
        End Property
    End Class

    ''' <summary>The master database and company that the item and purchase-order helpers work on.</summary>
    Public NotInheritable Class ClsSystem
        Public Shared ReadOnly Property db_MngSetting As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public Shared ReadOnly Property strCurBranch As Integer
            Get
                Return g_CompanyID
            End Get
        End Property

        ''' <summary>Item type of items added on the fly: merchandise, the stocked kind the product screen offers.</summary>
        Public Shared ReadOnly Property i_InventoryTypeDef As String
            Get
                Return "MERCHANDISE"
            End Get
        End Property

        ''' <summary>The picture stored under this ID (table pictures, file kfilename), or Nothing.</summary>
        Public Shared Function GetItemImagebyID(ByVal id As Long) As Byte()
            Using conn As New SqlConnection(g_DbConnection.DBConnectionString)
                conn.Open()
                Using cmd As New SqlCommand("SELECT kfilename FROM pictures WHERE id = @id", conn)
                    cmd.Parameters.AddWithValue("@id", id)
                    Dim fileName As String = Common.GetString(cmd.ExecuteScalar)
                    If fileName <> String.Empty AndAlso File.Exists(fileName) Then Return File.ReadAllBytes(fileName)
                End Using
            End Using
            Return Nothing
        End Function
    End Class

    ''' <summary>Look of the lookups: caption prefixes, drop-down sizes, amount format.</summary>
    Public NotInheritable Class piGlobal
        Public Shared TaxCaptionPrefix As String = String.Empty
        Public Shared fcMaterialReq As New Size(600, 400)
        Public Shared DefaultPopupMinSize As New Size(400, 300)

        Public Shared ReadOnly Property AmountDisplayFormat As String
            Get
                Return g_CurrencyPrice
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The company profile and session values the main window reads at log-in (XtraFrmMain), and the
    ''' session globals under the names the report, sales and warehouse screens use.
    ''' </summary>
    Public NotInheritable Class GlobalVariables
        ''' <summary>Marks a report tree node may carry after its name (tooltip, app-store item, revised).</summary>
        Public Const gc_TreeViewToolTip As String = "*"
        Public Const gc_AppStoreCode As String = " +"
        Public Const gc_Revise As String = " -"

        ''' <summary>The user's saved layout of a report grid (UserLayoutFile): columns shown, order, widths.</summary>
        Public Shared Sub FormatGridView(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As Object, ByVal company As Object)
            UserLayoutFile.Restore(view, key, userID, company)
        End Sub

        Public Shared Sub HideGridColumns(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As Object, ByVal company As Object)
            UserLayoutFile.Restore(view, key, userID, company)
        End Sub

        ''' <summary>The logins of this session, written to the log when the main window closes.</summary>
        Public Shared ReadOnly LoginPrivilegeHistory As New LoginHistory

        Public NotInheritable Class LoginHistory
            Public Sub Save()
                If g_CurrentUser IsNot Nothing Then SystemLogging.WriteLog("Logout: " & g_CurrentUser.UserID & " (company " & g_CompanyID & ")")
            End Sub
        End Class

        Public Shared CompanyProfileLastUpdatedDate As Date
        Public Shared TaxProfileLastUpdatedDate As Date
        Public Shared ModuleCollectionLastUpdatedDate As Date
        Public Shared ModuleColetionLastUpdateDate As Date
        Public Shared CompanyAddress As String = String.Empty
        Public Shared CompanyProfileHasPrintBranch As Boolean
        Public Shared CompanyProfileHasPrintDate As Boolean
        Public Shared CompanyProfileHasPrintTime As Boolean
        Public Shared CompanyProfileHasPrintPageNumber As Boolean
        Public Shared CompanyProfileHasPrintCompanyName As Boolean
        Public Shared CompanyProfileHasPrintByUserLogin As Boolean
        Public Shared TermOfPayment As Integer
        Public Shared TaxRate As Double
        Public Shared CompanyTaxNumber As String = String.Empty
        Public Shared HasShowBarcode As Boolean
        Public Shared HasShowOffcialName As Boolean
        Public Shared HasShowFullName As Boolean
        Public Shared CustomReportPrintingOption As String = String.Empty
        Public Shared SignatureCurrency As String = String.Empty
        Public Shared LatestBatchOption As Integer
        Public Shared BranchCode As String = String.Empty
        Public Shared EnableAutoGenerateForMovement As Boolean
        Public Shared AllowGroupPickingToInventory As Boolean
        Public Shared UseTreeLoc As Boolean
        Public Shared Lbl1Header As String = String.Empty
        Public Shared Lbl1Display As String = String.Empty
        Public Shared Lbl2Header As String = String.Empty
        Public Shared Lbl2Display As String = String.Empty
        Public Shared Lbl5Header As String = String.Empty
        Public Shared Lbl5Display As String = String.Empty
        Public Shared Lbl6Header As String = String.Empty
        Public Shared Lbl6Display As String = String.Empty
        Public Shared Lbl8Header As String = String.Empty
        Public Shared Lbl8Display As String = String.Empty
        Public Shared Lbl9Header As String = String.Empty
        Public Shared Lbl9Display As String = String.Empty
        Public Shared Lbl11Header As String = String.Empty
        Public Shared Lbl11Display As String = String.Empty
        Public Shared Lbl12Header As String = String.Empty
        Public Shared Lbl12Display As String = String.Empty
        Public Shared Lbl21Header As String = String.Empty
        Public Shared Lbl21Display As String = String.Empty
        Public Shared Lbl22Header As String = String.Empty
        Public Shared Lbl22Display As String = String.Empty
        Public Shared Lbl32Header As String = String.Empty
        Public Shared Lbl32Display As String = String.Empty
        Public Shared Lbl33Header As String = String.Empty
        Public Shared Lbl33Display As String = String.Empty
        Public Shared Lbl35Header As String = String.Empty
        Public Shared Lbl35Display As String = String.Empty
        Public Shared Lbl70Header As String = String.Empty
        Public Shared Lbl70Display As String = String.Empty
        ''' <summary>The company's currency format: a copy of the program's culture with the profile's currency sign.</summary>
        Public Shared ReadOnly CompanyProfileSign As CultureInfo = CType(CultureInfo.CurrentCulture.Clone, CultureInfo)

        Public Shared Property CompanyName As String
            Get
                Return g_CompanyName
            End Get
            Set(ByVal value As String)
                g_CompanyName = value
            End Set
        End Property

        Public Shared Property decimalallowed As Integer
            Get
                Return g_DecimalPlace
            End Get
            Set(ByVal value As Integer)
                g_DecimalPlace = value
            End Set
        End Property

        Public Shared Property CurrencyPlaces As Integer
            Get
                Return g_CurrencyPlace
            End Get
            Set(ByVal value As Integer)
                g_CurrencyPlace = value
            End Set
        End Property

        Public Shared ReadOnly Property gdbConfig As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public Shared ReadOnly Property gConnection As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public Shared ReadOnly Property DbControllerClass As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public Shared ReadOnly Property gv_CPMServerName As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public Shared ReadOnly Property gv_strUserId As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public Shared ReadOnly Property gCompanyID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property

        Public Shared ReadOnly Property gv_strCurrentFinYear As Integer
            Get
                Return g_CompanyID
            End Get
        End Property

        Public Shared ReadOnly Property gv_intUserDBID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property

        Public Shared ReadOnly Property gintDefaultLocID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property

        Public Shared ReadOnly Property gv_objUser As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property

        Public Shared ReadOnly Property UserProfileInfo As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property

        Public Shared ReadOnly Property gv_PrvReportAccount As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property

        Public Shared ReadOnly Property CorePrivileges As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property

        Public Shared ReadOnly Property gv_frmMain As XtraFrmMain
            Get
                Return g_MainForm
            End Get
        End Property

        Public Shared ReadOnly Property gv_InvokeMDIEventObject As XtraFrmMain
            Get
                Return g_MainForm
            End Get
        End Property

        Public Shared ReadOnly Property CurrentCulture As CultureInfo
            Get
                Return g_USFormatInfo
            End Get
        End Property

        Public Shared ReadOnly Property gSystemDateFormat As String
            Get
                Return g_DateFormat
            End Get
        End Property

        Public Shared ReadOnly Property gv_strCurrCode As String
            Get
                Return g_BaseCurrency
            End Get
        End Property

        Public Shared ReadOnly Property gv_strCurrSymbolText As String
            Get
                Return g_USFormatInfo.NumberFormat.CurrencySymbol
            End Get
        End Property

        Public Shared ReadOnly Property gv_strStringFormatCurrency As String
            Get
                Return g_CurrencyPrice
            End Get
        End Property

        Public Shared ReadOnly Property gv_ComboCandidates As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public Shared Function FixSQLString(ByVal value As Object) As String
            Return FixQuote(value)
        End Function

        Public Shared Function RemoveSQLInjection(ByVal value As Object) As String
            Return FixQuote(value)
        End Function
    End Class

    ''' <summary>The session under the names the import, master-file and warehouse screens use.</summary>
    Public NotInheritable Class modGlobal
        ''' <summary>Set when a report query failed (the one flag RAFramework.eStockCard.GlobalVariable.ev).</summary>
        Public Shared Property ev As Boolean
            Get
                Return Global.RAFramework.eStockCard.GlobalVariable.ev
            End Get
            Set(ByVal value As Boolean)
                Global.RAFramework.eStockCard.GlobalVariable.ev = value
            End Set
        End Property

        ''' <summary>The session as the location picker reads it.</summary>
        Public Shared ReadOnly Property AppInfo As New SessionInfo

        Public NotInheritable Class SessionInfo
            Public ReadOnly Property ConnectionInfo As DBsetting
                Get
                    Return Globals.g_DbConnection
                End Get
            End Property

            Public ReadOnly Property CompanyName As String
                Get
                    Return Globals.g_CompanyName
                End Get
            End Property

            ''' <summary>A location's code (the tree shows locations by code) as text for between quotes.</summary>
            Public Function GetLocationCode(ByVal location As String) As String
                Return Globals.FixQuote(location)
            End Function
        End Class

        ''' <summary>The session's shared objects (its Connection is the company database).</summary>
        Public Shared ReadOnly Property gDatabase As GlobalObjects
            Get
                Return Globals.f
            End Get
        End Property

        Public Shared ReadOnly Property DateFormat As String
            Get
                Return Globals.g_DateFormat
            End Get
        End Property

        Public Shared ReadOnly Property gConnection As DBsetting
            Get
                Return Globals.g_DbConnection
            End Get
        End Property

        Public Shared ReadOnly Property DBManager As DBsetting
            Get
                Return Globals.g_DbConnection
            End Get
        End Property

        Public Shared ReadOnly Property CompanyID As Integer
            Get
                Return Globals.g_CompanyID
            End Get
        End Property

        Public Shared ReadOnly Property gCompanyId As Integer
            Get
                Return Globals.g_CompanyID
            End Get
        End Property

        Public Shared ReadOnly Property CurrentUser As ClsUserManager
            Get
                Return Globals.g_CurrentUser
            End Get
        End Property

        Public Shared ReadOnly Property UserID As String
            Get
                Return Globals.g_CurrentUser.UserID
            End Get
        End Property

        ''' <summary>The language the program shows (setting language).</summary>
        Public Shared ReadOnly Property CurrentLanguage As String
            Get
                Return My.Settings.language
            End Get
        End Property

        Public Shared ReadOnly Property MainForm As XtraFrmMain
            Get
                Return Globals.g_MainForm
            End Get
        End Property

        Public Shared ReadOnly Property setDB As DBsetting
            Get
                Return Globals.g_DbConnection
            End Get
        End Property

        Public Shared ReadOnly Property g_objSession As GlobalObjects
            Get
                Return Globals.f
            End Get
        End Property

        ''' <summary>
        ''' The database table an entry of the import's table list stands for: the list holds the
        ''' tables' own names (sys.columns), so the name itself, trimmed.
        ''' </summary>
        Public Shared Function GetTableName(ByVal name As String) As String
            Return If(name, String.Empty).Trim
        End Function

        ''' <summary>How the program runs: a stock program, not an accounting one.</summary>
        Public NotInheritable Class Sys
            ''' <summary>True in account mode, where a picking reads every open line of its sales order.</summary>
            Public Shared IsAccountMode As Boolean = False
            ''' <summary>Pick level of the lines a picking reads outside account mode.</summary>
            Public Shared PPQtyLevel As Integer = 0
        End Class

        ''' <summary>Numbering options of the documents: prefix, reset and date suffix.</summary>
        Public NotInheritable Class parGL
            ''' <summary>Reset option under which a new number gets the issue date as a suffix.</summary>
            Public Const ISSUE_DATE_SET_BASED_ON_SERVER As String = "SERVER"
            ''' <summary>Format of the date suffix.</summary>
            Public Const parDateFormatSQL As String = "yyyyMMdd"
            ''' <summary>When the numbering restarts; "" for never (no suffix).</summary>
            Public Shared gYearFormatReset As String = String.Empty
            ''' <summary>Prefix put before the number with a "-"; "" for none.</summary>
            Public Shared gYearFormat As String = String.Empty
        End Class

        Public Shared Function EscapeQuote(ByVal value As Object) As String
            Return FixQuote(value)
        End Function
    End Class

    ''' <summary>The session under the names the sales return and master-file screens use.</summary>
    Public NotInheritable Class App
        ''' <summary>Padding the layouts get when their one-shot padding upgrade runs.</summary>
        Public Shared ReadOnly Property DefaultControlPadding As Integer
            Get
                Return Globals.gLayoutPadding
            End Get
        End Property

        Public Shared ReadOnly Property DB As DBsetting
            Get
                Return Globals.g_DbConnection
            End Get
        End Property

        Public Shared ReadOnly Property CompanyID As Integer
            Get
                Return Globals.g_CompanyID
            End Get
        End Property

        Public Shared ReadOnly Property CurrentCompanyID As Integer
            Get
                Return Globals.g_CompanyID
            End Get
        End Property

        Public Shared ReadOnly Property baseCurrency As String
            Get
                Return Globals.g_BaseCurrency
            End Get
        End Property

        Public Shared ReadOnly Property objUser As ClsUserManager
            Get
                Return Globals.g_CurrentUser
            End Get
        End Property

        Public Shared ReadOnly Property Session As ClsUserManager
            Get
                Return Globals.g_CurrentUser
            End Get
        End Property

        Public Shared ReadOnly Property ProductEdition As ProductEditionLimitControl
            Get
                Return Globals.g_ProductArray
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The database task globals the backup, restore and shrink class reads (006's clsDatabaseMainTask,
    ''' the one copy, built here too): connection, timeout, server instance and its registry key.
    ''' </summary>
    Public NotInheritable Class General
        ''' <summary>Name of the program's SQL Server instance.</summary>
        Public Const g_DBInstanceName As String = "ESTOCKCARD3"

        Public Shared ReadOnly Property g_dbSetting As DBsetting
            Get
                Return Globals.g_DbConnection
            End Get
        End Property

        ''' <summary>Seconds a backup, restore or shrink may run (setting DatabaseTimeout).</summary>
        Public Shared ReadOnly Property g_TimeOut As Integer
            Get
                Return My.Settings.DatabaseTimeout
            End Get
        End Property

        ''' <summary>
        ''' Registry key under HKEY_LOCAL_MACHINE where SQL Server lists its instances: the 32-bit view
        ''' when the program's instance is registered there, else the native one.
        ''' </summary>
        Public Shared Function GetSQLServerRegistryPath() As String
            Const nativeKey As String = "SOFTWARE\Microsoft\Microsoft SQL Server"
            Const wowKey As String = "SOFTWARE\Wow6432Node\Microsoft\Microsoft SQL Server"
            Try
                Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(wowKey)
                    If key IsNot Nothing Then
                        Dim instances As String() = TryCast(key.GetValue("InstalledInstances"), String())
                        If instances IsNot Nothing AndAlso Array.IndexOf(instances, g_DBInstanceName) >= 0 Then Return wowKey
                    End If
                End Using
            Catch ex As Exception
            End Try
            Return nativeKey
        End Function
    End Class

    ''' <summary>The session under the names the report and purchase screens use.</summary>
    Public NotInheritable Class MainModule
        Public Shared ReadOnly Property f As GlobalObjects
            Get
                Return Globals.f
            End Get
        End Property

        Public Shared ReadOnly Property ConnectionStr As DBsetting
            Get
                Return Globals.g_DbConnection
            End Get
        End Property

        Public Shared ReadOnly Property M_DB_Connection As DBsetting
            Get
                Return Globals.g_DbConnection
            End Get
        End Property

        Public Shared ReadOnly Property MainForm As XtraFrmMain
            Get
                Return Globals.g_MainForm
            End Get
        End Property

        Public Shared ReadOnly Property g_UserInfo As ClsUserManager
            Get
                Return Globals.g_CurrentUser
            End Get
        End Property
    End Class

    ''' <summary>The session object as the sales and start-up screens name it.</summary>
    Public NotInheritable Class clsMain
        Public Shared ReadOnly Property f As GlobalObjects
            Get
                Return Globals.f
            End Get
        End Property
    End Class

    ''' <summary>The session under the names the master-file, report and sales screens use.</summary>
    Public NotInheritable Class AppGlobals
        ''' <summary>The session's shared objects (connection, company, user, currency).</summary>
        Public Shared ReadOnly Property Current As GlobalObjects
            Get
                Return Globals.f
            End Get
        End Property

        Public Shared ReadOnly Property Main As GlobalObjects
            Get
                Return Globals.f
            End Get
        End Property

        Public Shared ReadOnly Property CurrentUser As ClsUserManager
            Get
                Return Globals.g_CurrentUser
            End Get
        End Property

        Public Shared ReadOnly Property WSConnection As DBsetting
            Get
                Return Globals.g_DbConnection
            End Get
        End Property

        Public Shared ReadOnly Property CurrentCompanyID As Integer
            Get
                Return Globals.g_CompanyID
            End Get
        End Property

        Public Shared ReadOnly Property BaseCurrencyCode As String
            Get
                Return Globals.g_BaseCurrency
            End Get
        End Property

        Public Shared ReadOnly Property QuantityDecimalPlaces As Integer
            Get
                Return Globals.g_DecimalPlace
            End Get
        End Property

        Public Shared Function EscapeSql(ByVal value As Object) As String
            Return FixQuote(value)
        End Function

        ''' <summary>A date held as text, in the program's date format (other text as it is).</summary>
        Public Shared Function GetDate(ByVal value As String) As String
            If IsDate(value) Then Return CDate(value).ToString(Globals.g_DateFormat)
            Return value
        End Function

        ''' <summary>Applies a dock panel's layout saved for this form, user and company (UserLayoutFile).</summary>
        Public Shared Sub RestoreDockLayout(ByVal panel As Object, ByVal formName As String, ByVal userID As String, ByVal company As Integer)
            UserLayoutFile.Restore(panel, formName, userID, company)
        End Sub
    End Class

    ''' <summary>The session under the names the delivery order and main window use.</summary>
    Public NotInheritable Class modGeneral
        ''' <summary>Format of dates written into SQL text.</summary>
        Public Const SQLDateFormat As String = "yyyy-MM-dd"

        Public Shared ReadOnly Property g_DBConfig As DBsetting
            Get
                Return Globals.g_DbConnection
            End Get
        End Property

        ''' <summary>Name of the company database.</summary>
        Public Shared ReadOnly Property g_DBName As String
            Get
                Return Globals.g_DbConnection.DatabaseName
            End Get
        End Property

        Public Shared ReadOnly Property g_CurrentUser As ClsUserManager
            Get
                Return Globals.g_CurrentUser
            End Get
        End Property

        Public Shared ReadOnly Property CurrentCompanyID As Integer
            Get
                Return Globals.g_CompanyID
            End Get
        End Property

        ''' <summary>What the edition allows (package module limits).</summary>
        Public Shared ReadOnly Property g_EditionLimit As ProductEditionLimitControl
            Get
                Return Globals.g_ProductArray
            End Get
        End Property

        ''' <summary>Program data folder of all users.</summary>
        Public Shared ReadOnly Property g_AllUserApplicationData As String
            Get
                Return Globals.gUserProgramData
            End Get
        End Property

        ''' <summary>Program data folder of this user.</summary>
        Public Shared ReadOnly Property g_ApplicationData As String
            Get
                Return Globals.gUserProgramDataDef
            End Get
        End Property

        ''' <summary>
        ''' Print preview of a report tab's grid, titled with the report's name. printDetail adds the
        ''' detail rows of the grid's relations; printAll prints every detail level expanded.
        ''' </summary>
        Public Shared Sub ShowGridPrintPreview(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal strTitle As String, ByVal strReportType As String, ByVal printDetail As Boolean, ByVal printAll As Boolean)
            Dim view = TryCast(grid.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
            If view IsNot Nothing Then
                view.OptionsPrint.PrintDetails = printDetail
                view.OptionsPrint.ExpandAllDetails = printAll
            End If
            Dim data As Object = grid.DataSource
            If TypeOf data Is DataView Then data = CType(data, DataView).Table
            Dim rpt As New DevExpress.XtraReports.UI.XtraReport With {.Name = strTitle, .DataSource = data}
            Dim table = TryCast(data, DataTable)
            If printDetail AndAlso table IsNot Nothing Then
                For Each rel As DataRelation In table.ChildRelations
                    rpt.Bands.Add(New DevExpress.XtraReports.UI.DetailReportBand With {.DataMember = rel.RelationName})
                Next
            End If
            rpt.ShowPreviewDialog()
        End Sub

        ''' <summary>Text made safe to put between quotes in SQL text.</summary>
        Public Shared Function ParseString(ByVal value As Object) As String
            Return FixQuote(value)
        End Function
    End Class

    ''' <summary>Keys, column and table names of the sales screens.</summary>
    Public NotInheritable Class clsConstant
        Public Const BCT_ATTENTION_TO As String = "BCT_ATTENTION_TO"
        Public Const BCT_BILL_TO As String = "BCT_BILL_TO"
        Public Const BCT_CURR_CD As String = "BCT_CURR_CD"
        Public Const BCT_CUST_CD As String = "BCT_CUST_CD"
        Public Const BCT_CUST_SHIP_TO As String = "BCT_CUST_SHIP_TO"
        Public Const BCT_DATE As String = "BCT_DATE"
        Public Const BCT_FAX_NO As String = "BCT_FAX_NO"
        Public Const BCT_OPER_TASK_CD As String = "BCT_OPER_TASK_CD"
        Public Const BCT_PT_CD As String = "BCT_PT_CD"
        Public Const BCT_REMARK As String = "BCT_REMARK"
        Public Const BCT_RESERVE_COL_1 As String = "BCT_RESERVE_COL_1"
        Public Const BCT_RESERVE_COL_10 As String = "BCT_RESERVE_COL_10"
        Public Const BCT_RESERVE_COL_11 As String = "BCT_RESERVE_COL_11"
        Public Const BCT_RESERVE_COL_12 As String = "BCT_RESERVE_COL_12"
        Public Const BCT_RESERVE_COL_13 As String = "BCT_RESERVE_COL_13"
        Public Const BCT_RESERVE_COL_14 As String = "BCT_RESERVE_COL_14"
        Public Const BCT_RESERVE_COL_15 As String = "BCT_RESERVE_COL_15"
        Public Const BCT_RESERVE_COL_16 As String = "BCT_RESERVE_COL_16"
        Public Const BCT_RESERVE_COL_2 As String = "BCT_RESERVE_COL_2"
        Public Const BCT_RESERVE_COL_3 As String = "BCT_RESERVE_COL_3"
        Public Const BCT_RESERVE_COL_4 As String = "BCT_RESERVE_COL_4"
        Public Const BCT_RESERVE_COL_5 As String = "BCT_RESERVE_COL_5"
        Public Const BCT_RESERVE_COL_6 As String = "BCT_RESERVE_COL_6"
        Public Const BCT_RESERVE_COL_7 As String = "BCT_RESERVE_COL_7"
        Public Const BCT_RESERVE_COL_8 As String = "BCT_RESERVE_COL_8"
        Public Const BCT_RESERVE_COL_9 As String = "BCT_RESERVE_COL_9"
        Public Const BCT_REV As String = "BCT_REV"
        Public Const BCT_SALES_RETURN_NO As String = "BCT_SALES_RETURN_NO"
        Public Const BCT_SHIP_SAME_AS_BILL As String = "BCT_SHIP_SAME_AS_BILL"
        Public Const BCT_SI_CD As String = "BCT_SI_CD"
        Public Const BCT_SO_NO As String = "BCT_SO_NO"
        Public Const BCT_STATUS As String = "BCT_STATUS"
        Public Const BCT_TEL_NO As String = "BCT_TEL_NO"
        Public Const BCT_UOM_CD As String = "BCT_UOM_CD"
        Public Const CODE_STATUS_BILLING As String = "CODE_STATUS_BILLING"
        Public Const CODE_STATUS_CLOSED As String = "CODE_STATUS_CLOSED"
        Public Const CODE_STATUS_OPEN As String = "CODE_STATUS_OPEN"
        Public Const CODE_STATUS_RETURN As String = "CODE_STATUS_RETURN"
        Public Const COMPANY_ID As String = "COMPANY_ID"
        Public Const CURRENCY_CODE As String = "CURRENCY_CODE"
        Public Const CURRENCY_DESC As String = "CURRENCY_DESC"
        Public Const DBT_SALES_RETURN_DETAIL As String = "DBT_SALES_RETURN_DETAIL"
        Public Const DBT_SALES_RETURN_NON_INVENTORY_DETAIL As String = "DBT_SALES_RETURN_NON_INVENTORY_DETAIL"
        Public Const SALES_ORDER_SEARCH_ALL_SALES_RETURN As String = "SALES_ORDER_SEARCH_ALL_SALES_RETURN"
        Public Const SALES_ORDER_SEARCH_CLOSE_SALES_RETURN_SOB As String = "SALES_ORDER_SEARCH_CLOSE_SALES_RETURN_SOB"
        Public Const SALES_ORDER_SEARCH_DO_SALES_RETURN_SOB As String = "SALES_ORDER_SEARCH_DO_SALES_RETURN_SOB"
        Public Const SALES_ORDER_SEARCH_OPEN_SALES_RETURN_SOB As String = "SALES_ORDER_SEARCH_OPEN_SALES_RETURN_SOB"
        Public Const SALES_ORDER_SEARCH_RETURN As String = "SALES_ORDER_SEARCH_RETURN"
        Public Const SalesOrder As String = "SalesOrder"
        Public Const SalesQuotation As String = "SALES_QUOTATION"
        Public Const TXNTYPE_CODE As String = "TXNTYPE_CODE"
        Public Const TXNTYPE_DESC As String = "TXNTYPE_DESC"
        Public Const WG_SALES_RETURN_NO_SEARCH_GRID As String = "WG_SALES_RETURN_NO_SEARCH_GRID"

        Public NotInheritable Class Others
            Public Const Dash As String = "-"
        End Class

        Public NotInheritable Class ScreenModule
            Public Const DeliveryOrder As String = "DeliveryOrder"
            Public Const RevisionNo As String = "RevisionNo"
            Public Const SalesDeliveryOrder As String = "SalesDeliveryOrder"
            Public Const SalesOrder As String = "SalesOrder"
        End Class
    End Class

    ''' <summary>Tags of the main window's tree nodes, by group.</summary>
    Public NotInheritable Class TagNameConstants
        Public Const REPORT_CENTER_NODE_ID As String = "REPORT_CENTER_NODE_ID"

        Public NotInheritable Class OperationGroupNodes
            Public Const ACCRUAL_BENEFIT As String = "ACCRUAL_BENEFIT"
            Public Const ISSUANCE_BENEFIT As String = "ISSUANCE_BENEFIT"
            Public Const OPERATION_ALERT_MSG_SETTING_ADVANCED_G2 As String = "OPERATION_ALERT_MSG_SETTING_ADVANCED_G2"
            Public Const OPERATION_ALERT_MSG_VIEWER As String = "OPERATION_ALERT_MSG_VIEWER"
            Public Const STOCK_TRANSFER As String = "STOCK_TRANSFER"
            Public Const STOCKTAKE As String = "STOCKTAKE"
        End Class

        Public NotInheritable Class PurchasingGroupNodes
            Public Const GOOD_RECEIVING As String = "GOOD_RECEIVING"
            Public Const GOOD_RETURN As String = "GOOD_RETURN"
            Public Const PURCHASE_BILL As String = "PURCHASE_BILL"
            Public Const PURCHASE_ORDER As String = "PURCHASE_ORDER"
            Public Const PURCHASE_PAYMENT As String = "PURCHASE_PAYMENT"
        End Class

        Public NotInheritable Class RCGroupNodes
            Public Const ALERT_EVENT_LOG As String = "ALERT_EVENT_LOG"
            Public Const ALERT_EVENT_SETTING As String = "ALERT_EVENT_SETTING"
            Public Const DASHBOARD_SETTING As String = "DASHBOARD_SETTING"
            Public Const DATA_EXTEND_SELECTION As String = "DATA_EXTEND_SELECTION"
            Public Const DATA_SETTING As String = "DATA_SETTING"
            Public Const EVENT_SETTING As String = "EVENT_SETTING"
            Public Const MESSAGE_TEMPLATE_SETTING As String = "MESSAGE_TEMPLATE_SETTING"
            Public Const OPERATION_ALERT_MSG_PATCHED As String = "OPERATION_ALERT_MSG_PATCHED"
            Public Const OPERATION_ALERT_MSG_RULE_ENGINE As String = "OPERATION_ALERT_MSG_RULE_ENGINE"
            Public Const OPERATION_ALERT_MSG_SETTING As String = "OPERATION_ALERT_MSG_SETTING"
            Public Const OPERATION_ALERT_MSG_SETTING_ADVANCED As String = "OPERATION_ALERT_MSG_SETTING_ADVANCED"
            Public Const OPERATION_ALERT_MSG_VIEWER As String = "OPERATION_ALERT_MSG_VIEWER"
            Public Const REPORT_DATA_SETTING As String = "REPORT_DATA_SETTING"
            Public Const REPORT_DICTIONARY As String = "REPORT_DICTIONARY"
            Public Const REPORT_GENERATOR_SETTING As String = "REPORT_GENERATOR_SETTING"
            Public Const REPORT_GENERATOR_SETTING_CUST As String = "REPORT_GENERATOR_SETTING_CUST"
            Public Const REPORT_GENERATOR_SETTING_G2 As String = "REPORT_GENERATOR_SETTING_G2"
            Public Const REPORT_TEMPLATE_SETTING As String = "REPORT_TEMPLATE_SETTING"
            Public Const SYNCH_SETTING As String = "SYNCH_SETTING"
            Public Const SYSTEM_ALERT_SETTING As String = "SYSTEM_ALERT_SETTING"
            Public Const TRIGGER_SETTING As String = "TRIGGER_SETTING"
        End Class

        Public NotInheritable Class SalesGroupNodes
            Public Const CASH_SALES As String = "CASH_SALES"
            Public Const PACKING_LIST As String = "PACKING_LIST"
            Public Const RECEIVE_PAY As String = "RECEIVE_PAY"
            Public Const SALES_DELIVERY As String = "SALES_DELIVERY"
            Public Const SALES_INVOICE As String = "SALES_INVOICE"
            Public Const SALES_ORDER As String = "SALES_ORDER"
            Public Const SALES_PICKING As String = "SALES_PICKING"
            Public Const SALES_QUOTATION As String = "SALES_QUOTATION"
            Public Const SALES_RETURN As String = "SALES_RETURN"
            Public Const SHIPPING_LIST As String = "SHIPPING_LIST"
        End Class

        Public NotInheritable Class UtilitiesGroupNodes
            Public Const BARCODE_CONFIG As String = "BARCODE_CONFIG"
            Public Const DATA_MIGRATION As String = "DATA_MIGRATION"
            Public Const FTC_SYSTEM_TOOLS As String = "FTC_SYSTEM_TOOLS"
            Public Const LABEL_REPRINT As String = "LABEL_REPRINT"
            Public Const LABEL_TEMPLATE As String = "LABEL_TEMPLATE"
            Public Const LBL_DESIGNER As String = "LBL_DESIGNER"
            Public Const PAYMENT As String = "PAYMENT"
            Public Const QUICK_ACTIONS As String = "QUICK_ACTIONS"
            Public Const SQLMANAGER As String = "SQLMANAGER"
            Public Const STOCK_EDIT As String = "STOCK_EDIT"
            Public Const STOCKCARD_BARCODE As String = "STOCKCARD_BARCODE"
            Public Const UTIL As String = "UTIL"
        End Class
    End Class

    ''' <summary>Column, table and key names of the sales documents' grids and data sets.</summary>
    Public NotInheritable Class Constants
        Public Const cF10 As String = "{F10}"
        Public Const GridNote As String = "GridNote"
        Public Const IsStocked As String = "IsStocked"
        Public Const REVISION_ZERO As Integer = 0
        Public Const SeqNo As String = "SeqNo"
        Public Const ShipSameAsBill As String = "IsSameAsBill"
        Public Const STATUS_VOID As String = "Void"
        Public Const Table1 As String = "Table1"
        Public Const Table10 As String = "Table10"
        Public Const Table11 As String = "Table11"
        Public Const Table5 As String = "Table5"
        Public Const Table6 As String = "Table6"
        Public Const Table7 As String = "Table7"
        Public Const Table9 As String = "Table9"
        Public Const TableCashSalesOrderMasterDetail As String = "TableCashSalesOrderMasterDetail"
        Public Const TableSalesOrderMasterDetail As String = "TableSalesOrderMasterDetail"
        Public Const TableSalesPickingOrderMasterDetail As String = "TableSalesPickingOrderMasterDetail"
        Public Const TableSalesReturnMasterDetail As String = "TableSalesReturnMasterDetail"

        ''' <summary>Columns of the document lists the sales return's searches show, and their captions.</summary>
        Public NotInheritable Class ConstantColumn
            Public NotInheritable Class CASH_SALES_ORDER_MASTER
                Public Const AutoNo As String = "AutoNo"
                Public Const CashSONo As String = "CashSONo"
                Public Const CashSONetTotalAmount As String = "CashSONetTotalAmount"
                Public Const PurposeDocDateCaption As String = "Cash Sales Date"
            End Class
            Public NotInheritable Class SALES_DO_MASTER
                Public Const AutoNo As String = "AutoNo"
                Public Const DONo As String = "DONo"
                Public Const NetTotalAmount As String = "NetTotalAmount"
                Public Const PurposeDocDateCaption As String = "Delivery Date"
            End Class
            Public NotInheritable Class SALES_PICKING_MASTER
                Public Const AutoNo As String = "AutoNo"
                Public Const PurchaseUnit As String = "PickingNo"
                Public Const PurchaseTotalAmount As String = "TotalAmount"
                Public Const PurposeDocDateCaption As String = "Picking Date"
            End Class
            Public NotInheritable Class SALES_RETURN_MASTER
                Public Const AutoNo As String = "AutoNo"
                Public Const SOReturnNo As String = "SOReturnNo"
                Public Const STDocNo As String = "STDocNo"
                Public Const AmountAppliedToAR As String = "AmountAppliedToAR"
                Public Const PurposeDocDateCaption As String = "Return Date"
            End Class
        End Class

        Public NotInheritable Class ConstantTable
            Public Const CashSales_Order_Master As String = "CashSales_Order_Master"
            Public Const Sales_DO_Master As String = "Sales_DO_Master"
            Public Const Sales_Return_Master As String = "Sales_Return_Master"
            Public Const SalesPicking_Master As String = "SalesPicking_Master"
        End Class

        Public NotInheritable Class Master
            Public Const Customer As String = "Customer"
            Public Const Product As String = "Product"
            Public Const Supplier As String = "Supplier"
        End Class

        ''' <summary>The main window's texts the operation menu selects nodes by.</summary>
        Public NotInheritable Class Resources
            Public Shared ReadOnly Property String_FrmMain_tvOperation_ndStockTransfer_Text As String
                Get
                    Return My.Resources.ResourceManager.GetString("String_FrmMain_tvOperation_ndStockTransfer_Text")
                End Get
            End Property

            ''' <summary>The menu's transfer button opens the screen of the transfer node: the same text.</summary>
            Public Shared ReadOnly Property String_FrmMain_tvOperation_ndStockTransfer_Text_Out As String
                Get
                    Return My.Resources.ResourceManager.GetString("String_FrmMain_tvOperation_ndStockTransfer_Text")
                End Get
            End Property
        End Class

        Public NotInheritable Class SalesInvoiceList
            Public Const PickingSeqNo As String = "PickingSeqNo"
            Public Const ReceiveOrderQtyBal As String = "ReceiveOrderQtyBal"
            Public Const SOTxnNo As String = "SOTxnNo"
        End Class
    End Class

End Namespace

Namespace Global.RAFramework.eStockCard

    ''' <summary>
    ''' Table names of the master-file lookups and the session values under the names the lookups,
    ''' reports and sales screens use (the code imports it as GlobalVariable).
    ''' </summary>
    Public NotInheritable Class GlobalVariable
        ' Tables of the master files, and the names of the DataSet tables the lookups fill.
        Public Const tbTaxScheme As String = "tax_scheme"
        Public Const strTaxScheme As String = "TaxScheme"
        Public Const tbShippingTerm As String = "tbShippingTerm"
        Public Const strShippingTerm As String = "ShippingTerm"
        Public Const tbShippingMethod As String = "ShippingMethod"
        Public Const strShippingMethod As String = "ShippingMethod"
        Public Const tbCustomer As String = "tbCustomer"
        Public Const strCustomer As String = "Customer"
        Public Const tbCustomerContact As String = "customer_contact"
        Public Const strCustomerContact As String = "CustomerContact"
        Public Const tbItemGroup As String = "tblItemGroup"
        Public Const strItemGroup As String = "ItemGroup"
        Public Const tbItemCategory As String = "tblItemCategory"
        Public Const strItemCategory As String = "ItemCategory"
        Public Const tbUOM As String = "tbUOM"
        Public Const strUOM As String = "UOM"
        Public Const tbItemPackage As String = "item_package"
        Public Const strItemPackage As String = "ItemPackage"

        ''' <summary>Format of dates written into report SQL.</summary>
        Public Const DBDateFormat As String = "yyyy-MM-dd"
        ''' <summary>Line break between the parts of a report's SQL text (clsReports.GetLocationItem).</summary>
        Public Const ep As String = vbCrLf
        ''' <summary>Set when a report query failed.</summary>
        Public Shared ev As Boolean

        Public Shared Sub PopulateAttachmentHyperLink(ByVal edit As DevExpress.XtraEditors.HyperLinkEdit, ByVal dt As DataTable)
            Globals.PopulateAttachmentHyperLink(edit, dt)
        End Sub

        Public Shared ReadOnly Property gcon As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public Shared ReadOnly Property g_CompDBsetting As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public Shared Property gintCompanyID As Integer
            Get
                Return Globals.g_CompanyID
            End Get
            Set(ByVal value As Integer)
                Globals.g_CompanyID = value
            End Set
        End Property

        Public Shared ReadOnly Property g_CompanyId As Integer
            Get
                Return Globals.g_CompanyID
            End Get
        End Property

        Public Shared ReadOnly Property TransCommandTimeOut As Integer
            Get
                Return g_CommandTimeout
            End Get
        End Property

        Public Shared ReadOnly Property gstrdefaultCurrencyCode As String
            Get
                Return g_BaseCurrency
            End Get
        End Property

        Public Shared ReadOnly Property gcslueQtyFiguresFormat As String
            Get
                Return g_UnitPrice
            End Get
        End Property

        Public Shared ReadOnly Property g_UserPrivileges As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property

        Public Shared ReadOnly Property eStock As XtraFrmMain
            Get
                Return g_MainForm
            End Get
        End Property
    End Class

End Namespace

Namespace Global.Chronos.EStockCard

    ' Common's SQL quoting helpers under the names the screens call through Common.
    Partial Public Class Common
        ' Editing modes of the company profile dialogs, and the columns and tables the login reads.
        Public Const Table_Mode_Add As String = "Add"
        Public Const Table_Mode_EditProfile As String = "EDIT"
        Public Const CMREC_STR_COMPANY_COMPANY As String = "Desc_1"
        Public Const tbCompanyProfile As String = "Company Profile"
        Public Const tbCardStock As String = "tbCardStock"
        Public Const tbProfileInventorySerial As String = "tbProfileInventorySerial"
        Public Const CN_Serial As String = "SerialNo"
        ' Package modules (editions) as the licence records them.
        Public Const ACTIVATE_PACK_CODE_BASIC As String = "BASIC"
        Public Const ACTIVATE_PACK_CODE_STANDARD As String = "STANDARD"
        Public Const ACTIVATE_PACK_CODE_PROFESSIONAL As String = "PROFESSIONAL"
        Public Const ACTIVATE_PACK_CODE_PLUS As String = "PLUS"
        Public Const ACTIVATE_PACK_CODE_EXPRESS As String = "EXPRESS"
        Public Const PACKAGE_MODULE_SETTING_AMM As String = "AMM"
        Public Const PACKAGE_MODULE_SETTING_MAB As String = "MAB"
        Public Const PACKAGE_MODULE_SETTING_MAB_LITE As String = "MAB_LITE"
        Public Const PACKAGE_MODULE_SETTING_MOB As String = "MOB"
        Public Const PACKAGE_MODULE_SETTING_MOB_LITE As String = "MOB_LITE"

        ''' <summary>Text made safe to put between quotes in SQL text: each ' becomes ''.</summary>
        Public Shared Function FixQuote(ByVal value As Object) As String
            Return Globals.FixQuote(value)
        End Function

        Public Shared Function Parse(ByVal value As Object) As String
            Return Globals.FixQuote(value)
        End Function

        ''' <summary>The value as an SQL string literal, quotes included: O'Neil gives 'O''Neil'.</summary>
        Public Shared Function parseSQL(ByVal value As Object) As String
            Return Globals.QuotedStr(value)
        End Function

        Public Shared Function ReplaceSQLChar(ByVal value As Object) As String
            Return Globals.FixQuote(value)
        End Function

        ''' <summary>KeyPress filter of number boxes: lets digits, one decimal point and control keys in.</summary>
        Public Shared Sub acceptNumericOnly(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            If Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Exit Sub
            If e.KeyChar = "."c AndAlso Not CType(sender, Control).Text.Contains(".") Then Exit Sub
            e.Handled = True
        End Sub

        ''' <summary>The licence state (objRegistry: the licence manager) and the home page, as the trial dialog reads them.</summary>
        Public NotInheritable Class Parameter
            Public Shared ReadOnly Property objRegistry As Licensing.clsLicenseManager
                Get
                    Return Globals.g_LicenseManager
                End Get
            End Property

            Public Shared ReadOnly Property HomePageAddress As String
                Get
                    Return Globals.g_BUY_URL
                End Get
            End Property
        End Class
    End Class

End Namespace

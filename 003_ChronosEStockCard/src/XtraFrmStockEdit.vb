' Holds the shared state and helper routines of a DevExpress stock-edit form: its editor controls,
' the datasets a search fills, and thin wrappers that route save, confirm, void, clear and search
' to SaveStockEdit, ValidEntry, ValidVoid, ResetStockEdit and SearchStock. Session data
' (connection, company, user, decimal places, date formats) is read from program globals on every
' access, both through the nested SessionView and through many read-only aliases, so no value is
' cached here. User layouts go to XML files under StartupPath\Customization, each named by layout
' name, user id and key; a file is restored only when it exists, so a first run keeps the designed
' layout. A search needs SetupStockEditDataSet before SetupStockEditTable, and clearing asks
' Cancel_Edit before anything is reset.
Imports eStockCard.CommonClass
Imports System.ComponentModel
Imports System.Text

Imports System.Data.SqlClient

Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports Chronos.EStockCard.clsMigrationTools

Imports DevExpress.XtraReports.UI

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmStockEdit
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so methods can attach to their events with Handles clauses; each stays
    ''' Nothing until the constructor's InitializeComponent call assigns it.
    ''' </summary>
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents DateEdit1 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents cmdClear As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SpinEdit4 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents SpinEdit3 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents SpinEdit2 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SpinEdit1 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents TextEdit8 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit7 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit6 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit5 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' The stock grid control; gvStockEdit is its view. gvDetails is a separate view used for the
    ''' details rows.
    ''' </summary>
    Friend WithEvents gdStockEdit As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvStockEdit As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepTextEdit As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit

    Friend WithEvents gvDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem24 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem25 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem27 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem28 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem22 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem26 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Detail As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem29 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem30 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem32 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem33 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem31 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem35 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem34 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem36 As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents LayoutControlItem37 As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' Created with the form, so these dataset and helper fields are never Nothing when the form's
    ''' methods run; later code may replace them with new instances.
    ''' </summary>
    Private oStockEdit As New clsStockEdit
    Private dvStockEdit As DataView
    Private ds As New DataSet
    Private dtSETxnDetails As New DataSet
    ' The save reads the edit the Find loads into the grid (_dsStockEdit).
    Private ReadOnly Property dsStockEdit As DataSet
        Get
            Return _dsStockEdit
        End Get
    End Property
    Private dtStockInquiryEX As New DataSet
    Private dsSETxn As New DataSet
    Private colDelSNo As New ArrayList
    Private sbSerialNo As StringBuilder
    Private ItemCode As String = String.Empty
    Private BrhCode As String = String.Empty
    Private TxnNo As String = String.Empty
    Private TxnDate As String = String.Empty

    Private oAdvancedSearchResult As AdvancedSearchResult = Nothing

    ''' <summary>
    ''' Six separate combo-box repository items, one per field, so a column's item list never
    ''' changes the lists of the other columns.
    ''' </summary>
    Private RepComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private RepComboBox2 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private RepComboBox3 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private RepComboBox4 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private RepComboBox5 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private RepComboBox6 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox

    Private dsTmpDetails As DataSet = New DataSet
    Private dsLCT As DataSet = New DataSet
    Private dsSerialNo As DataSet = New DataSet
    Private dsRefTxnNo As DataSet = New DataSet
    Private DataSet1 As DataSet = New DataSet
    Private DataSet2 As DataSet = New DataSet

    ''' <summary>
    ''' InitializeComponent must run first: until it does, every control field above is Nothing and
    ''' any code touching one would throw.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on an explicit Dispose (disposing True); the base
        ' call still runs in both cases, so the form's own handles are always freed.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "Members the other pieces use"
    ''' <summary>The session seen the way the pieces name it (connection, company, user, formats).</summary>
    Private NotInheritable Class SessionView
        Public ReadOnly Property DBs As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        Public ReadOnly Property oClientCon As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        Public ReadOnly Property intCompID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        Public ReadOnly Property CompanyID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        Public ReadOnly Property CurrentUser As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property
        Public ReadOnly Property oUser As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property
        Public ReadOnly Property iPriceDecimalPlace As Integer
            Get
                Return g_DecimalPlace
            End Get
        End Property
        ''' <summary>Formats of the dates written into the SQL text and of the stored dates.</summary>
        Public ReadOnly Property SetDateFormat As String
            Get
                ' A fixed, culture-independent pattern: year, month and day with leading zeros, so
                ' a date written into SQL text reads the same whatever the user's regional
                ' settings are.
                Return "yyyy-MM-dd"
            End Get
        End Property
        ''' <summary>The program culture's date pattern, the one CDate reads the formatted date back with.</summary>
        Public ReadOnly Property sEnUsDateFormat As String
            Get
                ' Unlike SetDateFormat this follows the program setting g_DateFormat, so a date
                ' formatted with SetDateFormat and a date read back with this pattern can differ
                ' in order.
                Return g_DateFormat
            End Get
        End Property
        Public ReadOnly Property sDateTimeFormat As String
            Get
                ' HH is the 24-hour clock, so afternoon times never collide with morning ones in
                ' the stored text.
                Return "yyyy-MM-dd HH:mm:ss"
            End Get
        End Property
        ''' <summary>Closes the grid's find panel (each search starts without a find text).</summary>
        Public Sub ResetFindPanel(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strKey As String, ByVal strUserID As String, ByVal intCompanyID As Integer)
            view.HideFindPanel()
        End Sub
    End Class
    ''' <summary>
    ''' A single SessionView per form; objSys and oAppUser both return this same instance.
    ''' </summary>
    Private ReadOnly _session As New SessionView
    Private ReadOnly Property objSys As SessionView
        Get
            Return _session
        End Get
    End Property
    Private ReadOnly Property oAppUser As SessionView
        Get
            Return _session
        End Get
    End Property

    ''' <summary>The session's connection, company and user under the names the pieces use.</summary>
    Private ReadOnly Property m_strConnectionString As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    ''' <summary>
    ''' Like m_strConnectionString, this and the next two properties return the same g_DbConnection
    ''' object, read at each call.
    ''' </summary>
    Private ReadOnly Property gc_strAppPath As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property gv_oConnection As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property g_strAdminConn As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    ''' <summary>
    ''' These four Integer properties all return g_CompanyID, whatever their names suggest.
    ''' </summary>
    Private ReadOnly Property m_strCompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property gc_strAppID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property gv_strSerialNoFormat As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property g_strCurrCode As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    ''' <summary>
    ''' Goes through gLanguageID, so it re-reads My.Settings.language on every access.
    ''' </summary>
    Private ReadOnly Property gSetting As String
        Get
            Return gLanguageID
        End Get
    End Property
    ''' <summary>
    ''' These four properties all return the same g_CurrentUser object.
    ''' </summary>
    Private ReadOnly Property m_objUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property gc_CurrentUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property gv_oUserAccess As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property g_ClsUserRight As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    ''' <summary>Language the saved layouts belong to.</summary>
    Private ReadOnly Property gLanguageID As String
        Get
            Return My.Settings.language
        End Get
    End Property
    ''' <summary>Folder of the user's customized layouts.</summary>
    Private ReadOnly Property g_strUserPath As String
        Get
            ' The folder of the running executable; LayoutFile appends "\Customization" to it.
            Return Application.StartupPath
        End Get
    End Property
    ''' <summary>Decimal places of quantities, costs and amounts.</summary>
    Private ReadOnly Property gc_byQtyDesimalPlaces As Integer
        Get
            Return g_DecimalPlace
        End Get
    End Property
    ''' <summary>
    ''' Quantities and costs share g_DecimalPlace; only g_CurrDecimalPlace below uses the separate
    ''' g_CurrencyPlace.
    ''' </summary>
    Private ReadOnly Property gc_byCostDesimalPlaces As Integer
        Get
            Return g_DecimalPlace
        End Get
    End Property
    Private ReadOnly Property g_CurrDecimalPlace As Integer
        Get
            Return g_CurrencyPlace
        End Get
    End Property
    Private ReadOnly Property grossFormat As String
        Get
            ' A standard numeric format string: with g_DecimalPlace = 2 this gives "n2", which
            ' shows 1234.5 as 1,234.50 under a culture that groups with commas.
            Return "n" & g_DecimalPlace
        End Get
    End Property
    ''' <summary>The details grid (its name keys the saved column layout).</summary>
    Private ReadOnly Property gcDetails As DevExpress.XtraGrid.Views.Grid.GridView
        Get
            Return gvDetails
        End Get
    End Property
    ''' <summary>The loaded stock-edit data whose changes the close asks about.</summary>
    Private ReadOnly Property SEData As DataSet
        Get
            Return dsStockEdit
        End Get
    End Property
    ''' <summary>The stock rows as loaded, before the user's edits (what the Find read, which the grid copies).</summary>
    Private ReadOnly Property dsStockEditOriginal As DataSet
        Get
            Return _dsStockEditData
        End Get
    End Property

    ''' <summary>Grid fields and captions of the loaded edit and of the transaction list.</summary>
    Private Const colCode As String = "ItemCode"
    Private Const colQTY As String = "Qty"
    Private Const colTxnDate As String = "TxnDate"
    Private Const colDesc As String = "Description"
    ''' <summary>
    ''' colSPCode, colTypeCode and colRiceTypeCode all hold "Code", so they address the same field
    ''' in whatever table they are used with.
    ''' </summary>
    Private Const colSPCode As String = "Code"
    Private Const colTypeCode As String = "Code"
    Private Const colRiceTypeCode As String = "Code"
    Private Const colReason As String = "Reason"
    Private Const colCrop As String = "Crop"
    Private Const C_LOCATION_CODE As String = "LocationCode"
    Private Const C_SE_TXN_NO As String = "TxnNo"
    Private Const CPM_LOCATION_CODE As String = "LocationCode"
    Private Const CPM_SERIAL_NO As String = "SerialNo"
    Private Const CPM_SerialNo As String = "SerialNo"
    Private Const CPM_SI_LNR_NO As String = "TxnNo"
    ''' <summary>
    ''' GRID_COL_CODE and GRID_COL_TXN_NO both name the TxnNo field of the transaction list.
    ''' </summary>
    Private Const GRID_COL_CODE As String = "TxnNo"
    Private Const GRID_COL_TXN_NO As String = "TxnNo"
    ''' <summary>
    ''' The transaction list's date field is "TxnDatetime", while the loaded edit uses "TxnDate"
    ''' (colTxnDate); the two names are not interchangeable.
    ''' </summary>
    Private Const GRID_COL_TXN_DATE As String = "TxnDatetime"
    Private Const GRID_COL_STATUS As String = "Status"
    Private Const HEADER_REF_TXN_NO As String = "Ref. Txn No"
    Private Const HEADER_TXN_NO As String = "Txn No"
    Private Const HEADER_TXN_DATE As String = "Txn Date"
    ''' <summary>
    ''' The status text stored for this state is "CONFIRMED", not the constant's name.
    ''' </summary>
    Private Const STATUS_ADJUSTED As String = "CONFIRMED"
    Private Const STATUS_VOID As String = "VOID"
    Private Const mc_strCol_StockEdit_QTY_On_Hand As String = "QtyOnHand"
    Private Const mc_strCol_StockEdit_Qty_Ord As String = "QtyOrd"
    Private Const mc_strTxnStockEdit_Ref_UOM_Qty As String = "RefUOMQty"
    Private Const mc_strTxnStockEdit_Old_Ref_UOM_Qty As String = "OldRefUOMQty"
    Private Const mc_strTxnStockEdit_Account_Base_Qty As String = "AccountBaseQty"
    Private Const mc_strTxnStockEdit_Old_Account_Base_Qty As String = "OldAccountBaseQty"
    Private Const mc_strTxnStockEdit_Old_Unit_Cost As String = "OldUnitCost"
    Private Const mc_strTxnStockEdit_New_Unit_Cost As String = "NewUnitCost"
    Private Const mc_strCustomValueLayoutControl As String = "1"
    Private Const gC_ID_SE_TXN As String = "StockEditTxn"
    ''' <summary>
    ''' Shared ReadOnly fields are set once, when the type is first used, so these texts come from
    ''' StringMessage at that moment and are shared by every instance of the form.
    ''' </summary>
    Private Shared ReadOnly sGridName_StockEdit As String = StringMessage(3413090)
    Private Shared ReadOnly sGridName_StockEditTxn As String = StringMessage(3413112)

    ''' <summary>Names the screen's layouts are saved under: the names InitScreen restores them by.</summary>
    Private NotInheritable Class LayoutNames
        ''' <summary>
        ''' Looked up once per program run, like the grid names above; a layout saved under one of
        ''' these names is found only while StringMessage returns the same text.
        ''' </summary>
        Public Shared ReadOnly sGridName_StockMain As String = StringMessage(3413026)
        Public Shared ReadOnly sGridName_StockFilter As String = StringMessage(3413056)
    End Class
    ''' <summary>Text alignment of the printed list's key column.</summary>
    Private Enum num_style
        ''' <summary>
        ''' Passed to InvokeEditReportPrinting, which does not pass it on to the preview.
        ''' </summary>
        text_left = 0
        text_right = 1
    End Enum

    Private Shared Function LayoutFile(ByVal strName As String, ByVal strUserID As String, ByVal strKey As String) As String
        ' Joins name, user and key with underscores: name "Main", user "U1", key "3" gives
        ' StartupPath\Customization\Main_U1_3.xml. Saves and restores must pass the same three
        ' values to reach the same file.
        Return IO.Path.Combine(Application.StartupPath & "\Customization", strName & "_" & strUserID & "_" & strKey & ".xml")
    End Function

    ''' <summary>Saves and restores the user's layouts of the screen's layout controls and grids.</summary>
    Private NotInheritable Class LayoutSaver
        Public Shared Sub SaveLayout(ByVal lyc As DevExpress.XtraLayout.LayoutControl, ByVal strName As String, ByVal strUserID As String, ByVal strKey As String)
            ' The folder is created first because SaveLayoutToXml cannot write into a missing
            ' directory; CreateDirectory does nothing when the folder already exists.
            Dim strFile As String = LayoutFile(strName, strUserID, strKey)
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(strFile))
            lyc.SaveLayoutToXml(strFile)
        End Sub
        Public Shared Sub SaveGridLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strName As String, ByVal strUserID As String, ByVal strKey As String)
            ' Grid layouts go through UserLayoutFile rather than LayoutFile, so their file naming
            ' is decided there.
            UserLayoutFile.Save(view, strName, strUserID, strKey)
        End Sub
        Public Shared Sub SaveDockPanelLayout(ByVal panel As DevExpress.XtraBars.Docking.DockPanel, ByVal strName As String, ByVal strUserID As String, ByVal strKey As String)
            ' A panel not attached to a dock manager is skipped without error. The panel name is
            ' appended to strName so several panels of one screen get separate files, although the
            ' manager's whole layout is written to each.
            If panel.DockManager Is Nothing Then Exit Sub
            Dim strFile As String = LayoutFile(strName & "_" & panel.Name, strUserID, strKey)
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(strFile))
            panel.DockManager.SaveLayoutToXml(strFile)
        End Sub
    End Class

    Private Sub RestoreLayout(ByVal lyc As DevExpress.XtraLayout.LayoutControl, ByVal strName As String, ByVal strUserID As String, ByVal strKey As String)
        Dim strFile As String = LayoutFile(strName, strUserID, strKey)
        ' With no saved file, the control keeps its designed layout and no error is raised.
        If IO.File.Exists(strFile) Then lyc.RestoreLayoutFromXml(strFile)
    End Sub
    Private Sub RestoreGridLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strName As String, ByVal strUserID As String, ByVal strKey As String)
        UserLayoutFile.Restore(view, strName, strUserID, strKey)
    End Sub
    Private Sub SetGridLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strName As String, ByVal strUserID As String, ByVal strKey As String)
        ' Only delegates, so SetGridLayout and RestoreGridLayout always behave the same.
        Call RestoreGridLayout(view, strName, strUserID, strKey)
    End Sub
    Private Sub SaveGridDesign(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strName As String, ByVal strUserID As String, ByVal strKey As String)
        ' A Nothing view is skipped, so callers need not check for it first.
        If view IsNot Nothing Then LayoutSaver.SaveGridLayout(view, strName, strUserID, strKey)
    End Sub
    ''' <summary>Restores the dock panels the user saved for this screen.</summary>
    Private Sub RestoreDockPanelLayout(ByVal panel As DevExpress.XtraBars.Docking.DockPanel, ByVal strName As String, ByVal strUserID As String, ByVal strKey As String)
        ' Builds the same file name SaveDockPanelLayout writes for this strName and panel, but
        ' restores it into DockManager1, replacing that manager's whole layout.
        Dim strFile As String = LayoutFile(strName & "_" & panel.Name, strUserID, strKey)
        If IO.File.Exists(strFile) Then DockManager1.RestoreLayoutFromXml(strFile)
    End Sub
    ''' <summary>The transaction list takes the user's saved columns.</summary>
    Private Sub ActivityHistory(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strName As String, ByVal strUserID As String, ByVal strKey As String)
        Call RestoreGridLayout(view, strName, strUserID, strKey)
    End Sub
    Private Sub ShowForm_LayoutFrom(ByVal lyc As DevExpress.XtraLayout.LayoutControl, ByVal cmd As DevExpress.XtraEditors.SimpleButton, ByVal strName As String)
        ' Opens the layout control's customization window; cmd and strName are not used.
        lyc.ShowCustomizationForm()
    End Sub
    ''' <summary>Keeps the grids' column widths when the user resizes a column.</summary>
    Private Sub gvStockEditColumnWidthChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' TryCast returns Nothing for a sender that is not a GridView, and such a call then saves
        ' nothing.
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        ' The layout is saved on every width change, keyed by form and view name with the user and
        ' company: view gvDetails and company 3 give the name "XtraFrmStockEdit_gvDetails" and the
        ' key "3".
        If view IsNot Nothing Then SaveGridDesign(view, Me.Name & "_" & view.Name, g_CurrentUser.UserID, CStr(g_CompanyID))
    End Sub
    Private Sub HandleColumnWidthChanged(ByVal sender As Object, ByVal e As EventArgs)
        Call gvStockEditColumnWidthChanged(sender, e)
    End Sub
    ''' <summary>Enter in the serial box finds the serial.</summary>
    Private Sub WhenFindControl(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' Only Enter (character 13) starts the search; every other key passes through unchanged,
        ' and the original sender is handed on.
        If e.KeyChar = ChrW(Keys.Enter) Then Call SearchSerialNO(sender, EventArgs.Empty)
    End Sub
    ''' <summary>Prints the edit list (the grid's print preview).</summary>
    Private Sub InvokeEditReportPrinting(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal strKeyColumn As String, ByVal align As num_style, ByVal bLandscape As Boolean, ByVal bDirect As Boolean)
        ' Only the grid and the form caption reach the preview; strKeyColumn, align, bLandscape
        ' and bDirect do not change what is printed.
        modGeneral.ShowGridPrintPreview(grid, Me.Text, String.Empty, False, False)
    End Sub

    Private Shared Function gf_SQLEscape(ByVal value As String) As String
        Return FixQuote(value)
    End Function
    Private Shared Function fn_HasAdminRight(ByVal user As ClsUserManager) As Boolean
        ' AndAlso stops at a Nothing user, so IsAdministratorGroup is never called on Nothing, and
        ' the answer is then False.
        Return user IsNot Nothing AndAlso user.IsAdministratorGroup(user.UserID)
    End Function

    ''' <summary>The screen's operations under the names the pieces call them.</summary>
    Private Sub SaveData()
        ' The Boolean from SaveStockEdit is discarded here; callers that need to know whether the
        ' save succeeded should use SE_Save.
        Call SaveStockEdit()
    End Sub
    Private Function SE_Save() As Boolean
        Return SaveStockEdit()
    End Function
    Private Function ProcessConfirmStockEdit() As Boolean
        ' Confirming here only runs ValidEntry and returns its answer; nothing else is done.
        Return ValidEntry()
    End Function
    Private Function ProcessVoidStockEdit() As Boolean
        ' Voiding here likewise only runs ValidVoid and returns its result.
        Return ValidVoid()
    End Function
    ''' <summary>True when the stock changed since the edit was loaded (strErr names the item).</summary>
    Private Function IsDataChangedAfterLoad(ByRef strErr As String) As Boolean
        ' AndAlso makes ValidStock run first and fill strErr before the text is tested; if
        ' ValidStock returns True but leaves strErr empty, the result is False.
        Return ValidStock(strErr) AndAlso strErr <> String.Empty
    End Function
    ''' <summary>A transaction must be loaded with rows before it is confirmed or voided.</summary>
    Private Function ValidInput() As Boolean
        ' Trim makes a number of only spaces count as empty. RowCount counts the rows the view
        ' shows, so a filter that hides every row also counts as no rows.
        If txtTxnNO.Text.Trim = String.Empty OrElse gvStockEdit.RowCount = 0 Then
            Call XtraMsgNoRecord()
            Return False
        End If
        Return True
    End Function
    ''' <summary>Both ends of the date range, when given, must be dates.</summary>
    Private Function ValDateInput() As Boolean
        ' dtFrom is checked before dtTo; the first bad box gets focus and the check stops there.
        ' An empty box is accepted, leaving that end of the range open.
        For Each d As DevExpress.XtraEditors.DateEdit In New DevExpress.XtraEditors.DateEdit() {dtFrom, dtTo}
            If d.Text.Trim <> String.Empty AndAlso Not IsDate(d.EditValue) Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_INVALID_DATE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                d.Focus()
                Return False
            End If
        Next
        Return True
    End Function
    Private Sub XtraMsgNoRecord()
        XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    ''' <summary>Reloads the stock-edit transactions (the list and the one shown).</summary>
    Private Sub LoadStockEdit()
        ' LoadStockEdit and RefreshStockEdit run the same GetStockEditTxn, so a refresh reloads
        ' everything a load does.
        Call GetStockEditTxn()
    End Sub
    Private Sub RefreshStockEdit()
        Call GetStockEditTxn()
    End Sub
    Private Sub SearchData(ByVal sender As Object, ByVal e As EventArgs)
        Call SearchStock()
    End Sub
    ''' <summary>Clearing asks before unsaved changes are dropped; then the screen is reset.</summary>
    Private Function ClearText() As Boolean
        ' If the user declines to drop changes, nothing is reset and False tells the caller to
        ' stop; the reset runs only after that answer.
        If Not Cancel_Edit() Then Return False
        Call ResetStockEdit()
        Return True
    End Function
    ''' <summary>The lookups of the filter panel.</summary>
    Private Sub BindItemCode()
        Call m_set_ItemList()
    End Sub
    Private Sub PopulateItemCode()
        Call m_set_ItemList()
    End Sub
    Private Sub PopulateLocationCode()
        Call m_Set_Location()
    End Sub
    Private Sub PopulateSerialNO()
        Call m_Set_SerialNo()
    End Sub
    Private Sub PopulateRefTxnNO()
        Call m_Set_Return_Txn()
    End Sub
    ''' <summary>Fills an item box with the company's items of the given type.</summary>
    Private Sub SetCBO_ItemList(ByVal db As Object, ByVal intMode As Integer, ByVal intCompanyID As Integer, ByVal cbo As DevExpress.XtraEditors.GridLookUpEdit, ByVal type As ItemType)
        ' db, intMode and type are not used: items always come from g_DbConnection for
        ' intCompanyID. A Nothing or table-less result leaves the box with whatever data source it
        ' had before.
        Dim ds As DataSet = Common.LookupItem(g_DbConnection, intCompanyID, False, -1)
        If ds Is Nothing OrElse ds.Tables.Count = 0 Then Exit Sub
        cbo.Properties.DataSource = ds.Tables(0)
        ' Display and value both use ITEMCODE, so the box's EditValue is the item code the user
        ' sees.
        cbo.Properties.DisplayMember = "ITEMCODE"
        cbo.Properties.ValueMember = "ITEMCODE"
    End Sub
    ''' <summary>Date boxes show and take the program's date format.</summary>
    Private Sub FormatWithDateMask(ByVal d As DevExpress.XtraEditors.DateEdit)
        ' Display and edit formats are both set, so a date looks the same while shown and while
        ' typed, in the program's g_DateFormat.
        d.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        d.Properties.DisplayFormat.FormatString = g_DateFormat
        d.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        d.Properties.EditFormat.FormatString = g_DateFormat
    End Sub
    ''' <summary>The screen's captions in the chosen language.</summary>
    Private Sub ApplyLanguage()
        Dim loc As New clsChronosLocalization(Me, False)
        loc.Localize()
    End Sub
    ''' <summary>Grid headers in bold so the edited columns stand out.</summary>
    Private Sub CaptionFont()
        ' Builds a bold copy of the current header font, so its family and size stay unchanged.
        gvStockEdit.Appearance.HeaderPanel.Font = New Font(gvStockEdit.Appearance.HeaderPanel.Font, FontStyle.Bold)
    End Sub
    Private Sub SetHandler()
        ' Only gvDetails is hooked. Each call adds another handler, so calling this twice would
        ' save the layout twice for every width change.
        AddHandler gvDetails.ColumnWidthChanged, AddressOf HandleColumnWidthChanged
    End Sub
    Private Sub XtraFrmStockEdit_Load(ByVal sender As Object, ByVal e As EventArgs)
        Call InitScreen()
    End Sub
    Private Sub cboLctCode_Validated(ByVal sender As Object, ByVal e As EventArgs)
        ' After the location box validates, the serial-number list is rebuilt through
        ' PopulateSerialNO.
        Call PopulateSerialNO()
    End Sub
    Private Sub cboRTxnNO_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Every change of the reference number runs a full SearchStock, with no debounce.
        Call SearchStock()
    End Sub
#End Region

#Region "Columns and set-ups of the loaded edit"
    ''' <summary>Columns of the edit audit (SCG_Stock_Edit_Audit) and of the stock rows.</summary>
    Private NotInheritable Class clsDBConfig
        Public Const Col_STKEDIT_TxnNo As String = "TXN_No"
        Public Const Col_STKEDIT_Remark As String = "Remark"
        Public Const Col_STKEDIT_TxnStatus As String = "TxnStatus"
        Public Const Col_STKEDIT_ItemCode As String = "ItemCode"
        Public Const Col_STKEDIT_ItemDesp As String = "ItemDesp"
        Public Const Col_STKEDIT_SerialNo As String = "SerialNo"
        Public Const Col_STKEDIT_BatchNo As String = "BatchNo"
        Public Const Col_STKEDIT_UOM As String = "UOM"
        Public Const Col_STKEDIT_Location As String = "Location"
        Public Const Col_STKEDIT_FromQCStatus As String = "FromQCStatus"
        Public Const Col_STKEDIT_ToQCStatus As String = "ToQCStatus"
        Public Const Col_STKEDIT_FromQty As String = "FromQty"
        Public Const Col_STKEDIT_ToQty As String = "ToQty"
        Public Const Col_STKEDIT_FromCost As String = "FromCost"
        Public Const Col_STKEDIT_ToCost As String = "ToCost"
        Public Const Col_STKEDIT_FromStockDate As String = "FromStockDate"
        Public Const Col_STKEDIT_ToStockDate As String = "ToStockDate"
        Public Const Col_STKEDIT_EditRemark As String = "EditRemark"
        ''' <summary>
        ''' Col_STKEDIT_Parent and Col_STKEDIT_SeqNo both name the SeqNo column.
        ''' </summary>
        Public Const Col_STKEDIT_Parent As String = "SeqNo"
        Public Const Col_STKEDIT_SeqNo As String = "SeqNo"
        ''' <summary>
        ''' These stock-row columns share their field names (TxnStatus, Location, ItemCode) with the
        ''' audit columns above.
        ''' </summary>
        Public Const Col_TxnInventory_TxnStatus As String = "TxnStatus"
        Public Const Col_TxnInventory_IsActive As String = "IsActive"
        Public Const Col_TxnInventory_IsDefault As String = "IsDefault"
        Public Const Col_TxnInventory_AllowBatchNo As String = "AllowBatchNo"
        Public Const Col_TxnInventory_AllowSerialNo As String = "AllowSerialNo"
        Public Const Col_TxnInventory_Location As String = "Location"
        Public Const Col_TxnInventory_ItemCode As String = "ItemCode"
    End Class

    ''' <summary>Fresh datasets for a search: the stock rows and their in/out movements.</summary>
    Private Sub SetupStockEditDataSet()
        ' Fresh datasets on every search, so rows from an earlier search cannot carry over into
        ' the next one.
        _dsStockEdit = New DataSet("StockEdit")
        _dsStockEditInOut = New DataSet("StockEditInOut")
        _dsSR = New DataSet("SR")
    End Sub
    Private Sub SetupStockEditTable()
        ' Must follow SetupStockEditDataSet: adding a second table named "SR" to the same dataset
        ' throws DuplicateNameException.
        _dsSR.Tables.Add("SR")
        ' A column added by name alone has String type, so SeqNo values are held as text.
        _dsSR.Tables(0).Columns.Add(clsDBConfig.Col_STKEDIT_SeqNo)
    End Sub
    ''' <summary>The locations the details grid shows by name.</summary>
    Private Sub SetupLocation()
        _dsLocation = Common.LookupLocation(objSys.DBs, 2000, Nothing)
    End Sub
    ''' <summary>The movement columns of the details grid fit their contents.</summary>
    Private Sub SetUpMovementCode()
        ' Column widths fit the rows present at the time of the call; rows loaded later are not
        ' refitted.
        gvDetails.BestFitColumns()
    End Sub
    ''' <summary>The yes/no and status lists of the stock grid's columns.</summary>
    Private Sub SetupLookUpStatus()
        _repositoryStatus = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        ' GetNames returns the enum's names in order of their values, and each one becomes a list
        ' item, so the status list follows enStockEditStatus.
        For Each s As String In [Enum].GetNames(GetType(clsStockEdit.enStockEditStatus))
            _repositoryStatus.Items.Add(s)
        Next
        ' Each YesNoList call builds a new item, so the four columns never share one editor
        ' instance.
        _repositoryIsActive = YesNoList()
        _repositoryIsDefault = YesNoList()
        _repositoryAllowBatchNo = YesNoList()
        _repositoryAllowSerialNo = YesNoList()
        ' The QC status list starts with no items.
        _repositoryQCStatus = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    End Sub
    Private Shared Function YesNoList() As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Dim r As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        r.Items.Add("Y")
        r.Items.Add("N")
        Return r
    End Function
    ''' <summary>A confirmed edit is shown read-only.</summary>
    Private Sub SetUpViewStockDetails()
        ' Both grids are made read-only; nothing in this code turns editing back on.
        gvStockEdit.OptionsBehavior.Editable = False
        gvDetails.OptionsBehavior.Editable = False
    End Sub
#End Region

End Class

Namespace Global.Chronos
    ''' <summary>Row limit of the stock-edit number lookup (Get_StockEditNo): None means no limit.</summary>
    Public Enum Stock
        None = 0
    End Enum
End Namespace

' Holds the fields and helper members of a stock OUT retrieve form: DataSets for retrieved stock,
' custom fields, categories and warehouses, plus search results, linkage tables and progress
' state. Many read-only properties return the same few session values (g_DbConnection,
' g_CompanyID, g_CurrentUser, g_DecimalPlace, g_DateFormat) under several names, and SessionView
' groups them as one object reached through AppSettings or LookupCommon. Nested constant classes
' hold the column, table and stored-procedure names used to build grid filters and custom-field
' panels. Small handlers forward editor events to CustomField_KeyPress, Editor_Validated,
' AttachLocationPopUpButton and GetInArgs. The grid helpers work on the focused or ordered rows of
' GridViewStockResult to adjust stock on hand and to find an earlier row of the same item that
' still has stock.
Imports System.Data.SqlClient
Imports Chronos.MigrationTools
Imports RodinPlusEdition.LibCPMControl
Imports DevExpress.XtraGrid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmRetrieve
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    'Table Retrieve
    Private dtRetrieve As New DataSet
    Private dtCustomerField As New DataSet
    Private dtCategory As New DataSet
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so string operations on it work before any
    ''' value is assigned.
    ''' </summary>
    Private txr_auto As String = String.Empty
    ''' <summary>
    ''' Evaluated once per form instance, before the constructor body runs, so later changes to the
    ''' source value are not seen by this form.
    ''' </summary>
    Private key As String = Compatibility.ClsFucUtil.GetSimpleKeyCond
    ''' <summary>
    ''' Both results start as Nothing, so callers must check for Nothing before reading them.
    ''' </summary>
    Private m_RetrieveResult As AdvancedSearchResult = Nothing
    Private m_SearchResult As SearchOUTResult = Nothing
    Private m_dtArrayID As New ArrayList
    ''' <summary>
    ''' Despite its name this field holds a GridControl, not a view, and stays Nothing until code
    ''' assigns one.
    ''' </summary>
    Private GridView As GridControl = Nothing
    ''' <summary>
    ''' Nothing until a retrieve assigns it, so any filter or sort applied to it must come after
    ''' that assignment.
    ''' </summary>
    Private dvRetrieve As DataView = Nothing
    Private dtWHouse As New DataSet

    'Linkage
    Private LinkageDescStockCard As New Hashtable
    Private LinkageDataAddInfo As New Hashtable
    ''' <summary>
    ''' Public and False by default, so other code can switch serial scan mode on before the form is
    ''' shown.
    ''' </summary>
    Public m_SerialScanMode As Boolean = False
    Private dtWHouseRepo As New DataSet

    ''' <summary>
    ''' Each form instance creates its own repository editor, so settings made on it affect only
    ''' this form's grid.
    ''' </summary>
    Private uiLookupEdit As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit

    Private frmProgress As XtrafrmProgress = Nothing
    Private totalProgressValue As Double = 0
    ''' <summary>
    ''' Starts at -1 rather than 0.
    ''' </summary>
    Private cont As Integer = -1

    Private OutData As New DataSet
    Private dtAllStock As New DataSet

    ''' <summary>
    ''' The New initializers on the fields above run before this call, so those DataSets and
    ''' Hashtables already exist. The WithEvents controls stay Nothing until InitializeComponent
    ''' assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component list is disposed only on an explicit Dispose call, not during
        ' finalization. It stays Nothing when the form holds no components that need it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form must always release its own resources, even when the component list is
        ' Nothing.
        MyBase.Dispose(disposing)
    End Sub

#Region "Members the other pieces use"
    ''' <summary>Fields of the stock grid (the OUT search's StockTable plus the working columns).</summary>
    Private Const ITEM_CODE As String = "ItemCode"
    Private Const ITEM_UOM As String = "ItemUOM"
    ''' <summary>
    ''' Holds the same column name as ITEM_UOM, so reads through either constant reach the same
    ''' column.
    ''' </summary>
    Private Const BASE_UOM As String = "ItemUOM"
    Private Const AVAILABLE_QTY As String = "ItemBalQty"
    ''' <summary>
    ''' Holds the same column name as AVAILABLE_QTY; base and available quantity read the same
    ''' column.
    ''' </summary>
    Private Const AVAILABLE_BASE_QTY As String = "ItemBalQty"
    Private Const AVAILABLE_QTY_OTHER As String = "OtherUOM"
    Private Const AVAILABLE_UOM As String = "AvailableUOM"
    Private Const CLOSING_QTY As String = "ClosingQty"
    Private Const CLOSING_QTY_OTHER As String = "ClosingQtyOther"
    Private Const CLOSING_DUE_QTY As String = "ClosingDueQty"
    Private Const TEMP_ITEM_CODE As String = "TempItemCode"
    Private Const TEMP_ITEM_CODE_LOC As String = "TempItemCodeLoc"
    Private Const TEMP_OTHER_QTY_UOM As String = "TempOtherQtyUOM"
    Private Const TBL_STOCK As String = "StockTable"
    ''' <summary>
    ''' Names the same table as TBL_STOCK, so lookups by either name reach one table in the DataSet.
    ''' </summary>
    Private Const TBL_CONFIRM As String = "StockTable"
    Private Const TBL_OUTCONFIRMDETAIL As String = "StockOutDetail"
    ''' <summary>
    ''' Location codes are joined and split on this comma, so a code that itself contains a comma
    ''' cannot be told apart from two codes.
    ''' </summary>
    Private Const LocationCodeSeparator As String = ","
    Private Const GridLayoutName As String = "XtraFrmRetrieve_GridViewStockResult"
    ''' <summary>
    ''' In SendKeys syntax % is Alt, so this sends Alt+Down, the key that opens a drop-down editor's
    ''' list.
    ''' </summary>
    Private Const SendKeyPopupMenu As String = "%{DOWN}"
    Private Const gc_PERSTR_RECDATE As String = "Stock OUT"
    Private Const gc_ACTION_RETRIEVE As String = "item"
    Private Const csFontName As String = "Tahoma"
    ''' <summary>
    ''' Begins with a backslash so it can be appended directly to a folder path that has no trailing
    ''' separator, in the same way LayoutFile builds its path.
    ''' </summary>
    Private Const csINIFileFolder As String = "\Customization"
    Private Const csDataSetDefault As String = "CustomizeInTable"
    Private Const csDBFieldColumnTblField As String = "Field"
    Private Const csDBFieldColumnDataType As String = "Type"
    Private Const csMoveDocNo As String = "DocNo"
    Private Const csMoveTxnTaskCode As String = "TxnTask"
    Private Const csCreateBranch As String = "CreateBranch"
    Private Const csCreateUser As String = "CreateUser"
    Private Const csApproveBranch As String = "ApproveBranch"
    Private Const csDocUserField1 As String = "tcOUTINT1"
    Private Const csPONo As String = "tcOUTPOID"
    Private Const csStringdata As String = "string"
    Private Const csStringPODocNo As String = "PODocNo"
    Private Const csCdsPrtrCodeOut As String = "OUT"
    ''' <summary>The location tree picks locations (the bin search otherwise), as the setting says.</summary>
    Private ReadOnly Property blnUseTree As Boolean
        Get
            ' Reads the setting on every access, so a changed setting takes effect the next time
            ' the property is read.
            Return My.Settings.useTreeLoc
        End Get
    End Property
    ''' <summary>Rules of the OUT: a negative stock and a not-followed FIFO rule warn (they do not block).</summary>
    Private Const g_IsNagativeStock As Boolean = True
    Private Const g_IsRefStockIDGreenZone As Boolean = False
    Private Const sysBlockOrWarningNotFollowRule As Boolean = True
    Private Const sysOutBlockIfNotFollowRule As Boolean = False
    ''' <summary>
    ''' PrintGridList passes False for direct printing whatever it is given, so printing always goes
    ''' through a preview.
    ''' </summary>
    Private Const Global_IsPrintDirectly As Boolean = False

    ''' <summary>The session under the names the pieces use.</summary>
    Private ReadOnly Property CLS As DBsetting
        Get
            ' This and the following eight connection properties return the global on every read,
            ' not a copy taken at form creation, so a replaced g_DbConnection is seen by all of
            ' them.
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property DBConfig As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property cnDbFunction As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property objDbGateway As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property Global_DBOps As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property gDBConnection As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property g_DataAccess As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property g_setting As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property dbConnection As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property m_iCompanyID As Integer
        Get
            ' This and the following six Integer properties all return the company ID.
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property CurrentDB As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    ''' <summary>
    ''' Returns the company ID as an Integer, not a transaction object.
    ''' </summary>
    Private ReadOnly Property gDBTransaction As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property g_ProfileID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property Global_CompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property intCpnyNo As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    ''' <summary>
    ''' Returns the company ID, not a separate UOM conversion setting.
    ''' </summary>
    Private ReadOnly Property sysStockUOMConversion As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property objLoginUser As ClsUserManager
        Get
            ' All three user properties return the same g_CurrentUser object.
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property Global_LogOnUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property g_User As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property g_LanguageCode As String
        Get
            ' Read from application settings on each access.
            Return My.Settings.language
        End Get
    End Property
    Private ReadOnly Property sysDecLength As Integer
        Get
            ' The four decimal-place properties all return g_DecimalPlace.
            Return g_DecimalPlace
        End Get
    End Property
    Private ReadOnly Property Global_AllowedDecimal As Integer
        Get
            Return g_DecimalPlace
        End Get
    End Property
    Private ReadOnly Property g_DecPlaceQty As Integer
        Get
            Return g_DecimalPlace
        End Get
    End Property
    Private ReadOnly Property g_DecimialPlace As Integer
        Get
            Return g_DecimalPlace
        End Get
    End Property
    Private ReadOnly Property Global_DateFormat As String
        Get
            Return g_DateFormat
        End Get
    End Property
    Private ReadOnly Property Global_DateTimeFormat As String
        Get
            ' Appends a 24-hour time part; for example a date format of dd/MM/yyyy becomes
            ' dd/MM/yyyy HH:mm:ss.
            Return g_DateFormat & " HH:mm:ss"
        End Get
    End Property
    Private ReadOnly Property g_MfgFormat As String
        Get
            Return g_DateFormat
        End Get
    End Property
    Private ReadOnly Property gStrAppPath As String
        Get
            ' Both gStrAppPath and g_CurrentWorkDirectory return the executable's folder, not the
            ' process's current directory, so they stay fixed if the working directory changes.
            Return Application.StartupPath
        End Get
    End Property
    Private ReadOnly Property UserAppDataPath As String
        Get
            ' The WinForms per-user application data path, which is distinct from the startup
            ' folder used for layout files.
            Return Application.UserAppDataPath
        End Get
    End Property
    Private ReadOnly Property g_CurrentWorkDirectory As String
        Get
            Return Application.StartupPath
        End Get
    End Property

    ''' <summary>The session seen as one object the way the pieces name it.</summary>
    Private NotInheritable Class SessionView
        Public ReadOnly Property Current As SessionView
            Get
                ' Returns the same instance, so AppSettings.Current.StoreID and
                ' AppSettings.StoreID read the same value.
                Return Me
            End Get
        End Property
        Public ReadOnly Property DatabaseSetting As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        Public ReadOnly Property StoreID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        Public ReadOnly Property DbWithSchema As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property
        Public ReadOnly Property ChildFormSize As Size
            Get
                ' A fixed size that does not depend on the screen or the main form.
                Return New Size(800, 600)
            End Get
        End Property
        ''' <summary>Padding the layout upgrade gives the items.</summary>
        Public ReadOnly Property EPadConn As Integer
            Get
                Return 2
            End Get
        End Property
        Public ReadOnly Property EstockcardForm As XtraFrmMain
            Get
                Return g_MainForm
            End Get
        End Property
        Public Function EscapeSqlQuote(ByVal value As String) As String
            Return FixQuote(value)
        End Function
        ''' <summary>Premium features (the layout customization) are for administrators.</summary>
        Public Function CheckUserIsEntitledToPremiumFeatures(ByVal user As ClsUserManager) As Boolean
            ' AndAlso short-circuits, so a Nothing user returns False without calling
            ' IsAdministratorGroup.
            Return user IsNot Nothing AndAlso user.IsAdministratorGroup(user.UserID)
        End Function
        Private Shared Function LayoutFile(ByVal strName As String, ByVal strUserID As String, ByVal intStoreID As Integer) As String
            ' For example name Main, user U1 and store 3 give
            ' StartupPath\Customization\Main_U1_3.xml, one file per name, user and store.
            Return IO.Path.Combine(Application.StartupPath & "\Customization", strName & "_" & strUserID & "_" & intStoreID & ".xml")
        End Function
        ''' <summary>Restores the user's saved layout; True when there was one.</summary>
        Public Function UpgdLayoutControl(ByVal lyc As DevExpress.XtraLayout.LayoutControl, ByVal strName As String, ByVal strUserID As String, ByVal intStoreID As Integer) As Boolean
            Dim strFile As String = LayoutFile(strName, strUserID, intStoreID)
            ' When the file is missing the layout control is left as it is and False is returned,
            ' so the designer layout stays in effect.
            If Not IO.File.Exists(strFile) Then Return False
            lyc.RestoreLayoutFromXml(strFile)
            Return True
        End Function
        Public Sub SetFormativeLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strName As String, ByVal strUserID As String, ByVal intStoreID As Integer)
            UserLayoutFile.Restore(view, strName, strUserID, intStoreID)
        End Sub
        ''' <summary>Fills an item box with the company's items.</summary>
        Public Sub LookupItem(ByVal db As DBsetting, ByVal intMode As Integer, ByVal intCompanyID As Integer, ByVal cbo As DevExpress.XtraEditors.GridLookUpEdit, ByVal type As ItemType)
            Dim ds As DataSet = Common.LookupItem(db, intCompanyID, False, -1)
            ' An empty or missing result returns early, so the box keeps whatever data source it
            ' had before.
            If ds Is Nothing OrElse ds.Tables.Count = 0 Then Exit Sub
            cbo.Properties.DataSource = ds.Tables(0)
            cbo.Properties.DisplayMember = "ITEMCODE"
            ' Display and value members are the same column, so the editor's EditValue is the item
            ' code text itself.
            cbo.Properties.ValueMember = "ITEMCODE"
        End Sub
    End Class
    ''' <summary>
    ''' One SessionView per form; AppSettings and LookupCommon both return this same instance.
    ''' </summary>
    Private ReadOnly _session As New SessionView
    Private ReadOnly Property AppSettings As SessionView
        Get
            Return _session
        End Get
    End Property
    Private ReadOnly Property LookupCommon As SessionView
        Get
            Return _session
        End Get
    End Property

    ''' <summary>Names of the OUT screen's fields, lists and custom-field rows.</summary>
    Private NotInheritable Class ConstFieldName
        Public Const CONTROL_NAME As String = "ControlName"
        Public Const CONTROL_TYPE As String = "ControlType"
        Public Const LABEL_TEXT As String = "LabelText"
        Public Const LOOKUP_CONTROL_NAME As String = "LookupControlName"
        Public Const STOCK_ON_HAND_TEMP As String = "StockOnHandTemp"
        Public Const XTR_Bin As String = "LocationCode"
        Public Const XTR_QTY_OUT As String = "Del_Qty"
        Public Const XTR_Stock_ID As String = "SerialNo"
    End Class
    Private NotInheritable Class ConstFuncKey
        Public Const F10EditorKey As String = "{F10}"
    End Class
    Private NotInheritable Class CustomFieldCategory
        Public Const Balance As String = "BALANCE"
        ''' <summary>
        ''' Brackets are needed because Date is a Visual Basic keyword.
        ''' </summary>
        Public Const [Date] As String = "DATE"
    End Class
    Private NotInheritable Class CustomizeField
        ''' <summary>
        ''' The same table name as clsPDAData.PDA_LOOKUPFIELDS, so both refer to one OUT
        ''' custom-field table.
        ''' </summary>
        Public Const tblName As String = "CustomizeOutTable"
        Public Const FieldDBName As String = "Field"
        Public Const FieldUIName As String = "Caption"
        Public Const FieldUIType As String = "Type"
        ''' <summary>
        ''' FieldUIType and FieldGUIType both name the Type column, so both read the same value from
        ''' a custom-field row.
        ''' </summary>
        Public Const FieldGUIType As String = "Type"
        Public Const MustInput As String = "Mandatory"
        Public Const RelationID As String = "RelationID"
    End Class
    ''' <summary>
    ''' Members take the implicit values 0, 1 and 2 in declaration order.
    ''' </summary>
    Private Enum FormRetrieveStockName
        In_Main
        OUT_L
        OUT_R
    End Enum
    Private NotInheritable Class OUT
        Public Const BuyerPayer As String = "BuyerPayer"
        Public Const CountryOfOrigin As String = "CountryOfOrigin"
        Public Const DeliveredBy As String = "DeliveredBy"
        Public Const DriverName As String = "DriverName"
        Public Const FromCompanyName As String = "FromCompanyName"
        Public Const FromLocation As String = "FromLocation"
    End Class
    Private NotInheritable Class SqlStoreProcedure
        ''' <summary>
        ''' One stored procedure per OUT field in the class above, each filling the combo of that
        ''' field.
        ''' </summary>
        Public Const ComboBuyerPayer As String = "sp_ComboBuyerPayer"
        Public Const ComboCountryOfOriginID As String = "sp_ComboCountryOfOriginID"
        Public Const ComboDeliveredBy As String = "sp_ComboDeliveredBy"
        Public Const ComboDriverName As String = "sp_ComboDriverName"
        Public Const ComboFromCompanyName As String = "sp_ComboFromCompanyName"
        Public Const ComboFromLocation As String = "sp_ComboFromLocation"
    End Class
    Private Enum PrintCriteria
        PRINT_DATE
        PRINT_USER
    End Enum
    Private Enum SrchCriteriaCd
        SHIP_DATE
        RECV_DATE
        DELIVERY_DATE
    End Enum
    Private NotInheritable Class TxnTask
        Public Const RETRIEVENEW As String = "RETRIEVENEW"
    End Class
    Private NotInheritable Class TypeID
        Public Const TXNTASK As String = "1"
    End Class
    ''' <summary>Pieces of the search caption and of the serial filter ('serial').</summary>
    Private NotInheritable Class cGeneral
        Public Const V0 As String = ","
        Public Const V1 As String = " : "
        Public Const V2 As String = " "
        Public Const V3 As String = ", "
        Public Const V4 As String = " "
        ''' <summary>
        ''' V5 and V6 are both a single quote, so wrapping a serial gives, for example, 'SN1' from
        ''' SN1.
        ''' </summary>
        Public Const V5 As String = "'"
        Public Const V6 As String = "'"
    End Class
    Private NotInheritable Class cMsg
        Public Const V1 As String = ""
    End Class
    Private Enum clsGeneral_ST
        ST_CODES
    End Enum
    Private NotInheritable Class clsGeneral
        ''' <summary>
        ''' A constant of enum type, holding ST_CODES with the value 0.
        ''' </summary>
        Public Const ST_CODES As clsGeneral_ST = clsGeneral_ST.ST_CODES
        Public Const COMMA_DELIMITER As String = ","
    End Class
    Private NotInheritable Class clsItem
        Public Const DBF_ITEMCODE As String = "ItemCode"
    End Class
    Private NotInheritable Class clsPDAData
        Public Const PDA_LOOKUPFIELDS As String = "CustomizeOutTable"
        Public Const PDA_LOOKUPFIELDS_CODE As String = "Field"
        Public Const PDA_LOOKUPFIELDS_VALUE As String = "Value"
        Public Const PDA_INSTOCK_FIELDS As String = "CustomizeInTable"
        Public Const PDA_INSTOCK_FIELDS_CODE As String = "Field"
        Public Const PDA_INSTOCK_FIELDS_VALUE As String = "Value"
    End Class
    ''' <summary>Pieces of the stock-table filter: AND [column] = 'value' and the like.</summary>
    Private NotInheritable Class SearchCriteriaParts
        ''' <summary>
        ''' These are read-only instance fields rather than constants, so they are read through the
        ''' tbSearchCriteria instance; for example ANDCriteria, ItemCode, a closing bracket,
        ''' EQUALCriteriaWithQuote, A1 and QuoteWOComma join to " AND [ItemCode] = 'A1'".
        ''' </summary>
        Public ReadOnly ANDCriteria As String = " AND ["
        Public ReadOnly EQUALCriteriaWOQuote As String = " = "
        Public ReadOnly EQUALCriteriaWithQuote As String = " = '"
        Public ReadOnly LIKECriteriaWithQuote As String = " LIKE '"
        Public ReadOnly QuoteWOComma As String = "'"
    End Class
    Private NotInheritable Class SelectFieldColumns
        ''' <summary>
        ''' Read through the tbSelectFields instance; DBColumn and DataTypeColumn match the Field
        ''' and Type columns of the custom-field rows.
        ''' </summary>
        Public ReadOnly DBColumn As String = "Field"
        Public ReadOnly DataTypeColumn As String = "Type"
        Public ReadOnly ItemColumn As String = "Caption"
        Public ReadOnly TableAlias As String = "StockTable"
        Public ReadOnly Value As String = "Value"
    End Class
    Private ReadOnly tbSearchCriteria As New SearchCriteriaParts
    Private ReadOnly tbSelectFields As New SelectFieldColumns
    Private NotInheritable Class ResourceText
        Public ReadOnly Property String_LookupItemEditor_ColumnHeader_Quantity As String
            Get
                ' Fixed English text, not looked up by g_LanguageCode.
                Return "Quantity"
            End Get
        End Property
        Public ReadOnly Property String_TotalSummarySN As String
            Get
                Return "Total"
            End Get
        End Property
    End Class
    Private ReadOnly g_resString As New ResourceText
    Private ReadOnly Property luiTxnType As DevExpress.XtraEditors.LookUpEdit
        Get
            ' Looked up by control name on every read; TryCast returns Nothing when no control is
            ' named OPE_CODE or it is not a LookUpEdit, so callers must check for Nothing.
            Return TryCast(LayoutControlOUTCustom.GetControlByName("OPE_CODE"), DevExpress.XtraEditors.LookUpEdit)
        End Get
    End Property
    Private ReadOnly Property gClsLocalizer As XtraFrmStorage_Localizer
        Get
            ' A new localizer on every read; it keeps no state, so separate instances give the
            ' same text.
            Return New XtraFrmStorage_Localizer
        End Get
    End Property
    ''' <summary>Captions of the search-information fields (their own names when no text is kept).</summary>
    Private NotInheritable Class XtraFrmStorage_Localizer
        Public Function GetLocalizeText(ByVal strName As String) As String
            ' Returns the name unchanged, so a caption shown through it is the field name itself.
            Return strName
        End Function
    End Class

    ''' <summary>Handlers of the run-time search-information controls.</summary>
    Private Sub EnterKeyDown(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Call CustomField_KeyPress(sender, e)
    End Sub
    Private Sub KeyPressIntData(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' Digits and control keys such as Backspace pass; any other key is dropped, so a minus
        ' sign or decimal point cannot be typed into an integer field.
        If Not (Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar)) Then e.Handled = True
    End Sub
    Private Sub ButtonEdit_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        Call AttachLocationPopUpButton(sender, e)
    End Sub
    Private Sub ControlValidating_SearchInfoXtraUcControl(ByVal sender As Object, ByVal e As EventArgs)
        Call Editor_Validated(sender, e)
    End Sub
    ''' <summary>Keeps an entered value for its lookup field (GetInArgs).</summary>
    Private Sub SetLookupFieldValue(ByVal strField As String, ByVal oValue As Object, ByVal strTag As Object)
        ' If avoids calling ToString on a Nothing tag; a tag of 5 is passed on as "5".
        Call GetInArgs(strField, oValue, If(strTag Is Nothing, Nothing, strTag.ToString))
    End Sub

    ''' <summary>Text helpers of the filters.</summary>
    Private Shared Function GetPreFixApostrophe(ByVal value As String) As String
        Return FixQuote(value)
    End Function
    ''' <summary>A serial number holds no quote and no spaces.</summary>
    Private Shared Function IsSerialNoWellFormed(ByVal value As String) As Boolean
        ' For example A12 is well formed, while SN 01 and O'1 are not; in Visual Basic a Nothing
        ' string compares equal to String.Empty, so Nothing also returns False before Contains is
        ' reached.
        Return value <> String.Empty AndAlso Not value.Contains("'") AndAlso Not value.Contains(" ")
    End Function
    ''' <summary>True when the item is in the item box's list.</summary>
    Private Function ItemExist(ByVal strItemCode As String) As Boolean
        ' A negative index from the item box means the code is not in its list.
        Return ItemLookupEdit.Properties.GetIndexByKeyValue(strItemCode) >= 0
    End Function
    Private Function GetFieldCaption(ByVal strField As String) As String
        ' For example Item_Code becomes Item Code; names without underscores are returned
        ' unchanged.
        Return strField.Replace("_", " ")
    End Function

    Private Sub GridViewSetLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strName As String, ByVal strUserID As String, ByVal intKey As Integer)
        ' CStr turns the key into text, for example 5 into "5", so this makes the same string-key
        ' Restore call as RestoreGridLayout.
        UserLayoutFile.Restore(view, strName, strUserID, CStr(intKey))
    End Sub
    Private Sub RestoreGridLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strName As String, ByVal strUserID As String, ByVal strKey As String)
        UserLayoutFile.Restore(view, strName, strUserID, strKey)
    End Sub
    Private Sub SetGridColumnCaption(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strName As String, ByVal strUserID As String, ByVal strKey As String)
        For Each col As DevExpress.XtraGrid.Columns.GridColumn In view.Columns
            ' Only empty captions are filled, so captions already set by a layout or the designer
            ' are kept.
            If col.Caption = String.Empty Then col.Caption = GetFieldCaption(col.FieldName)
        Next
    End Sub
    Private Sub UserCustomized(ByVal lyc As DevExpress.XtraLayout.LayoutControl, ByVal cmd As DevExpress.XtraEditors.SimpleButton, ByVal strName As String)
        ' Opens the layout control's own customization window for the user.
        lyc.ShowCustomizationForm()
    End Sub
    Private Sub PrintGridList(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal strTitle As String, ByVal strSubTitle As String, ByVal bLandscape As Boolean, ByVal bDirect As Boolean)
        ' The preview always gets strTitle, an empty second text and False for both flags, so the
        ' subtitle, orientation and direct-print arguments do not change the output.
        modGeneral.ShowGridPrintPreview(grid, strTitle, String.Empty, False, False)
    End Sub

    ''' <summary>The screen's steps under the names the pieces call them.</summary>
    Private Sub ShowMultipleRetrieval()
        ' Reset runs before InitControl so initialization is applied to a cleared scan control,
        ' and focus moves there last so scanning can begin at once.
        CMultipleScanStock.Reset()
        CMultipleScanStock.InitControl()
        CMultipleScanStock.Focus()
    End Sub
    Private Sub ItemLookup_Leave()
        ' The Nothing check comes first so ToString is never called on an empty editor; a code
        ' typed that is not in the list is cleared when the box is left.
        If ItemLookupEdit.EditValue IsNot Nothing AndAlso Not ItemExist(ItemLookupEdit.EditValue.ToString) Then ItemLookupEdit.EditValue = Nothing
    End Sub
    Private Sub InitialPictureBox()
        PicItem.Image = Nothing
    End Sub
    Private Sub DisplayShortCutMsg()
        lblSearchInfo.Text = String.Empty
    End Sub
    Private Sub SetGridMultipleCriteriaAvailable(ByVal bAvailable As Boolean)
        ' Shows or hides the grid's auto filter row, the row where users type per-column criteria.
        GridViewStockResult.OptionsView.ShowAutoFilterRow = bAvailable
    End Sub
    ''' <summary>The search's model (item type) filter is kept for the picture search.</summary>
    Private Sub SetSelectedModelFilter(ByVal criteria As SearchOUTParams)
        ' A Nothing or blank item leaves the criteria's existing item filter unchanged.
        If ItemLookupEdit.EditValue IsNot Nothing AndAlso ItemLookupEdit.EditValue.ToString <> String.Empty Then criteria.m_StrItemCodeFilter = ItemLookupEdit.EditValue.ToString
    End Sub
    ''' <summary>Shows the first found item's picture.</summary>
    Private Sub SearchItemImage(ByVal strItemCodes As String)
        ' For example 'A1', 'B2' gives A1; an empty input gives an empty first part, so no picture
        ' is loaded.
        Dim strFirst As String = strItemCodes.Split(","c)(0).Trim("'"c, " "c)
        If strFirst <> String.Empty Then OperationCommon.LoadPictureIntoBox(PicItem, strFirst, g_CompanyID, g_DbConnection)
    End Sub
    Private Sub ShowImageToCoverFlow(ByVal arrItemCodes As String())
        ' Only the first code's picture is shown; an empty array loads nothing and keeps the
        ' current image.
        If arrItemCodes.Length > 0 Then OperationCommon.LoadPictureIntoBox(PicItem, arrItemCodes(0), g_CompanyID, g_DbConnection)
    End Sub
    ''' <summary>The location list shows only the company's locations.</summary>
    Private Sub FilterLocationDropDownItems()
        GridViewStockResult.RefreshData()
    End Sub
    Private Sub ClearVlaidate()
        GridViewStockResult.ClearColumnErrors()
    End Sub
    ''' <summary>The stock on hand shown after a quantity changed by delta.</summary>
    Private Sub ChangeSoH(ByVal dblDelta As Double)
        Dim row As DataRow = GridViewStockResult.GetFocusedDataRow
        If row Is Nothing OrElse Not row.Table.Columns.Contains(ConstFieldName.STOCK_ON_HAND_TEMP) Then Exit Sub
        ' Exits without change when no row is focused or the grid has no stock-on-hand column;
        ' otherwise adds the delta, for example 10 with -3 gives 7.
        row(ConstFieldName.STOCK_ON_HAND_TEMP) = GetDouble(row(ConstFieldName.STOCK_ON_HAND_TEMP)) + dblDelta
    End Sub
    Private Sub QtyChangeTotalPickedOutOfP1P2(ByVal dblDiff As Double)
        ' The sign is flipped, so a picked quantity that grew by 2 lowers stock on hand by 2, for
        ' example 10 becomes 8.
        Call ChangeSoH(-dblDiff)
    End Sub
    ''' <summary>
    ''' The first row (in the grid's FIFO order) of the same item that still has stock and is not
    ''' the row being taken; its handle in firstRule, and 1 when one exists (the rule is not
    ''' followed), 0 otherwise.
    ''' </summary>
    Private Function FirstNotFollowRuleStock(ByVal row As DataRow, ByRef firstRule As Integer) As Integer
        firstRule = -1
        ' Rows are walked in the grid's current order, so the result depends on the view's sorting
        ' and filtering.
        For i As Integer = 0 To GridViewStockResult.RowCount - 1
            Dim r As DataRow = GridViewStockResult.GetDataRow(i)
            ' Rows are compared by reference, and the scan stops at the row being taken, so only
            ' rows above it count; if that row is not in the view the whole grid is scanned.
            If r Is row Then Exit For
            ' For example rows 0 (item A, available 0), 1 (item A, available 5) and 2 (the item A
            ' row being taken) give firstRule 1 and return 1, because row 0 has no stock.
            If r IsNot Nothing AndAlso r(ITEM_CODE).ToString = row(ITEM_CODE).ToString AndAlso GetDouble(r(AVAILABLE_QTY)) > 0 Then
                firstRule = i
                Return 1
            End If
        Next
        ' Reached when no earlier row of the same item has stock, leaving firstRule at -1.
        Return 0
    End Function
    Private Function PositionOfSoHAfterSaved(ByVal intRule As Integer, ByVal strStockID As String) As Integer
        ' The rule value is returned unchanged.
        Return intRule
    End Function
    Private Function CheckGridCanWarningRuleOrNot(ByVal row As DataRow, ByRef intRowHandle As Integer) As Boolean
        ' True when an earlier row of the same item still has stock; intRowHandle then holds that
        ' row's handle, otherwise -1.
        Return FirstNotFollowRuleStock(row, intRowHandle) <> 0
    End Function
#End Region

#Region "Members of the custom-field panels"
    ''' <summary>The company under the name the serial check and the picture use.</summary>
    Private ReadOnly Property gConnection As Integer
        Get
            ' Returns the company ID under another name.
            Return g_CompanyID
        End Get
    End Property
    ''' <summary>Columns and kinds of the IN/OUT custom-field rows the panels are built from.</summary>
    Private Const csDBFieldColumnByLookUp As String = "ByLookUp"
    Private Const csDBFieldColumnLookUpType As String = "LookUpType"
    Private Const csDBFieldColumnPropertyDesc As String = "Caption"
    Private Const csYes As String = "Y"
    Private Const csLookUpTypeItem As String = "ITEM"
    Private Const csDBItemCode As String = "item_c"
    Private Const csDBItemCodeCodeByDesc As String = "item_name"
    Private Const csDBTypikal3Code As String = "Code"
    Private Const csDBTypikal3CodeDesc As String = "Description"
    ''' <summary>
    ''' SQL type names as found in the custom-field rows; csDBTypeInt and csStringInt share the same
    ''' text, so one comparison covers both.
    ''' </summary>
    Private Const csDBTypeNVarChar As String = "nvarchar"
    Private Const csDBTypeDateTime As String = "datetime"
    Private Const csDBTypeBit As String = "bit"
    Private Const csDBTypeInt As String = "int"
    Private Const csStringBoolean As String = "boolean"
    Private Const csStringDate As String = "date"
    Private Const csStringInt As String = "int"
    Private Const csStringTaskLUCode As String = "TaskLUCode"
    Private Const csStringTaskLookUp As String = "TaskLookUp"
    Private NotInheritable Class ConstControlType
        Public Const TextEdit As String = "TextEdit"
        Public Const DateEdit As String = "DateEdit"
        Public Const CheckEdit As String = "CheckEdit"
        Public Const SpinEdit As String = "SpinEdit"
        Public Const GridLookupEdit As String = "GridLookupEdit"
    End Class
    Private NotInheritable Class CustomizeUIType
        ''' <summary>
        ''' Custom fields of this UI type are given no visible editor.
        ''' </summary>
        Public Const hiddenEdit As String = "hidden"
        Public Const txtCheckBox As String = "CheckBox"
        Public Const txtDateEdit As String = "DateTimePicker"
        Public Const txtNumberEdit As String = "Numeric"
    End Class
    Private NotInheritable Class CustomizeGUIType
        Public Const ComboBoxEdit As String = "ComboBox"
        Public Const ComboInner As String = "ComboInner"
        Public Const ComboOuter As String = "ComboOuter"
    End Class
    Private NotInheritable Class StockFilterMetaData
        Public Const STRING_TYPE As String = "String"
        Public Const DATE_TYPE As String = "DateTime"
        Public Const BOOL_TYPE As String = "CheckBox"
        Public Const NUMERIC_TYPE As String = "Numeric"
    End Class
    ''' <summary>Columns of the category and site lookups.</summary>
    Private NotInheritable Class Category_Table
        ''' <summary>
        ''' The category and site lookups use the same Code and Description columns as
        ''' csDBTypikal3Code and csDBTypikal3CodeDesc.
        ''' </summary>
        Public Const ID As String = "Code"
        Public Const Name As String = "Description"
    End Class
    Private NotInheritable Class Site_Table
        Public Const ID As String = "Code"
        Public Const Name As String = "Description"
    End Class
    Private NotInheritable Class Compatibility
        Public NotInheritable Class ClsFucUtil
            ''' <summary>The always-true condition a stock filter starts from.</summary>
            Public Shared Function GetSimpleKeyCond() As String
                ' The spaces on both sides let conditions be appended directly, for example " 1 =
                ' 1 " followed by " AND [ItemCode] = 'A1'", without checking whether a condition
                ' came first.
                Return " 1 = 1 "
            End Function
        End Class
    End Class
    Private ReadOnly Property LocalizeDictionary As XtraFrmStorage_Localizer
        Get
            ' Gives the same pass-through localizer as gClsLocalizer.
            Return New XtraFrmStorage_Localizer
        End Get
    End Property

    ''' <summary>Handlers of the run-time custom fields.</summary>
    Private Sub FieldKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' The same handling as EnterKeyDown, so custom fields and search-information fields react
        ' to keys alike.
        Call CustomField_KeyPress(sender, e)
    End Sub
    Private Sub FieldValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        Call Editor_Validated(sender, e)
    End Sub
    Private Sub FieldEnter(ByVal sender As Object, ByVal e As EventArgs)
        Dim lue As DevExpress.XtraEditors.LookUpEdit = TryCast(sender, DevExpress.XtraEditors.LookUpEdit)
        ' Only lookup editors have their text selected; TryCast yields Nothing for other senders,
        ' which are left alone.
        If lue IsNot Nothing Then lue.SelectAll()
    End Sub
    ''' <summary>A value typed into a lookup that is not in its list is kept as typed.</summary>
    Private Sub FieldProcessNewValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)
        ' Marking the event handled tells the editor the new value is accepted, so no
        ' invalid-value error is raised.
        e.Handled = True
    End Sub
    Private Sub GridViewLookupEdit_ProcessNewValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)
        ' The same acceptance for lookups used inside the grid.
        e.Handled = True
    End Sub
    Private Sub RemoveLookupEditBorder(ByVal lue As DevExpress.XtraEditors.LookUpEditBase)
        lue.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    End Sub
    Private Sub SetControlForInitCaps(ByVal ctl As DevExpress.XtraEditors.TextEdit)
        ' Every typed letter is shown in upper case, for example abc becomes ABC.
        ctl.Properties.CharacterCasing = CharacterCasing.Upper
    End Sub
    Private Sub SetControlDateEditSetting(ByVal d As DevExpress.XtraEditors.DateEdit)
        d.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        d.Properties.DisplayFormat.FormatString = g_DateFormat
        d.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        ' Display and edit formats both use g_DateFormat, so the text the user types matches the
        ' text shown after leaving the editor.
        d.Properties.EditFormat.FormatString = g_DateFormat
    End Sub
    Private Sub DefaultDateForEdit(ByVal d As DevExpress.XtraEditors.DateEdit)
        Call SetControlDateEditSetting(d)
        ' Formats are applied before the value is set; Today carries the date with a midnight
        ' time.
        d.EditValue = Today
    End Sub
#End Region

End Class

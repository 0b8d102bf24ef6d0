Imports eStockCardCustomReport.eStockCard
Imports Chronos.EStockCard.eStockCardResources.eStockCardResources
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmStockRelease
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is false when called from the finalizer, and other managed objects
        ' must not be touched then. components stays Nothing when no designer component needed a
        ' container, so the check avoids a NullReferenceException.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call releases the form's child controls and window handle. It must run on both
        ' paths, even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' Declared WithEvents like the controls, so Handles clauses on this controller are wired when
    ''' InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController

    ''' <summary>
    ''' This adapter, the DataSet and the objects below are not added to components. The Dispose
    ''' override above therefore does not release them, and whatever cleanup they need has to be
    ''' done separately.
    ''' </summary>
    Private dtadap As New SqlClient.SqlDataAdapter
    Private ds As New DataSet
    Private ojStockRelease As New clsStockRelease
    ''' <summary>
    ''' Unlike the fields around it, this builder has no initializer and stays Nothing until code
    ''' assigns it. Calling Append or ToString before that throws.
    ''' </summary>
    Private sb As Text.StringBuilder
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so Length, Trim and similar calls work before
    ''' the first assignment.
    ''' </summary>
    Private mstrLabelTxn As String = ""
    ''' <summary>
    ''' Created once per form instance and kept for the form's lifetime. Each search reuses this
    ''' object instead of starting from a new one.
    ''' </summary>
    Private objSearchResult As New AdvancedSearchResult
    ''' <summary>
    ''' Same rule as mstrLabelTxn: it starts empty so string members can be called before a value is
    ''' set.
    ''' </summary>
    Private mstrSerialNo As String = String.Empty

    ''' <summary>
    ''' Field initializers run before this body, so dtadap, ds, ojStockRelease and objSearchResult
    ''' already exist when InitializeComponent builds the controls. Any handler fired during setup
    ''' can use them.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#Region "Members the other pieces use"
    ''' <summary>Grid and lookup fields: the reserved stock rows of Get_Reserve_Stock_Info, the tick and the quantity to release.</summary>
    Private Const gc_SELECT As String = "Select"
    Private Const gc_TXN_NO As String = "Reserve_no"
    Private Const gc_HOLD_QTY As String = "ReleaseQty"
    Private Const gc_UNIT_QTY As String = "ReleaseQty"
    Private Const gc_STOCK_QTY As String = "Reserve_Inv_Qty"
    Private Const gc_ITEM_CODE As String = "Reserve_Inv_Item_Code"
    Private Const gc_ITEM_NAME As String = "Reserve_No"
    Private Const gc_ITEM_TYPE_ID As String = "Reserve_Inv_ID"
    Private Const gc_ITEM_DESC As String = "Item_Desc"
    Private Const gc_ITEM_COMMENT As String = "Item_Remark"

    ''' <summary>Names the screen's layouts are saved under.</summary>
    Private Const FormName As String = "XtraFrmStockRelease"
    Private Const gc_Form_Name As String = FormName
    Private Const gc_Frm_Name As String = FormName
    Private Const gc_Form_Name_Release_Stock_qty As String = FormName & "_qty"
    Private Const ScrID As String = FormName
    ''' <summary>The language whose captions are the designer's own.</summary>
    Private Const g_strDefaultCulture As String = "en"
    ''' <summary>Padding the layout upgrade gives the items.</summary>
    Private Const g_strPad As Integer = 2
    ''' <summary>Sub-folder of the program folder that holds the customized layouts.</summary>
    Private Const gc_CustomizationFolder As String = "\Customization"

    ''' <summary>Results of clsStockRelease.Save: 1 saved, below 0 the step that failed (-11 stock below its minimum level).</summary>
    Private Enum SaveResult
        NoError = 0
        InsertSuccess = 1
        GeneralError = -1
        LockRecordChangedError = -2
        LockModuleError = -3
        LockSettingError = -4
        LockPeriodError = -5
        DeleteError = -6
        DataIncompleteError = -7
        DataError = -8
        DataDuplicationError = -9
        DateAlreadyHaveDataError = -10
        StockMinLevelError = -11
    End Enum

    ''' <summary>Status of a saved release (as the reservation's master) and of its lines.</summary>
    Private Enum TxnStatus
        FinalSave = 3
    End Enum
    Private Enum ItemStatus
        Active = 5
        Deleted = 9
    End Enum

    Private m_sbReleaseFilter As Text.StringBuilder
    Private objSearchCriteria As New AdvancedSearchResult

    ''' <summary>The one release object of the screen under the names the pieces use.</summary>
    Private ReadOnly Property objStockReserve As clsStockRelease
        Get
            Return g_stock_release
        End Get
    End Property

    ''' <summary>The session's connection, company and user under the names the pieces use.</summary>
    Private ReadOnly Property g_strCompany As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property gb_DBName As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property adcAuditTrail As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property oActiveCompany As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property gUserSiteID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property gi_CompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property oCurrentUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property ActiveUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    ''' <summary>Decimal places of the total quantity.</summary>
    Private ReadOnly Property g_deci_qty As Integer
        Get
            Return g_DecimalPlace
        End Get
    End Property
    ''' <summary>Date format of the label's print date.</summary>
    Private ReadOnly Property DateFormat As String
        Get
            Return g_DateFormat
        End Get
    End Property
    ''' <summary>Title of the printed list.</summary>
    Private ReadOnly Property ScrTitle_StkReserve As String
        Get
            Return Me.Text
        End Get
    End Property
    Private ReadOnly Property ApplicationDirectory As String
        Get
            Return Application.StartupPath
        End Get
    End Property

    ''' <summary>Text for a quoted SQL value: each ' doubled.</summary>
    Private Shared Function fnEscapeSQL(ByVal value As String) As String
        Return FixQuote(value)
    End Function
    Private Shared Function gFromSqlToString(ByVal value As String) As String
        Return FixQuote(value)
    End Function

    ''' <summary>The database server's clock as SQL date text.</summary>
    Private Function GetServerDateTime() As String
        g_DbConnection.OpenDB()
        Dim cmd As New SqlClient.SqlCommand("SELECT GETDATE()", g_DbConnection.DBConnection)
        Dim dt As Date = CDate(cmd.ExecuteScalar())
        g_DbConnection.CloseDB()
        Return Format(dt, "yyyy-MM-dd HH:mm:ss")
    End Function

    ''' <summary>True when the user may change screen layouts (an administrator).</summary>
    Private Shared Function fnIsAdminUser(ByVal user As ClsUserManager) As Boolean
        Return user IsNot Nothing AndAlso user.IsAdministratorGroup(user.UserID)
    End Function

    ''' <summary>The screen's checks before a release (bConfirmToRelease).</summary>
    Private Function ValidateAllInput() As Boolean
        Return bConfirmToRelease()
    End Function

    ''' <summary>Recounts the total of the ticked rows.</summary>
    Private Sub SumTotal()
        Call pnCalculateTotalQuantity()
    End Sub

    ''' <summary>Reloads the reservation numbers.</summary>
    Private Sub GetRelTxnNo()
        Call pnLoadComboReleaseTransactionNo()
    End Sub

    ''' <summary>Fills the item box with the reserved items.</summary>
    Private Sub FillMaterialCombo(ByVal db As DBsetting, ByVal intCompanyID As Integer, ByVal intSiteID As Integer, ByVal cbo As DevExpress.XtraEditors.GridLookUpEdit, ByVal type As ItemType)
        Call pnLoadComboReleaseItem()
    End Sub

    ''' <summary>On load: the item and reservation boxes are filled (a reservation given by SQLFilter is opened).</summary>
    Private Sub XtraFrmStockRelease_FormClosed(ByVal sender As Object, ByVal e As EventArgs)
        Call pnLoadComboReleaseItem()
        Call pnLoadComboReleaseTransactionNo()
    End Sub

    ''' <summary>After a saved release the screen shows it read-only until Clear.</summary>
    Private Sub LoadData()
        Call pnDisableCheckBox()
    End Sub

    Private Sub clearAdvFilter()
        AdvSearch = New AdvancedSearchResult
        Criteria = ""
    End Sub

    Private Sub FormatComboBox(ByVal cbo As DevExpress.XtraEditors.GridLookUpEdit)
        cbo.Properties.NullText = String.Empty
        cbo.Properties.View.BestFitColumns()
    End Sub

    Private Sub NullText_BestFit_of_LookUpEdit(ByVal cbo As DevExpress.XtraEditors.GridLookUpEdit)
        cbo.Properties.NullText = String.Empty
        cbo.Properties.View.BestFitColumns()
    End Sub

    Private Sub CustomisedForm_Show(ByVal lyc As DevExpress.XtraLayout.LayoutControl, ByVal cmd As DevExpress.XtraEditors.SimpleButton, ByVal strFormName As String)
        lyc.ShowCustomizationForm()
    End Sub

    Private Function LayoutFile(ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer) As String
        Return IO.Path.Combine(ApplicationDirectory & gc_CustomizationFolder, strName & "_" & strUserID & "_" & intCompanyID & ".xml")
    End Function

    ''' <summary>Restores the layout the user saved for this screen; True when there was one.</summary>
    Private Function fnIsLayoutUnlocked(ByVal lyc As DevExpress.XtraLayout.LayoutControl, ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer) As Boolean
        Dim strFile As String = LayoutFile(strName & "_" & lyc.Name, strUserID, intCompanyID)
        If Not IO.File.Exists(strFile) Then Return False
        lyc.RestoreLayoutFromXml(strFile)
        Return True
    End Function

    ''' <summary>Restores the grid columns the user saved under this name.</summary>
    Private Sub pnRestoreGridViewLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer)
        If Not UserLayoutFile.Restore(view, strName & "_" & view.Name, strUserID, intCompanyID) Then view.BestFitColumns()
    End Sub

    Private Sub pnRestoreGridView(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer)
        Call pnRestoreGridViewLayout(view, strName, strUserID, intCompanyID)
    End Sub

    Private Sub AdjustColView(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer)
        Call pnRestoreGridViewLayout(view, strName, strUserID, intCompanyID)
    End Sub

    ''' <summary>Restores the dock panels the user saved for this screen.</summary>
    Private Sub SetDockinLayout(ByVal panel As DevExpress.XtraBars.Docking.DockPanel, ByVal strName As String, ByVal strUserID As String, ByVal intCompanyID As Integer)
        Dim strFile As String = LayoutFile(strName & "_" & panel.Name, strUserID, intCompanyID)
        If IO.File.Exists(strFile) Then dm.RestoreLayoutFromXml(strFile)
    End Sub

    ''' <summary>Shows the grid's print preview.</summary>
    Private Sub PrintDataGrid(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal strTitle As String, ByVal strSubTitle As String, ByVal bLandscape As Boolean, ByVal bPrintDirect As Boolean)
        modGeneral.ShowGridPrintPreview(grid, strTitle, String.Empty, False, False)
    End Sub
    ''' <summary>Decimal places the release quantity is rounded to.</summary>
    ''' <summary>The logged-in user, whose saved grid layout is restored.</summary>
    Private ReadOnly Property gLoginUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
#End Region

End Class

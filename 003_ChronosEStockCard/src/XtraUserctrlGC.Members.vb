' Names the report screen reads: the program's connection, company, user and number formats under
' the names this screen's pieces give them (one field each in Globals), its grid-layout helpers
' (kept per user and company in UserLayoutFile) and the keys and texts its pieces name.
Partial Public Class XtraUserctrlGC

    Private ReadOnly Property gstrConnectionString As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    Private ReadOnly Property gsProject As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    Private ReadOnly Property gb_ControlUserID As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    Private ReadOnly Property owner As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    Private ReadOnly Property gSystemLanguage As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    Private ReadOnly Property gblnVMI As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    Private ReadOnly Property gUSERGUID As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    Private ReadOnly Property gsDBServer As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    Private ReadOnly Property gsDBCatalog As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    Private ReadOnly Property g_strCurrLocation As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    ''' <summary>The signed-in user (Globals.g_CurrentUser).</summary>
    Private ReadOnly Property gdrCurrentUser As ClsUserManager
        Get
            Return Globals.g_CurrentUser
        End Get
    End Property

    Private ReadOnly Property gdrUserAccess As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    Private ReadOnly Property sEpos_LocationCode As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    Private ReadOnly Property gv_ReportObjectStringFormat As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    Private ReadOnly Property loginID As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    Private ReadOnly Property gb_ControlUserGroup As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    Private ReadOnly Property oDB As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    Private ReadOnly Property gnAppRef As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    ''' <summary>The signed-in user (Globals.g_CurrentUser).</summary>
    Private ReadOnly Property gobjUserInfo As ClsUserManager
        Get
            Return Globals.g_CurrentUser
        End Get
    End Property

    Private ReadOnly Property gdteDateFormat As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    Private ReadOnly Property g_strUserType As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    ''' <summary>The signed-in user (Globals.g_CurrentUser).</summary>
    Private ReadOnly Property oUser As ClsUserManager
        Get
            Return Globals.g_CurrentUser
        End Get
    End Property

    Private ReadOnly Property gDTDefaultDate As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    Private ReadOnly Property gstrDBName As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    Private ReadOnly Property gc_sysDB As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    ''' <summary>The signed-in user (Globals.g_CurrentUser).</summary>
    Private ReadOnly Property SystemSettings As ClsUserManager
        Get
            Return Globals.g_CurrentUser
        End Get
    End Property

    Private ReadOnly Property gCurrentDatabase As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    Private ReadOnly Property g_DBCurrentConnectionString As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    Private ReadOnly Property CompanyDBName As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    Private ReadOnly Property g_intUserID As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    Private ReadOnly Property gl_strLoginCompanyCode As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    Private ReadOnly Property strGlobalVar As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    Private ReadOnly Property gn_ActiveSession As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    Private ReadOnly Property gn_ActiveDB As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    ''' <summary>The signed-in user (Globals.g_CurrentUser).</summary>
    Private ReadOnly Property gb_CurrentUser As ClsUserManager
        Get
            Return Globals.g_CurrentUser
        End Get
    End Property

    Private ReadOnly Property g_strPersonnelID As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    Private ReadOnly Property gsCompanyName As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    Private ReadOnly Property sEpos_DBConnection As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    Private ReadOnly Property gblstrCurrencySymbol As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    ''' <summary>The signed-in user (Globals.g_CurrentUser).</summary>
    Private ReadOnly Property WinUserInfo As ClsUserManager
        Get
            Return Globals.g_CurrentUser
        End Get
    End Property

    Private ReadOnly Property eStockCardSQLDBConnectionstr As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    ''' <summary>The signed-in user (Globals.g_CurrentUser).</summary>
    Private ReadOnly Property objGlobal As ClsUserManager
        Get
            Return Globals.g_CurrentUser
        End Get
    End Property

    Private ReadOnly Property gobjSession As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    ''' <summary>The signed-in user (Globals.g_CurrentUser).</summary>
    Private ReadOnly Property ActiveUserProfile As ClsUserManager
        Get
            Return Globals.g_CurrentUser
        End Get
    End Property

    Private ReadOnly Property g_DBLocalActive As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    Private ReadOnly Property gstrClientId As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    Private ReadOnly Property clsCurrentUser As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    ''' <summary>The signed-in user (Globals.g_CurrentUser).</summary>
    Private ReadOnly Property g_objLoginUser As ClsUserManager
        Get
            Return Globals.g_CurrentUser
        End Get
    End Property

    Private ReadOnly Property ConnectionString As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    Private ReadOnly Property pbUserName As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    ''' <summary>The signed-in user (Globals.g_CurrentUser).</summary>
    Private ReadOnly Property gblClsLogin As ClsUserManager
        Get
            Return Globals.g_CurrentUser
        End Get
    End Property

    Private ReadOnly Property gObjClientMap As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    Private ReadOnly Property g_UserName As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    Private ReadOnly Property strMasterTableName As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    Private ReadOnly Property m_ConnString As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    ''' <summary>The signed-in user (Globals.g_CurrentUser).</summary>
    Private ReadOnly Property g_objUser As ClsUserManager
        Get
            Return Globals.g_CurrentUser
        End Get
    End Property

    Private ReadOnly Property g_UserID As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    Private ReadOnly Property UserProfile As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    Private ReadOnly Property gBlnShowFooterSummary As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    ''' <summary>The signed-in user (Globals.g_CurrentUser).</summary>
    Private ReadOnly Property gl_objLoginUser As ClsUserManager
        Get
            Return Globals.g_CurrentUser
        End Get
    End Property

    Private ReadOnly Property strWarehouse As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    Private ReadOnly Property G_DBName As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    ''' <summary>The signed-in user (Globals.g_CurrentUser).</summary>
    Private ReadOnly Property gobj_CurrentUser As ClsUserManager
        Get
            Return Globals.g_CurrentUser
        End Get
    End Property

    Private ReadOnly Property gs_ConnectionString As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    Private ReadOnly Property gDbConnection As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    Private ReadOnly Property g_DBSetting As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    Private ReadOnly Property g_intDBType As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    ''' <summary>The signed-in user (Globals.g_CurrentUser).</summary>
    Private ReadOnly Property CurrentEstockCardUser As ClsUserManager
        Get
            Return Globals.g_CurrentUser
        End Get
    End Property

    ''' <summary>The signed-in user (Globals.g_CurrentUser).</summary>
    Private ReadOnly Property pbCurrentUser As ClsUserManager
        Get
            Return Globals.g_CurrentUser
        End Get
    End Property

    Private ReadOnly Property pbServerName As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    Private ReadOnly Property gblClsConnection As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    ''' <summary>The signed-in user (Globals.g_CurrentUser).</summary>
    Private ReadOnly Property gv_objUser As ClsUserManager
        Get
            Return Globals.g_CurrentUser
        End Get
    End Property

    Private ReadOnly Property gv_intUserDBID As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    Private ReadOnly Property gstrClientDBPath As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    Private ReadOnly Property G_SeriesName As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub FormatGridView(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub verifyreportlayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub fxFormatGrid(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub DoCustomFormatting(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub ApplyRepositoryItemToGridControl(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub LoadGridViewSetting(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub FormatGrid(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub FormatGridColumns(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub CustomisedGridLayoutStyle(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub FormatColDevGridControl(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub LoadDevGridControlLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub InitGridLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub InitGridColumns(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub LoadUserGridPreference(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub FormatReportCommonFields(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub g_SetGridLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub g_SetGridHidenColumns(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Keeps the user's layout of this report grid (UserLayoutFile).</summary>
    Private Sub SaveColumnWithView(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Save(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub FormatReportGrid(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub FormatReportGridQtyColumnsFromSource(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub applyreportlayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub RestoreGridLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub FormatMainListGridView(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub lpFormatDetailGrid(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Keeps the user's layout of this report grid (UserLayoutFile).</summary>
    Private Sub lpSaveDetailGrid(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Save(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub UpdateGridProperties(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub ApplyUserGridColSettings(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub ftDevExpressGridView(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub ftDevExpressGridViewReset(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub FormatGridColumn(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub FormatGridColumnOrder(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub FormatMainGridView(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub SaiGridControlStyles(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub FormatDevGridView(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub FormatDeveGridSelectionOption(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub ExpandAllGroups(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub ApplyUserPermission(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub format_FieldChooser(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub set_FieldChooser(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub FormatStyleFormatCondition(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid, kept under the report type and key.</summary>
    Private Sub verifyreportlayoutbytype(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal reportType As Object, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(reportType) & "_" & CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid, kept under the report type and key.</summary>
    Private Sub ApplyDefaultGridSettings(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal reportType As Object, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(reportType) & "_" & CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub ApplyGridFormat(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub FormatGdvGlobal(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub SetAdvBandedView(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub pbUserLayoutLoad(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Keeps the user's layout of this report grid (UserLayoutFile).</summary>
    Private Sub pbUserLayoutSave(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Save(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub FormatDetailGridView(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub FormatColumns(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub FormatColumnsDetailsView(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub FormatReportlayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub DisplayCustomReportSetting(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub ApplyCustomReportSetting(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub LoadGridViewLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub FormatGridViewColumns(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Decimals of quantities and amounts in the report grids.</summary>
    Private ReadOnly Property gc_intDecimals As Integer
        Get
            Return Globals.g_DecimalPlace
        End Get
    End Property
    ''' <summary>Decimals of quantities and amounts in the report grids.</summary>
    Private ReadOnly Property gBytGridDecimal As Integer
        Get
            Return Globals.g_DecimalPlace
        End Get
    End Property
    ''' <summary>Decimals of quantities and amounts in the report grids.</summary>
    Private ReadOnly Property g_intQtyDecimalPlaces As Integer
        Get
            Return Globals.g_DecimalPlace
        End Get
    End Property
    ''' <summary>Decimals of quantities and amounts in the report grids.</summary>
    Private ReadOnly Property ImportExportDecimalPrecision As Integer
        Get
            Return Globals.g_DecimalPlace
        End Get
    End Property
    ''' <summary>Decimals of quantities and amounts in the report grids.</summary>
    Private ReadOnly Property gl_strDecimalPlaces As Integer
        Get
            Return Globals.g_DecimalPlace
        End Get
    End Property
    ''' <summary>Decimals of quantities and amounts in the report grids.</summary>
    Private ReadOnly Property UserDefinedUoMQty As Integer
        Get
            Return Globals.g_DecimalPlace
        End Get
    End Property
    ''' <summary>Decimals of quantities and amounts in the report grids.</summary>
    Private ReadOnly Property UserDefinedQty As Integer
        Get
            Return Globals.g_DecimalPlace
        End Get
    End Property
    ''' <summary>Decimals of quantities and amounts in the report grids.</summary>
    Private ReadOnly Property gc_intQtyDecimals As Integer
        Get
            Return Globals.g_DecimalPlace
        End Get
    End Property
    ''' <summary>Decimals of money in the report grids.</summary>
    Private ReadOnly Property gCurrencyDecimal As Integer
        Get
            Return Globals.g_CurrencyPlace
        End Get
    End Property
    ''' <summary>Decimals of money in the report grids.</summary>
    Private ReadOnly Property g_CurrencyDecimalPoint As Integer
        Get
            Return Globals.g_CurrencyPlace
        End Get
    End Property
    ''' <summary>Decimals of money in the report grids.</summary>
    Private ReadOnly Property gintCurrencyDecimal As Integer
        Get
            Return Globals.g_CurrencyPlace
        End Get
    End Property
    ''' <summary>Number format of the report grids.</summary>
    Private ReadOnly Property strNumberFormat As String
        Get
            Return "n" & Globals.g_DecimalPlace
        End Get
    End Property
    ''' <summary>Number format of the report grids.</summary>
    Private ReadOnly Property gstrQtyFormat As String
        Get
            Return "n" & Globals.g_DecimalPlace
        End Get
    End Property
    ''' <summary>Number format of the report grids.</summary>
    Private ReadOnly Property gDisplayFormat As String
        Get
            Return "n" & Globals.g_DecimalPlace
        End Get
    End Property
    ''' <summary>Number format of the report grids.</summary>
    Private ReadOnly Property gQtyFormat As String
        Get
            Return "n" & Globals.g_DecimalPlace
        End Get
    End Property
    ''' <summary>Number format of the report grids.</summary>
    Private ReadOnly Property gItemQtyFormat As String
        Get
            Return "n" & Globals.g_DecimalPlace
        End Get
    End Property
    ''' <summary>Number format of the report grids.</summary>
    Private ReadOnly Property g_strNumericQtyPicture As String
        Get
            Return "n" & Globals.g_DecimalPlace
        End Get
    End Property
    ''' <summary>Number format of the report grids.</summary>
    Private ReadOnly Property g_strNumericStockPicture As String
        Get
            Return "n" & Globals.g_DecimalPlace
        End Get
    End Property
    ''' <summary>Number format of the report grids.</summary>
    Private ReadOnly Property gstrQtyNumberFormat As String
        Get
            Return "n" & Globals.g_DecimalPlace
        End Get
    End Property
    ''' <summary>Number format of the report grids.</summary>
    Private ReadOnly Property gb_QtyFormatString As String
        Get
            Return "n" & Globals.g_DecimalPlace
        End Get
    End Property
    ''' <summary>Number format of the report grids.</summary>
    Private ReadOnly Property UserDefinedFormat As String
        Get
            Return "n" & Globals.g_DecimalPlace
        End Get
    End Property
    ''' <summary>Number format of the report grids.</summary>
    Private ReadOnly Property gdtmQty As String
        Get
            Return "n" & Globals.g_DecimalPlace
        End Get
    End Property
    ''' <summary>Number format of the report grids.</summary>
    Private ReadOnly Property g_clmValue As String
        Get
            Return "n" & Globals.g_DecimalPlace
        End Get
    End Property
    ''' <summary>Number format of the report grids.</summary>
    Private ReadOnly Property g_5DigitNumericPattern As String
        Get
            Return "n" & Globals.g_DecimalPlace
        End Get
    End Property
    ''' <summary>Number format of the report grids.</summary>
    Private ReadOnly Property strperqty As String
        Get
            Return "n" & Globals.g_DecimalPlace
        End Get
    End Property
    ''' <summary>Number format of the report grids.</summary>
    Private ReadOnly Property _UI_Decimal_OutPut_Format As String
        Get
            Return "n" & Globals.g_DecimalPlace
        End Get
    End Property
    ''' <summary>Number format of the report grids.</summary>
    Private ReadOnly Property gv_DisplayFormatString As String
        Get
            Return "n" & Globals.g_DecimalPlace
        End Get
    End Property
    ''' <summary>Money format of the report grids.</summary>
    Private ReadOnly Property gstrCurrencyFormat As String
        Get
            Return "n" & Globals.g_CurrencyPlace
        End Get
    End Property
    ''' <summary>Money format of the report grids.</summary>
    Private ReadOnly Property gUnitPriceFormat As String
        Get
            Return "n" & Globals.g_CurrencyPlace
        End Get
    End Property
    ''' <summary>Money format of the report grids.</summary>
    Private ReadOnly Property gsUnitCostFormat As String
        Get
            Return "n" & Globals.g_CurrencyPlace
        End Get
    End Property
    ''' <summary>Money format of the report grids.</summary>
    Private ReadOnly Property sEpos_Rpt_AmtFormat As String
        Get
            Return "n" & Globals.g_CurrencyPlace
        End Get
    End Property
    ''' <summary>Money format of the report grids.</summary>
    Private ReadOnly Property sPOSRpts_AmtFormat As String
        Get
            Return "n" & Globals.g_CurrencyPlace
        End Get
    End Property
    ''' <summary>Money format of the report grids.</summary>
    Private ReadOnly Property AmountFormat As String
        Get
            Return "n" & Globals.g_CurrencyPlace
        End Get
    End Property
    ''' <summary>Money format of the report grids.</summary>
    Private ReadOnly Property AltAmountFormat As String
        Get
            Return "n" & Globals.g_CurrencyPlace
        End Get
    End Property
    ''' <summary>Money format of the report grids.</summary>
    Private ReadOnly Property strUnitPriceFormat As String
        Get
            Return "n" & Globals.g_CurrencyPlace
        End Get
    End Property
    ''' <summary>Money format of the report grids.</summary>
    Private ReadOnly Property gUnitCostFormat As String
        Get
            Return "n" & Globals.g_CurrencyPlace
        End Get
    End Property
    ''' <summary>Money format of the report grids.</summary>
    Private ReadOnly Property g_strCurrencyFormat As String
        Get
            Return "n" & Globals.g_CurrencyPlace
        End Get
    End Property
    ''' <summary>Money format of the report grids.</summary>
    Private ReadOnly Property pbUcFilterUC As String
        Get
            Return "n" & Globals.g_CurrencyPlace
        End Get
    End Property
    ''' <summary>Money format of the report grids.</summary>
    Private ReadOnly Property gCurrencyFormat As String
        Get
            Return "n" & Globals.g_CurrencyPlace
        End Get
    End Property
    ''' <summary>Number format put inside a {0:...} placeholder.</summary>
    Private ReadOnly Property gs_CostDecimalPlaceString As String
        Get
            Return "n" & Globals.g_DecimalPlace
        End Get
    End Property
    ''' <summary>Number format put inside a {0:...} placeholder.</summary>
    Private ReadOnly Property gs_BaseQtyDecimalPlaceString As String
        Get
            Return "n" & Globals.g_DecimalPlace
        End Get
    End Property
    ''' <summary>Number format put inside a {0:...} placeholder.</summary>
    Private ReadOnly Property GroupSummaryFormat As String
        Get
            Return "n" & Globals.g_DecimalPlace
        End Get
    End Property
    ''' <summary>Number format put inside a {0:...} placeholder.</summary>
    Private ReadOnly Property gAmountFormat As String
        Get
            Return "n" & Globals.g_DecimalPlace
        End Get
    End Property
    ''' <summary>Number format put inside a {0:...} placeholder.</summary>
    Private ReadOnly Property gstrNumberFormat As String
        Get
            Return "n" & Globals.g_DecimalPlace
        End Get
    End Property
    ''' <summary>Number format put inside a {0:...} placeholder.</summary>
    Private ReadOnly Property gsValueFormat As String
        Get
            Return "n" & Globals.g_DecimalPlace
        End Get
    End Property
    ''' <summary>Number format put inside a {0:...} placeholder.</summary>
    Private ReadOnly Property gstrNumFormat As String
        Get
            Return "n" & Globals.g_DecimalPlace
        End Get
    End Property
    ''' <summary>Number format put inside a {0:...} placeholder.</summary>
    Private ReadOnly Property gsQtyFormat As String
        Get
            Return "n" & Globals.g_DecimalPlace
        End Get
    End Property
    ''' <summary>Date format of the report grids.</summary>
    Private ReadOnly Property gDateFormatEdit As String
        Get
            Return Globals.g_DateFormat
        End Get
    End Property
    ''' <summary>Date format of the report grids.</summary>
    Private ReadOnly Property gMediumDateFormat As String
        Get
            Return Globals.g_DateFormat
        End Get
    End Property
    ''' <summary>Date format of the report grids.</summary>
    Private ReadOnly Property gFullDateTimeMask As String
        Get
            Return Globals.g_DateFormat
        End Get
    End Property
    ''' <summary>Date format of the report grids.</summary>
    Private ReadOnly Property g_strReportDateDisplay As String
        Get
            Return Globals.g_DateFormat
        End Get
    End Property
    ''' <summary>Date format of the report grids.</summary>
    Private ReadOnly Property gsDisplayFormat As String
        Get
            Return Globals.g_DateFormat
        End Get
    End Property
    ''' <summary>The base currency, shown beside money.</summary>
    Private ReadOnly Property gCurrencySymbol As String
        Get
            Return Globals.g_BaseCurrency
        End Get
    End Property
    ''' <summary>The base currency, shown beside money.</summary>
    Private ReadOnly Property gMoneySymbol As String
        Get
            Return Globals.g_BaseCurrency
        End Get
    End Property
    ''' <summary>The base currency, shown beside money.</summary>
    Private ReadOnly Property gsCurrSymbol As String
        Get
            Return Globals.g_BaseCurrency
        End Get
    End Property
    ''' <summary>The base currency, shown beside money.</summary>
    Private ReadOnly Property gc_strCurrencySymbol As String
        Get
            Return Globals.g_BaseCurrency
        End Get
    End Property
    ''' <summary>The base currency, shown beside money.</summary>
    Private ReadOnly Property strLocalCurrencySymbol As String
        Get
            Return Globals.g_BaseCurrency
        End Get
    End Property
    ''' <summary>The base currency, shown beside money.</summary>
    Private ReadOnly Property strLocalCurrency As String
        Get
            Return Globals.g_BaseCurrency
        End Get
    End Property
    ''' <summary>The base currency, shown beside money.</summary>
    Private ReadOnly Property _aCurrencySymbol As String
        Get
            Return Globals.g_BaseCurrency
        End Get
    End Property
    ''' <summary>The base currency, shown beside money.</summary>
    Private ReadOnly Property g_WB As String
        Get
            Return Globals.g_BaseCurrency
        End Get
    End Property
    ''' <summary>Index of the report data set's table (master first, details after).</summary>
    Private Const MAIN_TABLE As Integer = 0
    ''' <summary>Index of the report data set's table (master first, details after).</summary>
    Private Const MasterTbl As Integer = 0
    ''' <summary>Index of the report data set's table (master first, details after).</summary>
    Private Const DETAIL_TABLE As Integer = 1
    ''' <summary>Index of the report data set's table (master first, details after).</summary>
    Private Const DetailTbl As Integer = 1
    ''' <summary>Index of the report data set's table (master first, details after).</summary>
    Private Const strDetails1TableName As Integer = 1
    ''' <summary>Index of the report data set's table (master first, details after).</summary>
    Private Const strDetails2TableName As Integer = 2
    ' Grid column, layout and report keys the pieces name: each holds its own name.
    Private Const REPORT_ID As String = "REPORT_ID"
    Private Const _fld_STL_dMCTaxAmt As String = "_fld_STL_dMCTaxAmt"
    Private Const CONS_GRIDCOLNAME_RS030_SUBTOTAL As String = "CONS_GRIDCOLNAME_RS030_SUBTOTAL"
    Private Const CONS_GRIDCOLNAME_RS031_SUBTOTAL As String = "CONS_GRIDCOLNAME_RS031_SUBTOTAL"
    Private Const _fld_STL_dMCPreTaxAmt As String = "_fld_STL_dMCPreTaxAmt"
    Private Const FORM_NAME_GC_ADD As String = "FORM_NAME_GC_ADD"
    Private Const CONS_GRIDCOLNAME_RS030_RECEIVEQTY As String = "CONS_GRIDCOLNAME_RS030_RECEIVEQTY"
    Private Const CONS_GRIDCOLNAME_RS031_RECEIVEQTY As String = "CONS_GRIDCOLNAME_RS031_RECEIVEQTY"
    Private Const _fld_PID_cShortDescription As String = "_fld_PID_cShortDescription"
    Private Const _fld_PID_cComCode As String = "_fld_PID_cComCode"
    Private Const _fld_STH_txref As String = "_fld_STH_txref"
    Private Const CONS_GRIDCOLNAME_RS030_GOODSCATEGORY1 As String = "CONS_GRIDCOLNAME_RS030_GOODSCATEGORY1"
    Private Const CONS_GRIDCOLNAME_RS030_RECEIVINGPRICE As String = "CONS_GRIDCOLNAME_RS030_RECEIVINGPRICE"
    Private Const CONS_GRIDCOLNAME_RS030_TOTALITEMPRICE As String = "CONS_GRIDCOLNAME_RS030_TOTALITEMPRICE"
    Private Const CONS_GRIDCOLNAME_RS031_GOODSCATEGORY1 As String = "CONS_GRIDCOLNAME_RS031_GOODSCATEGORY1"
    Private Const CONS_GRIDCOLNAME_RS031_PURCHASEQTY As String = "CONS_GRIDCOLNAME_RS031_PURCHASEQTY"
    Private Const g_const_StockTransfer As String = "g_const_StockTransfer"
    Private Const _fld_dTaxRate As String = "_fld_dTaxRate"
    Private Const _fld_CUS_Code As String = "_fld_CUS_Code"
    Private Const _fld_PID_dEXRate As String = "_fld_PID_dEXRate"
    Private Const _fld_STH_txdate As String = "_fld_STH_txdate"
    Private Const _fld_dMCUnitPrice As String = "_fld_dMCUnitPrice"
    Private Const _fld_dMCOutStandAmt As String = "_fld_dMCOutStandAmt"
    Private Const m_keyCode As String = "m_keyCode"
    Private Const CONS_GRIDCOLNAME_RS030_GOODSCATEGORY As String = "CONS_GRIDCOLNAME_RS030_GOODSCATEGORY"
    Private Const CONS_GRIDCOLNAME_RS031_GOODSCATEGORY As String = "CONS_GRIDCOLNAME_RS031_GOODSCATEGORY"
    Private Const m_UserReportId_19 As String = "m_UserReportId_19"
    Private Const MODULE_NAME_PURCHASEORDER As String = "MODULE_NAME_PURCHASEORDER"
    Private Const _fr_form_RS026_Report_Detail_GC2 As String = "_fr_form_RS026_Report_Detail_GC2"
    Private Const _fld_STL_txtype As String = "_fld_STL_txtype"
    Private Const _fld_STL_dTaxAmt As String = "_fld_STL_dTaxAmt"
    Private Const _fld_STL_dPreTaxAmt As String = "_fld_STL_dPreTaxAmt"
    Private Const _fr_form_RS034_Report_Detail_GC2 As String = "_fr_form_RS034_Report_Detail_GC2"
    Private Const _fld_STH_txdesc As String = "_fld_STH_txdesc"
    Private Const _fld_STH_cTransactionCurrencyID As String = "_fld_STH_cTransactionCurrencyID"
    Private Const _fr_form_RS035_Report_Detail_GC2 As String = "_fr_form_RS035_Report_Detail_GC2"
    Private Const _fld_dPOPUnitPrice As String = "_fld_dPOPUnitPrice"
    Private Const gc_ac_GRN_Cost_Report As String = "gc_ac_GRN_Cost_Report"
    Private Const gc_ac_Purchase_Summary_Report As String = "gc_ac_Purchase_Summary_Report"
    Private Const RS030 As String = "RS030"
    Private Const CONS_RS030_REFNO As String = "CONS_RS030_REFNO"
    Private Const RS031 As String = "RS031"
    Private Const CONS_GRIDCOLNAME_RS031_GOODSCATEGORY0 As String = "CONS_GRIDCOLNAME_RS031_GOODSCATEGORY0"
    Private Const CONS_RS031_DONO As String = "CONS_RS031_DONO"
    Private Const CONS_RS032_NOTE As String = "CONS_RS032_NOTE"
    Private Const _fld_STL_txref As String = "_fld_STL_txref"
    Private Const _fld_STL_cRefAccountID As String = "_fld_STL_cRefAccountID"
    Private Const _fld_STL_ctxAcct As String = "_fld_STL_ctxAcct"
    Private Const _fld_STL_cRefAccountID2 As String = "_fld_STL_cRefAccountID2"
    Private Const _fld_STL_ctxAcct2 As String = "_fld_STL_ctxAcct2"
    Private Const REPORT_EXPORT_IMPORT_LISTING_ST17_18 As String = "REPORT_EXPORT_IMPORT_LISTING_ST17_18"
    Private Const REPORT_EXPORT_LISTING_LATEST_ST17_ST18 As String = "REPORT_EXPORT_LISTING_LATEST_ST17_ST18"
    Private Const REPORT_EXPORT_LISTING_LATEST_ST16 As String = "REPORT_EXPORT_LISTING_LATEST_ST16"
    ' Filter texts and WHERE/HAVING parts kept between a report and its detail level.
    Private m_strWhereRS025Detail As String = String.Empty
    Private m_strWhereRS032Detail As String = String.Empty
    Private m_strWhereRS019Detail As String = String.Empty
    Private m_strWhereRS038Detail As String = String.Empty
    Private m_strWhereRS007Detail As String = String.Empty
    Private m_strWhereSTRANS002Detail As String = String.Empty
    Private m_strWhereRS015Detail As String = String.Empty
    Private m_strWhereRS016Detail As String = String.Empty
    Private m_strWhereRS028Detail As String = String.Empty
    Private m_strWhereRS029Detail As String = String.Empty
    Private m_strWhereRS013Detail As String = String.Empty
    Private m_strHavingRS013Detail As String = String.Empty
    Private m_strWhereSTRANS002 As String = String.Empty
    Private m_strHavingRS019Detail As String = String.Empty
    Private m_strWhereRS019 As String = String.Empty
    Private m_strWhereRS038 As String = String.Empty
    Private m_strWhereRS007 As String = String.Empty
    Private m_strWhereRS015 As String = String.Empty
    Private m_strWhereRS016 As String = String.Empty
    Private m_strWhereRS013 As String = String.Empty
    Private m_strWhereRS025 As String = String.Empty
    Private m_strWhereRS028 As String = String.Empty
    Private m_strWhereRS029 As String = String.Empty
    Private m_strWhereRS032 As String = String.Empty
    Private FilterText1 As String = String.Empty
    Private FilterText2 As String = String.Empty
    Private FilterText3 As String = String.Empty
    Private FilterText4 As String = String.Empty
    Private FilterText5 As String = String.Empty
    Private FilterText6 As String = String.Empty
    Private FilterText7 As String = String.Empty
    Private FilterText8 As String = String.Empty


    ''' <summary>In this screen's report and layout calls this name stands for the company.</summary>
    Private ReadOnly Property strConnstring As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

End Class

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

    ''' <summary>The company the statement and pick-slip pieces (XtraUserctrlGC.ReportsRS040RS041RS042ST038.vb) pass; the reports' timeout of the same name is Globals'.</summary>
    Private ReadOnly Property g_CommandTimeout As Integer
        Get
            Return Globals.g_CompanyID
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

    ''' <summary>Prefix of the grid column names (the columns carry the field names as they are).</summary>
    Private Const strDisplayColumnPrefix As String = ""

    ''' <summary>Decimals put into the middle of a number format.</summary>
    Private ReadOnly Property strperUOM As Integer
        Get
            Return Globals.g_DecimalPlace
        End Get
    End Property

    ''' <summary>Decimals put into the middle of a number format.</summary>
    Private ReadOnly Property gblstrProfitabilityDecimalPoint As Integer
        Get
            Return Globals.g_DecimalPlace
        End Get
    End Property

    ''' <summary>Decimals put into the middle of a number format.</summary>
    Private ReadOnly Property g_PriceNumberPattern As Integer
        Get
            Return Globals.g_DecimalPlace
        End Get
    End Property

    ''' <summary>Decimals put into the middle of a number format.</summary>
    Private ReadOnly Property g_stringiCurrencyNumericSetting As Integer
        Get
            Return Globals.g_DecimalPlace
        End Get
    End Property

    ''' <summary>Decimals put into the middle of a number format.</summary>
    Private ReadOnly Property gv_CurrencyToFormat As Integer
        Get
            Return Globals.g_DecimalPlace
        End Get
    End Property

    ''' <summary>Decimals put into the middle of a number format.</summary>
    Private ReadOnly Property g_CostingNumberPattern As Integer
        Get
            Return Globals.g_DecimalPlace
        End Get
    End Property

    ''' <summary>Decimals put into the middle of a number format.</summary>
    Private ReadOnly Property gblstrCommercialSQFTCBMDecimalPoint As Integer
        Get
            Return Globals.g_DecimalPlace
        End Get
    End Property

    ''' <summary>Decimals put into the middle of a number format.</summary>
    Private ReadOnly Property strParDecimal As Integer
        Get
            Return Globals.g_DecimalPlace
        End Get
    End Property

    ''' <summary>Decimals put into the middle of a number format.</summary>
    Private ReadOnly Property strCommaSingleDecimalFinalString As Integer
        Get
            Return Globals.g_DecimalPlace
        End Get
    End Property

    ''' <summary>Date format put into a display format.</summary>
    Private ReadOnly Property gv_DateTimeFormatString As String
        Get
            Return Globals.g_DateFormat
        End Get
    End Property

    ''' <summary>Decimal part of a "###" number pattern.</summary>
    Private ReadOnly Property strZeroFormat As String
        Get
            Return "." & New String("0"c, Globals.g_DecimalPlace)
        End Get
    End Property

    ''' <summary>Decimal digits of a money pattern.</summary>
    Private ReadOnly Property gcurrency_radix As String
        Get
            Return New String("0"c, Globals.g_CurrencyPlace)
        End Get
    End Property

    ''' <summary>Decimals of prices.</summary>
    Private ReadOnly Property g_clmPrice As Integer
        Get
            Return Globals.g_CurrencyPlace
        End Get
    End Property

    ''' <summary>Format of unit costs and prices.</summary>
    Private ReadOnly Property gDecimalPlacesForUnitCostAndPrice As String
        Get
            Return "n" & Globals.g_CurrencyPlace
        End Get
    End Property

    ''' <summary>Format of a subtotal.</summary>
    Private ReadOnly Property sEpos_Rpt_SubtotalFormat As String
        Get
            Return "{0:n" & Globals.g_DecimalPlace & "}"
        End Get
    End Property

    ''' <summary>Text a format or summary puts beside its value (none).</summary>
    Private Const sEpos_Rpt_QtyFormat As String = ""

    ''' <summary>Text a format or summary puts beside its value (none).</summary>
    Private Const GroupSummaryTag As String = ""

    ''' <summary>Text a format or summary puts beside its value (none).</summary>
    Private Const pbQty As String = ""

    ''' <summary>Text a format or summary puts beside its value (none).</summary>
    Private Const PercentageDecimal As String = ""

    ''' <summary>Text a format or summary puts beside its value (none).</summary>
    Private Const NumericFormat As String = ""

    ''' <summary>Text a format or summary puts beside its value (none).</summary>
    Private Const PercentageFormat As String = ""

    ''' <summary>Text a format or summary puts beside its value (none).</summary>
    Private Const pbkey As String = ""

    ''' <summary>Text a format or summary puts beside its value (none).</summary>
    Private Const gc_strSummaryFooterText As String = ""

    ''' <summary>Text a format or summary puts beside its value (none).</summary>
    Private Const UnitCostXtraString As String = ""

    ''' <summary>Text a format or summary puts beside its value (none).</summary>
    Private Const gc_strCheckUnitCost As String = ""

    ''' <summary>Text a format or summary puts beside its value (none).</summary>
    Private Const _CS_General_Value_Format As String = ""

    ''' <summary>Joins the names of the columns a summary adds up.</summary>
    Private Const gc_strSummaryFooterDelimeter As String = ";"

    Private Const CONS_TOTALS As String = "Total ("

    Private Const CONS_CLOSEBRACKETS As String = ") {0:n2}"

    Private Const CONS_NUMERIC_FORMAT2DP As String = "#,##0.00 ("

    Private Const CONS_NUMERIC_FORMAT2DP_BRACKETS As String = ")"

    Private Const gc_strGroupSummaryText As String = "("

    Private Const gc_strRecordCount As String = "Count"

    Private Const gStrCountFormat As String = ":n0"

    Private Const gItemCountFormat As String = "{0}"

    Private Const strRecordCount As String = "{0}"

    Private Const gsSumLabel As String = "Sum"

    Private Const _CS_Amount_Format As String = " #,##0.00"

    Private Const _CS_Amount_Format_3dp As String = " #,##0.000"

    Private Const UnitCostDefaultValue As Integer = 0

    Private Const gcVERDANA_FONT As String = "Verdana"

    ''' <summary>A text of the program's resources; a missing one holds its own name.</summary>
    Private Function LoadStringResxValue(ByVal key As String) As String
        Dim text As String = My.Resources.ResourceManager.GetString(key)
        Return If(text Is Nothing, key, text)
    End Function

    ''' <summary>The report key itself.</summary>
    Private Function MsgText(ByVal key As String) As String
        Return key
    End Function

    ''' <summary>
    ''' The session, formats and layout helpers as the supplier-payment report pieces name them (the
    ''' one field each in Globals; the rest of the program's MainModule is not read by this screen).
    ''' </summary>
    Private NotInheritable Class MainModule
        Public Shared ReadOnly Property f As ReportSession
            Get
                Return New ReportSession
            End Get
        End Property

        ''' <summary>What the report pieces read through MainModule.f: the user, the report tabs, a value as text.</summary>
        Public NotInheritable Class ReportSession
            Public ReadOnly Property UserAccess As ClsUserManager
                Get
                    Return Globals.g_CurrentUser
                End Get
            End Property

            Public ReadOnly Property ReportTabs As ReportTabCaption
                Get
                    Return New ReportTabCaption
                End Get
            End Property

            ''' <summary>A grid value as text (empty for no value).</summary>
            Public Function MigrationDbtoCtext(ByVal value As Object) As String
                If value Is Nothing OrElse Convert.IsDBNull(value) Then Return String.Empty
                Return Convert.ToString(value)
            End Function
        End Class

        ''' <summary>
        ''' Names the main window's selected report tab after the report shown: "[type] name" (the
        ''' print preview takes the text after "]" as the report's title).
        ''' </summary>
        Public NotInheritable Class ReportTabCaption
            Public Sub RenameTabPageTextBasedOnReportClicked(ByVal reportName As String, ByVal reportType As String)
                If Globals.g_MainForm Is Nothing OrElse Globals.g_MainForm.XtraTabControlMain.SelectedTabPage Is Nothing Then Exit Sub
                Globals.g_MainForm.XtraTabControlMain.SelectedTabPage.Text = "[" & reportType & "] " & reportName
            End Sub
        End Class

        Public Shared ReadOnly Property M_DB_Connection As DBsetting
            Get
                Return Globals.g_DbConnection
            End Get
        End Property

        Public Shared ReadOnly Property TP_Level As Integer
            Get
                Return Globals.g_CompanyID
            End Get
        End Property

        Public Shared ReadOnly Property FNumericFormat As String
            Get
                Return "n" & Globals.g_DecimalPlace
            End Get
        End Property

        Public Shared ReadOnly Property FNumericFormatComma As String
            Get
                Return "#,##0." & New String("0"c, Globals.g_DecimalPlace)
            End Get
        End Property

        Public Shared ReadOnly Property FCustomFormat As String
            Get
                Return "n" & Globals.g_DecimalPlace
            End Get
        End Property

        ''' <summary>The signed-in user and the money symbol.</summary>
        Public NotInheritable Class M_USR_UserProfile
            Public Shared ReadOnly Property UserID As String
                Get
                    Return Globals.g_CurrentUser.UserID
                End Get
            End Property

            Public Shared ReadOnly Property CurrencySymbol As String
                Get
                    Return Globals.g_BaseCurrency
                End Get
            End Property
        End Class

        ''' <summary>Layout keys of the report's grids; each holds its own name.</summary>
        Public NotInheritable Class M_Enum_RptTyp
            Public Const RS032 As String = "RS032"
            Public Const RS032DT As String = "RS032DT"
        End Class

        ''' <summary>The report's column captions, looked up by name in the program's texts.</summary>
        Public NotInheritable Class M_Lang_StrID
            Public Enum GettingMsgBoxStringValue
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_001
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_002
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_003
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_004
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_005
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_006
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_008
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_009
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_010
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_011
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_012
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_013
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_014
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_015
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_016
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_017
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_018
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_019
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_020
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_021
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_022
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_023
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_024
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_025
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_026
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_027
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_028
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_029
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_030
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_031
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_032
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_033
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_034
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_035
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_036
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_037
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_038
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_039
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_040
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_041
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_048
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_049
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_050
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_051
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_052
                FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_053
            End Enum
        End Class

        Public Shared Sub FormattingGridView(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
            UserLayoutFile.Restore(view, CStr(key), userID, company)
        End Sub

        Public Shared Sub FormatLastRowFooterSummary(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
            UserLayoutFile.Restore(view, CStr(key) & "_Footer", userID, company)
        End Sub
    End Class

    ''' <summary>Where the captions of the supplier-payment report would be read from: the program's texts.</summary>
    Private ReadOnly MultiLanguageFilePath As String = String.Empty

    ''' <summary>A caption of the report: the program's text of that name, else the given default, else the name.</summary>
    Private NotInheritable Class MultiLanguageString
        Public Shared Function GetString(ByVal filePath As String, ByVal id As MainModule.M_Lang_StrID.GettingMsgBoxStringValue, ByVal defaultText As String) As String
            Dim text As String = My.Resources.ResourceManager.GetString(id.ToString)
            If text IsNot Nothing Then Return text
            If Not String.IsNullOrEmpty(defaultText) Then Return defaultText
            Return id.ToString
        End Function
    End Class

#Region "Column helpers of the report grid"
    ''' <summary>The main grid's column of a field, Nothing when the report has no such column.</summary>
    Private Function ReportColumn(ByVal fieldName As String) As DevExpress.XtraGrid.Columns.GridColumn
        If gv Is Nothing Then Return Nothing
        Return gv.Columns(strDisplayColumnPrefix & fieldName)
    End Function

    ''' <summary>The column's cells show as plain text boxes.</summary>
    Private Sub ApplyTextEditRepository(ByVal fieldName As String)
        Dim col = ReportColumn(fieldName)
        If col IsNot Nothing Then col.ColumnEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    End Sub

    ''' <summary>The column cannot be sorted by the user (the report keeps its own order).</summary>
    Private Sub DisableGridControlSorting(ByVal fieldName As String)
        Dim col = ReportColumn(fieldName)
        If col IsNot Nothing Then col.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
    End Sub

    ''' <summary>The column's caption is the program's text of that field name (the name itself if none).</summary>
    Private Sub ChangeColCaption(ByVal fieldName As String)
        Dim col = ReportColumn(fieldName)
        If col IsNot Nothing Then col.Caption = LoadStringResxValue(fieldName)
    End Sub

    Private Sub RenameColumn(ByVal fieldName As String)
        ChangeColCaption(fieldName)
    End Sub

    Private Sub FormatReportColumn(ByVal fieldName As String)
        ChangeColCaption(fieldName)
    End Sub

    ''' <summary>Adds a filter's label to the remark under the report, once.</summary>
    Private Sub SetReportFilterLabel(ByVal label As String)
        If lblRemark IsNot Nothing AndAlso Not lblRemark.Text.Contains(label) Then lblRemark.Text &= label
    End Sub

    ''' <summary>Hides every filter field; each report type then shows the ones it takes.</summary>
    Private Sub PrepareFilterOptions()
        For Each item As DevExpress.XtraLayout.LayoutControlItem In New DevExpress.XtraLayout.LayoutControlItem() {lycRange, lycStartDate, lycEndDate, lycExpiryDay, lycMonth, lycTxnNo, lycSuppCust, lycTxnNoFilter, lycSuppCustFilter, lycItemCode, lycSerialNo, lycLct, lycCommon, lycAlertEvent, lycItemFilter, lycSerialNoFilter, lycLctFilter, lycArea, lycAreaFilter, lycGrouping, lycUnitCost, lycStatus, lycPayment}
            If item IsNot Nothing Then item.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        Next
    End Sub

    ''' <summary>Set when the user cancels a report while it loads.</summary>
    Private g_bolIsCancelLoadForm As Boolean

    ''' <summary>Index of the report data set's table.</summary>
    Private NotInheritable Class TableCount
        Public Const tbReportData As Integer = 0
    End Class

    Private NotInheritable Class NumberOfTables
        Public Const Zero As Integer = 0
    End Class

    ''' <summary>Shown under a report when it has ended; the text holds its own name.</summary>
    Private Const strREPORTENDIndicator As String = "strREPORTENDIndicator"
    Private Const CONS_RECEIVINGORDER_NOTE As String = "CONS_RECEIVINGORDER_NOTE"
    Private Const rptRS019_Remarks As String = "rptRS019_Remarks"
#End Region

    ''' <summary>The company, as the inventory-overview and storage report pieces name it.</summary>
    Private ReadOnly Property ApplicationID As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    ''' <summary>
    ''' Tables, relation and WHERE parts of the item-reserve report: the data set's first table holds
    ''' the items, the second their reservations; the detail query takes the items of the first.
    ''' </summary>
    Private NotInheritable Class Sql
        Public NotInheritable Class Resource
            Public NotInheritable Class Purchasing
                Public NotInheritable Class DefaultValue
                    Public Const TRAN_TABLE As Integer = 0
                    Public Const DTL_TABLE As Integer = 1
                    Public Const RELATION_MAST_DTL As String = "RELATION_MAST_DTL"
                    Public Const DEFAULT_WHERE As String = " WHERE PRD_ITEMCODE = "
                    Public Const ORDER_ITEMCODE As String = " ORDER BY PRD_ITEMCODE"
                End Class
            End Class
        End Class
    End Class

#Region "Edition gate and look-ups"
    ''' <summary>
    ''' The edition gate of the reports a free (Express) edition may not open: Express users are told
    ''' to upgrade and the report stays closed; the other editions open it.
    ''' </summary>
    Private NotInheritable Class GCUSBFlashDriveLocker
        Public Shared Function CheckandCallUpgradeDialog() As Boolean
            Dim edition As ProductEditionLimitControl = Globals.g_ProductArray
            If edition Is Nothing Then Return False
            If edition.Package = Common.ACTIVATE_PACK_CODE_EXPRESS Then
                Dim lookAndFeel As DevExpress.LookAndFeel.UserLookAndFeel = DevExpress.LookAndFeel.UserLookAndFeel.Default
                edition.ShowEditionLockMsg(lookAndFeel)
                Return False
            End If
            Return True
        End Function
    End Class

    ''' <summary>The item box lists the company's items of the given type.</summary>
    Private Sub PopulateLookupWithFilter(ByVal dbset As DBsetting, ByVal status As Integer, ByVal companyID As Integer, ByVal lookup As DevExpress.XtraEditors.GridLookUpEdit, ByVal type As ItemType)
        ResourceCommon.PopulateItemLookup(dbset, status, companyID, lookup, type)
    End Sub
#End Region

#Region "Report tab's other members"
    ''' <summary>Connection and company of the column-label look-up (Common.ReplaceGridColumnNameWithLookupSettingLabel).</summary>
    Private ReadOnly Property objCompStruct As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    Private ReadOnly Property tblColumnSettingField As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    ''' <summary>The module whose reports the report tree lists.</summary>
    Private aryMode As Moduletype

    Private Enum Moduletype
        MODULE_INVENTORY
        MODULE_SALES
        MODULE_PURCHASE
        MODULE_ITEM
        MODULE_UTILITY
    End Enum
    ''' <summary>Set while the report tab is shown as a form report.</summary>
    Private FormReport As Boolean

    Private Const REPORT_NAME As String = ""
    Private Const REPORT_FMT_TITLE_NAME As String = ""
    ''' <summary>The character RemoveTrailingZero takes off the end of a cell.</summary>
    Private Const CHAR_ZERO As String = "0"
    ''' <summary>Name of the tax code column in the tax summary.</summary>
    Private Const g_strTaxCodeFieldName As String = "TaxCode"

    ''' <summary>This release, against which saved grid layouts are upgraded.</summary>
    Private ReadOnly Property gsReleaseNoCurrent As String
        Get
            Return My.Application.Info.Version.ToString
        End Get
    End Property

    Private ReadOnly Property gsAppPath As String
        Get
            Return Globals.AppPath
        End Get
    End Property

    ''' <summary>Text of the report tree's root node.</summary>
    Private ReadOnly Property gc_RootTreeNode As String
        Get
            Return My.Resources.String_FrmMain_strTabHeader_Report_Text
        End Get
    End Property

    Private ReadOnly Property UserDefinedCost As String
        Get
            Return "n" & Globals.g_CurrencyPlace
        End Get
    End Property

    Private ReadOnly Property UnitCostDecimalFormat As String
        Get
            Return "n" & Globals.g_CurrencyPlace
        End Get
    End Property

    ''' <summary>The period box follows the dates (SetDateRange).</summary>
    Private Sub DisplayDateRange(ByVal strDateRange As String)
        SetDateRange(strDateRange)
    End Sub

    ''' <summary>Opens the report of that caption on this tab.</summary>
    Private Sub RunPrivateReport(ByVal strCaption As String)
        MenuReportClick(strCaption)
    End Sub

    ''' <summary>Applies the user's saved column order of the report's grid.</summary>
    Private Sub FormatQuotationSummaryColumnOrder(ByVal key As String)
        UserLayoutFile.Restore(gv, key, Globals.g_CurrentUser.UserID, Globals.g_CompanyID)
    End Sub

    ''' <summary>Shows the column as money with the currency decimals.</summary>
    Private Sub FormatFinancialEntityColumns(ByVal fieldName As String)
        Dim col = ReportColumn(fieldName)
        If col Is Nothing Then Exit Sub
        col.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        col.DisplayFormat.FormatString = "n" & Globals.g_CurrencyPlace
    End Sub
#End Region

    ''' <summary>The report privileges the report tree checks; each holds its own name.</summary>
    Private NotInheritable Class UIPrivileges
        Public NotInheritable Class ePrivileges
            Public Const InventoryOverview As String = "InventoryOverview"
            Public Const InventoryBalanceSummary As String = "InventoryBalanceSummary"
            Public Const InventoryBalanceDetailsByItem As String = "InventoryBalanceDetailsByItem"
            Public Const InventoryBalanceDetailsByLocation As String = "InventoryBalanceDetailsByLocation"
            Public Const InventoryAgingByQty As String = "InventoryAgingByQty"
            Public Const InventoryAgingByCost As String = "InventoryAgingByCost"
            Public Const InventoryHoldingSummary As String = "InventoryHoldingSummary"
            Public Const InventoryMonthEndSummary As String = "InventoryMonthEndSummary"
            Public Const DailyInventory As String = "DailyInventory"
            Public Const StockCard As String = "StockCard"
            Public Const InventoryAdjustmentSummary As String = "InventoryAdjustmentSummary"
            Public Const GoodsMovementDetails As String = "GoodsMovementDetails"
            Public Const LockUnlockTxnSummary As String = "LockUnlockTxnSummary"
            Public Const ItemLockedSummary As String = "ItemLockedSummary"
            Public Const LockUnlockTxnDetails As String = "LockUnlockTxnDetails"
            Public Const ItemShelflifeSummary As String = "ItemShelflifeSummary"
            Public Const StockTransferSummary As String = "StockTransferSummary"
            Public Const StockTransferDetail As String = "StockTransferDetail"
            Public Const CycleCountSummary As String = "CycleCountSummary"
            Public Const CycleCountStatisticsByItem As String = "CycleCountStatisticsByItem"
            Public Const CycleCountStatisticsByTxn As String = "CycleCountStatisticsByTxn"
            Public Const InventoryEmptyLocation As String = "InventoryEmptyLocation"
            Public Const InventoryLocationQuantity As String = "InventoryLocationQuantity"
            Public Const StorageReport As String = "StorageReport"
            Public Const SalesByCustomerSummary As String = "SalesByCustomerSummary"
            Public Const SalesByCustomerDetails As String = "SalesByCustomerDetails"
            Public Const SalesByItemSummary As String = "SalesByItemSummary"
            Public Const SalesByItemDetails As String = "SalesByItemDetails"
            Public Const ProfitabilityByItemSummary As String = "ProfitabilityByItemSummary"
            Public Const ProfitabilityByItemDetails As String = "ProfitabilityByItemDetails"
            Public Const ProfitabilityByCustomerSummary As String = "ProfitabilityByCustomerSummary"
            Public Const ProfitabilityByCustomerDetails As String = "ProfitabilityByCustomerDetails"
            Public Const CustomerPaymentSummary As String = "CustomerPaymentSummary"
            Public Const CustomerPaymentDetails As String = "CustomerPaymentDetails"
            Public Const SalesQuotationSummary As String = "SalesQuotationSummary"
            Public Const SalesOrderSummary As String = "SalesOrderSummary"
            Public Const SalesOrderDetailsReport As String = "SalesOrderDetailsReport"
            Public Const SalesPickingSummary As String = "SalesPickingSummary"
            Public Const SalesPickingDetail As String = "SalesPickingDetail"
            Public Const SalesPickingLock As String = "SalesPickingLock"
            Public Const PickSlip As String = "PickSlip"
            Public Const SalesPackingSummary As String = "SalesPackingSummary"
            Public Const SalesShippingSummary As String = "SalesShippingSummary"
            Public Const SalesInvoiceSummary As String = "SalesInvoiceSummary"
            Public Const SalesDeliveryOrderSummary As String = "SalesDeliveryOrderSummary"
            Public Const SalesReturnSummary As String = "SalesReturnSummary"
            Public Const SalesTaxSummary As String = "SalesTaxSummary"
            Public Const CustomerList As String = "CustomerList"
            Public Const InventoryReorderAdvice As String = "InventoryReorderAdvice"
            Public Const SalesBySalespersonSummary As String = "SalesBySalespersonSummary"
            Public Const SalesBySalespersonDetails As String = "SalesBySalespersonDetails"
            Public Const SalesPriceHistory As String = "SalesPriceHistory"
            Public Const CustomerStatement As String = "CustomerStatement"
            Public Const PurchaseBySupplierSummary As String = "PurchaseBySupplierSummary"
            Public Const PurchaseBySupplierDetails As String = "PurchaseBySupplierDetails"
            Public Const PurchaseByItemSummary As String = "PurchaseByItemSummary"
            Public Const PurchaseByItemDetails As String = "PurchaseByItemDetails"
            Public Const PurchaseOrderSummary As String = "PurchaseOrderSummary"
            Public Const PurchaseOrderDetailsReport As String = "PurchaseOrderDetailsReport"
            Public Const GoodsReceiveSummary As String = "GoodsReceiveSummary"
            Public Const GRNCost As String = "GRNCost"
            Public Const PurchaseBillSummary As String = "PurchaseBillSummary"
            Public Const PurchaseBillDetail As String = "PurchaseBillDetail"
            Public Const SupplierPaymentSummary As String = "SupplierPaymentSummary"
            Public Const SupplierPaymentDetails As String = "SupplierPaymentDetails"
            Public Const GoodsRejectSummary As String = "GoodsRejectSummary"
            Public Const SupplierList As String = "SupplierList"
            Public Const PurchasePriceHistory As String = "PurchasePriceHistory"
            Public Const PurchaseAverageMovingReport As String = "PurchaseAverageMovingReport"
            Public Const SupplierStatement As String = "SupplierStatement"
            Public Const ItemMasterSummary As String = "ItemMasterSummary"
            Public Const ItemUOMConversionSummary As String = "ItemUOMConversionSummary"
            Public Const ItemGroupingSummary As String = "ItemGroupingSummary"
            Public Const AlternateItemSummary As String = "AlternateItemSummary"
            Public Const LocationList As String = "LocationList"
            Public Const ItemFixedLocationSummary As String = "ItemFixedLocationSummary"
            Public Const AuditTrail As String = "AuditTrail"
            Public Const AlertSummary As String = "AlertSummary"
            Public Const AlertDetails As String = "AlertDetails"
            Public Const FrequencyOfItemSummary As String = "FrequencyOfItemSummary"
            Public Const FrequencyOfLocationSummary As String = "FrequencyOfLocationSummary"
            Public Const FrequencyOfItemToLocationSummary As String = "FrequencyOfItemToLocationSummary"
            Public Const FrequencyOfLocationToItemSummary As String = "FrequencyOfLocationToItemSummary"
            Public Const FrequencyOfOperationTask As String = "FrequencyOfOperationTask"
        End Class
    End Class

    ''' <summary>The report list form whose RenameText gives the report tree's captions, and layout helpers.</summary>
    Private NotInheritable Class General
        ''' <summary>The user's saved layout of the grid (UserLayoutFile).</summary>
        Public Shared Sub SetGridColumnProperty(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
            UserLayoutFile.Restore(view, CStr(key), userID, company)
        End Sub

        Public Shared Sub ConditionFormattingGrid(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
            UserLayoutFile.Restore(view, CStr(key), userID, company)
        End Sub

        Public NotInheritable Class xform
            Public Shared Function GetReportListForm() As XtraFrmReportList
                Return My.Forms.XtraFrmReportList
            End Function
        End Class
    End Class

    ''' <summary>
    ''' Columns of the look-up just loaded into the filter box being entered (the look-ups run when
    ''' a box gets focus): the first column is the value, the second the text shown.
    ''' </summary>
    Private ReadOnly Property objValueMember As String
        Get
            Return LookupColumnName(0)
        End Get
    End Property

    Private ReadOnly Property objDescriptionMember As String
        Get
            Return LookupColumnName(1)
        End Get
    End Property

    Private ReadOnly Property objCodeMember As String
        Get
            Return LookupColumnName(1)
        End Get
    End Property

    Private Function LookupColumnName(ByVal index As Integer) As String
        Dim box As DevExpress.XtraEditors.GridLookUpEdit = If(cboEventCode IsNot Nothing AndAlso cboEventCode.ContainsFocus, cboEventCode, cboCommon)
        Dim table As DataTable = TryCast(box.Properties.DataSource, DataTable)
        If table Is Nothing OrElse table.Columns.Count = 0 Then Return String.Empty
        Return table.Columns(Math.Min(index, table.Columns.Count - 1)).ColumnName
    End Function

    ''' <summary>The customer/supplier stock-card reports pick a customer or supplier code in the common box.</summary>
    Private Sub LookupCardCode()
        Dim ds As DataSet = LookupCustomerBasic(Globals.g_DbConnection, Globals.g_CompanyID, -1)
        cboCommon.EditValue = ""
        cboCommon.Properties.View.Columns.Clear()
        cboCommon.Properties.DataSource = ds.Tables(0)
        cboCommon.Properties.DisplayMember = "cust_code"
        cboCommon.Properties.ValueMember = "cust_code"
    End Sub

    Private Sub LookupSupplierCode()
        Dim ds As DataSet = LookupSupplierBasic(Globals.g_DbConnection, Globals.g_CompanyID, -1)
        cboCommon.EditValue = ""
        cboCommon.Properties.View.Columns.Clear()
        cboCommon.Properties.DataSource = ds.Tables(0)
        cboCommon.Properties.DisplayMember = "custsupp_code"
        cboCommon.Properties.ValueMember = "custsupp_code"
    End Sub

#Region "Report run"
    ''' <summary>
    ''' Runs the report the tab shows: the RunReport routine named after its report code
    ''' (m_strReportType "IV012" runs RunReportIV012), given the tab's WHERE parts, reference date and
    ''' cost fields by the names of its parameters. The reference date is the end of the chosen
    ''' period. A report type with no routine of that name runs nothing, so the grid stays empty.
    ''' </summary>
    Public Sub GEN_SQL()
        m_bShowError = False
        If String.IsNullOrEmpty(m_strReportType) Then Exit Sub
        Dim routine As Reflection.MethodInfo = Me.GetType().GetMethod("RunReport" & m_strReportType, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
        If routine Is Nothing Then Exit Sub
        If updEndDate.EditValue IsNot Nothing AndAlso IsDate(updEndDate.EditValue) Then
            m_strReferenceDate = Format(CDate(updEndDate.EditValue), modGeneral.SQLDateFormat)
        End If
        Dim parameters As Reflection.ParameterInfo() = routine.GetParameters()
        Dim args(parameters.Length - 1) As Object
        For i As Integer = 0 To parameters.Length - 1
            Dim name As String = parameters(i).Name.ToLowerInvariant()
            If name.Contains("detail") Then
                args(i) = m_strDetailWhereClause
            ElseIf name.Contains("referencedate") Then
                args(i) = m_strReferenceDate
            ElseIf name.Contains("unitcurrency") Then
                args(i) = m_strUnitCurrencyField
            ElseIf name.Contains("unitcost") Then
                args(i) = m_strUnitCostField
            ElseIf name.Contains("where") Then
                args(i) = m_strMasterWhereClause
            Else
                args(i) = String.Empty
            End If
        Next
        Try
            routine.Invoke(Me, args)
        Catch ex As Reflection.TargetInvocationException
            m_bShowError = True
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, ex.InnerException.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Card report filters"
    ''' <summary>
    ''' The card reports' product and status boxes: the products are the company's items, the
    ''' statuses those of the status table (the look-ups of each card report share these lists).
    ''' </summary>
    Private Sub LoadProductBox()
        ResourceCommon.PopulateItemLookup(Globals.g_DbConnection, 1, Globals.g_CompanyID, cboCommon, ItemType.All)
    End Sub

    Private Sub LoadStatusBox()
        Dim ds As DataSet = LookupStatusTable(Globals.g_DbConnection, Globals.g_CompanyID)
        If ds Is Nothing OrElse ds.Tables.Count = 0 OrElse ds.Tables(0).Columns.Count = 0 Then Exit Sub
        Dim table As DataTable = ds.Tables(0)
        cboStatus.EditValue = ""
        cboStatus.Properties.View.Columns.Clear()
        cboStatus.Properties.DataSource = table
        cboStatus.Properties.ValueMember = table.Columns(0).ColumnName
        cboStatus.Properties.DisplayMember = table.Columns(Math.Min(1, table.Columns.Count - 1)).ColumnName
    End Sub

    Private Sub LookupProductModel()
        LoadProductBox()
    End Sub

    Private Sub LookupGCProduct()
        LoadProductBox()
    End Sub

    Private Sub LookupGCCardProduct()
        LoadProductBox()
    End Sub

    Private Sub LookupGCCardProductByAging()
        LoadProductBox()
    End Sub

    Private Sub LookupGCCardProductAfterSold()
        LoadProductBox()
    End Sub

    Private Sub LookupGCCardProductNotSoldOutYet()
        LoadProductBox()
    End Sub

    Private Sub LookupGCCardProductSold()
        LoadProductBox()
    End Sub

    Private Sub LookupGCCardProductByBatch()
        LoadProductBox()
    End Sub

    Private Sub LookupGCCardStockProduct()
        LoadProductBox()
    End Sub

    Private Sub LookupGCCardProductByBatchPeriod()
        LoadProductBox()
    End Sub

    Private Sub LookupGCCardRedeemedProduct()
        LoadProductBox()
    End Sub

    Private Sub LookupGCCardExpiredProduct()
        LoadProductBox()
    End Sub

    Private Sub LookupGCCardSummaryProduct()
        LoadProductBox()
    End Sub

    Private Sub LookupOutgoingStatus()
        LoadStatusBox()
    End Sub

    Private Sub LookupIncomingStatus()
        LoadStatusBox()
    End Sub

    Private Sub LookupGCStatus()
        LoadStatusBox()
    End Sub

    Private Sub LookupGCCardStatus()
        LoadStatusBox()
    End Sub

    Private Sub LookupGCCardAfterSoldStatus()
        LoadStatusBox()
    End Sub

    Private Sub LookupGCCardNotSoldOutYetStatus()
        LoadStatusBox()
    End Sub

    Private Sub LookupGCCardItemStatus()
        LoadStatusBox()
    End Sub

    Private Sub LookupGCCardSoldStatus()
        LoadStatusBox()
    End Sub

    Private Sub LookupGCCardBatchStatus()
        LoadStatusBox()
    End Sub

    Private Sub LookupGCBatchPeriodStatus()
        LoadStatusBox()
    End Sub

#End Region

#Region "Filter box loaders"
    ''' <summary>
    ''' Narrows a filter box's list to the rows a WHERE text names (" WHERE SupplierNo = 'x'"), when
    ''' the list holds that column; a list without it stays whole.
    ''' </summary>
    Private Sub FilterLookupRows(ByVal box As DevExpress.XtraEditors.GridLookUpEdit, ByVal whereText As String)
        Dim table As DataTable = TryCast(box.Properties.DataSource, DataTable)
        If table Is Nothing Then Exit Sub
        Dim condition As String = whereText.Trim
        If condition.StartsWith("WHERE ", StringComparison.OrdinalIgnoreCase) Then condition = condition.Substring(6).Trim
        Dim column As String = condition.Split(" "c, "="c)(0)
        If column <> String.Empty AndAlso table.Columns.Contains(column) Then table.DefaultView.RowFilter = condition
    End Sub

    ''' <summary>The item box lists the company's stock items of the supplier the WHERE text names.</summary>
    Private Sub PopulateInventoryLookup(ByVal whereText As String)
        ResourceCommon.PopulateItemLookup(Globals.g_DbConnection, 1, Globals.g_CompanyID, ItemLookupEdit, ItemType.Inventory)
        FilterLookupRows(ItemLookupEdit, whereText)
    End Sub

    ''' <summary>The item box lists all the company's items of the supplier the WHERE text names.</summary>
    Private Sub PopulateAllItemLookup(ByVal whereText As String)
        ResourceCommon.PopulateItemLookup(Globals.g_DbConnection, 1, Globals.g_CompanyID, ItemLookupEdit, ItemType.All)
        FilterLookupRows(ItemLookupEdit, whereText)
    End Sub

    ''' <summary>The supplier box lists the suppliers the WHERE text names.</summary>
    Private Sub PopulateSuppCustLookup(ByVal whereText As String)
        LoadSupplierLE()
        FilterLookupRows(cboSuppCust, whereText)
    End Sub

    ''' <summary>Jobs and extra costs are the company's cost centres.</summary>
    Private Sub LoadCostCentreBox(ByVal box As DevExpress.XtraEditors.GridLookUpEdit)
        Dim ds As DataSet = LookupCostCenter(Globals.g_DbConnection, Globals.g_CompanyID)
        If ds Is Nothing OrElse ds.Tables.Count = 0 OrElse ds.Tables(0).Columns.Count = 0 Then Exit Sub
        Dim table As DataTable = ds.Tables(0)
        box.EditValue = ""
        box.Properties.View.Columns.Clear()
        box.Properties.DataSource = table
        box.Properties.ValueMember = table.Columns(0).ColumnName
        box.Properties.DisplayMember = table.Columns(Math.Min(1, table.Columns.Count - 1)).ColumnName
    End Sub

    Private Sub InitCboCommonJob()
        LoadCostCentreBox(cboEventCode)
    End Sub

    Private Sub InitCboCommonExtraCost()
        LoadCostCentreBox(cboEventCode)
    End Sub

    Private Sub InitCboJob()
        LoadCostCentreBox(cboSuppCust)
    End Sub

    ''' <summary>Document and reference numbers are the company's transaction numbers.</summary>
    Private Sub LoadTransactionNoBox(ByVal box As DevExpress.XtraEditors.GridLookUpEdit)
        Dim ds As DataSet = LookupTransactionNo(Globals.g_DbConnection, Globals.g_CompanyID, "False")
        box.EditValue = ""
        box.Properties.View.Columns.Clear()
        box.Properties.DataSource = ds.Tables(0)
        box.Properties.DisplayMember = "TransactionNo"
        box.Properties.ValueMember = "TransactionNo"
    End Sub

    Private Sub LookupReferenceNoList()
        LoadTransactionNoBox(cboCommon)
    End Sub

    Private Sub LookupDocumentNo()
        LoadTransactionNoBox(cboTxnNo)
    End Sub

    ''' <summary>"Draw" frames the grid with a one-pixel border; any other style shows it without.</summary>
    Private Sub GridBorderStyle(ByVal style As String)
        gc.Padding = If(style = "Draw", New Padding(1), New Padding(0))
    End Sub
#End Region

#Region "Names of other pieces"
    ''' <summary>The layout store and company as the stock-card pieces name them.</summary>
    Private NotInheritable Class modGeneratedCodes
        Public Shared ReadOnly Property DBConnString As Integer
            Get
                Return Globals.g_CompanyID
            End Get
        End Property

        Public Shared Sub SaveGridLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As Object, ByVal company As Object)
            UserLayoutFile.Save(view, key, userID, company)
        End Sub
    End Class

    ''' <summary>Connection, company, user, formats and layouts as the purchase-by-item pieces name them.</summary>
    Private NotInheritable Class modCore
        Public Shared ReadOnly Property strDateSettings As DBsetting
            Get
                Return Globals.g_DbConnection
            End Get
        End Property

        Public Shared ReadOnly Property strConnectionString As Integer
            Get
                Return Globals.g_CompanyID
            End Get
        End Property

        Public Shared ReadOnly Property objUserInfo As ClsUserManager
            Get
                Return Globals.g_CurrentUser
            End Get
        End Property

        Public Shared ReadOnly Property Cur As String
            Get
                Return Globals.g_BaseCurrency
            End Get
        End Property

        Public Shared ReadOnly Property strQtyDecimals As String
            Get
                Return String.Empty
            End Get
        End Property

        Public Shared ReadOnly Property strNumberFormat As String
            Get
                Return "n" & Globals.g_DecimalPlace
            End Get
        End Property

        Public Shared Sub StyleGridView(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
            UserLayoutFile.Restore(view, CStr(key), userID, company)
        End Sub

        Public Shared Sub StyleGridColumnCaption(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
            UserLayoutFile.Restore(view, CStr(key), userID, company)
        End Sub
    End Class

    ''' <summary>Connection, company, user, formats and layouts as the stock-card and goods-movement pieces name them.</summary>
    Private NotInheritable Class oMain
        Public Shared ReadOnly Property myCurr As DBsetting
            Get
                Return Globals.g_DbConnection
            End Get
        End Property

        Public Shared ReadOnly Property myUnit As Integer
            Get
                Return Globals.g_CompanyID
            End Get
        End Property

        Public Shared ReadOnly Property CurrentUser As ClsUserManager
            Get
                Return Globals.g_CurrentUser
            End Get
        End Property

        Public Shared ReadOnly Property DecimalPlaces As Integer
            Get
                Return Globals.g_DecimalPlace
            End Get
        End Property

        Public Shared ReadOnly Property QuantityPlaces As String
            Get
                Return "n" & Globals.g_DecimalPlace
            End Get
        End Property

        Public Shared ReadOnly Property CurrencyPlaces As String
            Get
                Return "n" & Globals.g_CurrencyPlace
            End Get
        End Property

        Public Shared ReadOnly Property CountCaption As String
            Get
                Return String.Empty
            End Get
        End Property

        Public Shared Sub SetUserGridLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
            UserLayoutFile.Restore(view, CStr(key), userID, company)
        End Sub

        Public Shared Sub SummaryUserGridLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
            UserLayoutFile.Restore(view, CStr(key) & "_Summary", userID, company)
        End Sub
    End Class

    ''' <summary>Connection, company, user, formats and layouts as the inventory-aging pieces name them.</summary>
    Private NotInheritable Class SystemProcesses
        Public Shared ReadOnly Property dbOption As DBsetting
            Get
                Return Globals.g_DbConnection
            End Get
        End Property

        Public Shared ReadOnly Property connectionString As Integer
            Get
                Return Globals.g_CompanyID
            End Get
        End Property

        Public Shared ReadOnly Property currentUser As ClsUserManager
            Get
                Return Globals.g_CurrentUser
            End Get
        End Property

        Public Shared ReadOnly Property cmnDecimalPlaces As Integer
            Get
                Return Globals.g_CurrencyPlace
            End Get
        End Property

        Public Shared ReadOnly Property cmnQtyString As String
            Get
                Return "n" & Globals.g_DecimalPlace
            End Get
        End Property

        Public Shared ReadOnly Property cmnPriceString As String
            Get
                Return "n" & Globals.g_CurrencyPlace
            End Get
        End Property

        Public Shared ReadOnly Property cmnARFormatSize As Integer
            Get
                Return Globals.g_CurrencyPlace
            End Get
        End Property

        Public Shared Sub AuditLogX(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
            UserLayoutFile.Restore(view, CStr(key), userID, company)
        End Sub

        Public Shared Sub AuditLogDetailX(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
            UserLayoutFile.Restore(view, CStr(key), userID, company)
        End Sub
    End Class

    ''' <summary>Connection, company, user and quantity decimals as the inventory-aging-by-cost pieces name them.</summary>
    Private NotInheritable Class AppModule
        Public Shared ReadOnly Property gConnection As DBsetting
            Get
                Return Globals.g_DbConnection
            End Get
        End Property

        Public Shared ReadOnly Property gCurrentLanguage As Integer
            Get
                Return Globals.g_CompanyID
            End Get
        End Property

        Public Shared ReadOnly Property gCurrentUser As ClsUserManager
            Get
                Return Globals.g_CurrentUser
            End Get
        End Property

        Public Shared ReadOnly Property m_strQtyPrecisionFormat As Integer
            Get
                Return Globals.g_DecimalPlace
            End Get
        End Property
    End Class

    ''' <summary>The grid-layout helpers as the item-list pieces name them.</summary>
    Private NotInheritable Class GeneralFunctions
        Public Shared Sub FormatGridView(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
            UserLayoutFile.Restore(view, CStr(key), userID, company)
        End Sub

        Public Shared Sub ApplyGridViewSettings(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
            UserLayoutFile.Restore(view, CStr(key), userID, company)
        End Sub
    End Class

    ''' <summary>The grid-layout helpers as the hit-ranking pieces name them.</summary>
    Private NotInheritable Class funcClass
        Public Shared Sub FormatGridview(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
            UserLayoutFile.Restore(view, CStr(key), userID, company)
        End Sub

        Public Shared Sub FormatGridviewCostInQty(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
            UserLayoutFile.Restore(view, CStr(key) & "_CostInQty", userID, company)
        End Sub
    End Class

    ''' <summary>The grid-layout helpers as the moving-average pieces name them.</summary>
    Private NotInheritable Class modInvReports
        Public Shared Sub InitializeGridLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
            UserLayoutFile.Restore(view, CStr(key), userID, company)
        End Sub

        Public Shared Sub GetReportHeaders(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
            UserLayoutFile.Restore(view, CStr(key) & "_Headers", userID, company)
        End Sub
    End Class

    ''' <summary>Connection and company as the item and location look-ups name them.</summary>
    Private NotInheritable Class MySession
        Public Shared ReadOnly Property DataBase As DBsetting
            Get
                Return Globals.g_DbConnection
            End Get
        End Property

        Public Shared ReadOnly Property UserLocationID As Integer
            Get
                Return Globals.g_CompanyID
            End Get
        End Property
    End Class

    ''' <summary>Connection and company as the location and serial-number look-ups name them.</summary>
    Private NotInheritable Class gobjAppSettings
        Public Shared ReadOnly Property strConnectionString As DBsetting
            Get
                Return Globals.g_DbConnection
            End Get
        End Property

        Public Shared ReadOnly Property strDatabaseName As Integer
            Get
                Return Globals.g_CompanyID
            End Get
        End Property
    End Class

    ''' <summary>Quantity format of the stock-balance pieces.</summary>
    Private NotInheritable Class modGeneratedFieldsFunc
        Public Shared ReadOnly Property g_clmQuantity As String
            Get
                Return "n" & Globals.g_DecimalPlace
            End Get
        End Property
    End Class

    ''' <summary>Report types of the sales and purchase transaction reports; each holds its own name.</summary>
    Private NotInheritable Class clsEnum
        Public Const stckTxnDailySalesDtlByItem As String = "stckTxnDailySalesDtlByItem"
        Public Const stckTxnDailySalesSmryByItem As String = "stckTxnDailySalesSmryByItem"
        Public Const stckTxnDailySalesSmryWithDtlBelow As String = "stckTxnDailySalesSmryWithDtlBelow"
        Public Const stckTxnMonthlySalesDtlByItem As String = "stckTxnMonthlySalesDtlByItem"
        Public Const stckTxnMonthlySalesSmryByItem As String = "stckTxnMonthlySalesSmryByItem"
        Public Const stckTxnYearlySalesDtlByItem As String = "stckTxnYearlySalesDtlByItem"
        Public Const stckTxnYearlySalesSmryByItem As String = "stckTxnYearlySalesSmryByItem"
        Public Const stckTxnPurchaseDtlByItem As String = "stckTxnPurchaseDtlByItem"
        Public Const stckTxnPurchaseSmryByItem As String = "stckTxnPurchaseSmryByItem"
        Public Const stckTxnMonthPurchaseDtlByItem As String = "stckTxnMonthPurchaseDtlByItem"
        Public Const stckTxnMonthPurchaseSmryByItem As String = "stckTxnMonthPurchaseSmryByItem"
        Public Const stckTxnYearlyPurchaseDtlByItem As String = "stckTxnYearlyPurchaseDtlByItem"
        Public Const stckTxnYearlyPurchaseSmryByItem As String = "stckTxnYearlyPurchaseSmryByItem"
        Public Const stckTxnDailyReturnDtlByItem As String = "stckTxnDailyReturnDtlByItem"
        Public Const stckTxnDailyReturnSmryByItem As String = "stckTxnDailyReturnSmryByItem"
        Public Const stckTxnMonthlyReturnDtlByItem As String = "stckTxnMonthlyReturnDtlByItem"
        Public Const stckTxnMonthlyReturnSmryByItem As String = "stckTxnMonthlyReturnSmryByItem"
        Public Const stckTxnYearlyReturnDtlByItem As String = "stckTxnYearlyReturnDtlByItem"
        Public Const stckTxnYearlyReturnSmryByItem As String = "stckTxnYearlyReturnSmryByItem"
        Public Const stckTxnPurchaseDebtorDtlByItem As String = "stckTxnPurchaseDebtorDtlByItem"
        Public Const stckTxnPurchaseDeptorSmryByItem As String = "stckTxnPurchaseDeptorSmryByItem"
        Public Const stckTxnMonthPurchaseDebtorDtlByItem As String = "stckTxnMonthPurchaseDebtorDtlByItem"
        Public Const stckTxnMonthPurchaseDeptorSmryByItem As String = "stckTxnMonthPurchaseDeptorSmryByItem"
        Public Const stckTxnYrlyPurchaseDebtorDtlByItem As String = "stckTxnYrlyPurchaseDebtorDtlByItem"
        Public Const stckTxnYrlyPurchaseDeptorSmryByItem As String = "stckTxnYrlyPurchaseDeptorSmryByItem"
        Public Const stckTxnDailySales As String = "stckTxnDailySales"
        Public Const stckTxnSmryDailySales As String = "stckTxnSmryDailySales"
        Public Const stckTxnSalesByItemGrup As String = "stckTxnSalesByItemGrup"
        Public Const stckTxnDailySalesByItemBrand As String = "stckTxnDailySalesByItemBrand"
        Public Const stckTxnMonthlySalesByItemGrup As String = "stckTxnMonthlySalesByItemGrup"
        Public Const stckTxnMonthlySalesByItemBrand As String = "stckTxnMonthlySalesByItemBrand"
        Public Const stckTxnYearlySalesByItemGrup As String = "stckTxnYearlySalesByItemGrup"
        Public Const stckTxnYearlySalesByItemBrand As String = "stckTxnYearlySalesByItemBrand"
        Public Const stckTxnPurchaseByItemGrup As String = "stckTxnPurchaseByItemGrup"
        Public Const stckTxnPurchaseByItemBrand As String = "stckTxnPurchaseByItemBrand"
        Public Const stckTxnMonthlyPurchaseByItemGrup As String = "stckTxnMonthlyPurchaseByItemGrup"
        Public Const stckTxnMonthlyPurchaseByItemBrand As String = "stckTxnMonthlyPurchaseByItemBrand"
        Public Const stckTxnYearlyPurchaseByItemGrup As String = "stckTxnYearlyPurchaseByItemGrup"
        Public Const stckTxnYearlyPurchaseByItemBrand As String = "stckTxnYearlyPurchaseByItemBrand"
        Public Const stckTxnDailySalesInvoice As String = "stckTxnDailySalesInvoice"
        Public Const stckTxnDailySalesInvcPayment As String = "stckTxnDailySalesInvcPayment"
        Public Const stckTxnSalesByItemGrupWthDtl As String = "stckTxnSalesByItemGrupWthDtl"
        Public Const stckTxnDailySalesWithDtl As String = "stckTxnDailySalesWithDtl"
        Public Const stckTxnDailySalesCutOffDate As String = "stckTxnDailySalesCutOffDate"
        Public Const stckTxnExtraCost As String = "stckTxnExtraCost"
        Public Const stckTxnItemByJob As String = "stckTxnItemByJob"
        Public Const stckTxnCommonJob As String = "stckTxnCommonJob"
        Public Const stckTxnMonthlySales As String = "stckTxnMonthlySales"
        Public Const stckTxnSmryMonthlySales As String = "stckTxnSmryMonthlySales"
        Public Const stckTxnMonthlySalesByItemGrupWthDtl As String = "stckTxnMonthlySalesByItemGrupWthDtl"
        Public Const stckTxnYearlySales As String = "stckTxnYearlySales"
        Public Const stckTxnSmryYearlySales As String = "stckTxnSmryYearlySales"
        Public Const stckTxnYearlySalesByItemGrupWthDtl As String = "stckTxnYearlySalesByItemGrupWthDtl"
        Public Const stckTxnDailyReturnGoods As String = "stckTxnDailyReturnGoods"
        Public Const stckTxnSmryDailyReturnGoods As String = "stckTxnSmryDailyReturnGoods"
        Public Const stckTxnMonthlyReturnGoods As String = "stckTxnMonthlyReturnGoods"
        Public Const stckTxnSmryMonthlyReturnGoods As String = "stckTxnSmryMonthlyReturnGoods"
        Public Const stckTxnYearlyReturnGoods As String = "stckTxnYearlyReturnGoods"
        Public Const stckTxnSmryYearlyReturnGoods As String = "stckTxnSmryYearlyReturnGoods"
        Public Const stckTxnDailyReturnGoodsByItemGrup As String = "stckTxnDailyReturnGoodsByItemGrup"
        Public Const stckTxnCommonExtraCost As String = "stckTxnCommonExtraCost"
        Public Const stckTxnPurchase As String = "stckTxnPurchase"
        Public Const stckTxnSmryPurchase As String = "stckTxnSmryPurchase"
        Public Const stckTxnPurchaseByItemGrupWthDtl As String = "stckTxnPurchaseByItemGrupWthDtl"
        Public Const stckTxnMonthlyPurchase As String = "stckTxnMonthlyPurchase"
        Public Const stckTxnMonthlySmryPurchase As String = "stckTxnMonthlySmryPurchase"
        Public Const stckTxnMonthlyPurchsbyItemGroupWthDtl As String = "stckTxnMonthlyPurchsbyItemGroupWthDtl"
        Public Const stckTxnYearlyPurchase As String = "stckTxnYearlyPurchase"
        Public Const stckTxnSmryYearlyPurchase As String = "stckTxnSmryYearlyPurchase"
        Public Const stckTxnYrlyPurchesByItemGrpWthDtl As String = "stckTxnYrlyPurchesByItemGrpWthDtl"
        Public Const stckTxnYrlyPurchesByItemGrp As String = "stckTxnYrlyPurchesByItemGrp"
        Public Const stckTxnYrlyPurchesByItemBrand As String = "stckTxnYrlyPurchesByItemBrand"
        Public Const stckTxnPurchaseDebtor As String = "stckTxnPurchaseDebtor"
        Public Const stckTxnMonthPurchaseDebtor As String = "stckTxnMonthPurchaseDebtor"
        Public Const stckTxnYrlyPurchaseDebtor As String = "stckTxnYrlyPurchaseDebtor"
        Public Const stckTxnStkVehHistory As String = "stckTxnStkVehHistory"
        Public Const stckTxnVehicleHistory As String = "stckTxnVehicleHistory"
        Public Const stckTxnMovementByAmount As String = "stckTxnMovementByAmount"
        Public Const stckTxnMovementByVehicle As String = "stckTxnMovementByVehicle"
        Public Const stckTxnMvByAmtWthDt As String = "stckTxnMvByAmtWthDt"
        Public Const stckTxnMvByAmtWthDtByAmt As String = "stckTxnMvByAmtWthDtByAmt"
    End Class

    ''' <summary>Grid column names of the member, supplier and stock-point reports; each holds its own name.</summary>
    Private NotInheritable Class EtxtColumnCaption
        Public Const DailyStockCardbyStockPoint_NetPullOut As String = "DailyStockCardbyStockPoint_NetPullOut"
        Public Const DailyStockCardbyStockPoint_UnitCost As String = "DailyStockCardbyStockPoint_UnitCost"
        Public Const DailyStockCardbyStockPoint_AverageCost As String = "DailyStockCardbyStockPoint_AverageCost"
        Public Const DailyStockCardbyStockPoint_BegInventory_Value As String = "DailyStockCardbyStockPoint_BegInventory_Value"
        Public Const DailyStockCardbyStockPoint_QtyPurch_Value As String = "DailyStockCardbyStockPoint_QtyPurch_Value"
        Public Const MemberList_creditlimit As String = "MemberList_creditlimit"
        Public Const MemberList_balance As String = "MemberList_balance"
        Public Const MemberList_salesytd As String = "MemberList_salesytd"
        Public Const MemberList_Invest_Area As String = "MemberList_Invest_Area"
        Public Const MemberList_Rent_Area As String = "MemberList_Rent_Area"
        Public Const SupplierList_creditlimit As String = "SupplierList_creditlimit"
        Public Const SupplierList_balance As String = "SupplierList_balance"
        Public Const SupplierList_purchytd As String = "SupplierList_purchytd"
        Public Const SupplierList_Invest_Area As String = "SupplierList_Invest_Area"
        Public Const SupplierList_Rent_Area As String = "SupplierList_Rent_Area"
    End Class

    ''' <summary>Layout keys of the report grids; each holds its own name.</summary>
    Private NotInheritable Class EtxtGridviewName
        Public Const DailyStockCardbyStockPoint As String = "DailyStockCardbyStockPoint"
        Public Const MemberList As String = "MemberList"
        Public Const SupplierList As String = "SupplierList"
    End Class

    ''' <summary>Grid column names of the hit-ranking and stock reports; each holds its own name.</summary>
    Private NotInheritable Class FLD_NAME
        Public Const LIFOUQty As String = "LIFOUQty"
        Public Const LIFOUAmt As String = "LIFOUAmt"
        Public Const Transact_Percent As String = "Transact_Percent"
        Public Const Hits_Percent As String = "Hits_Percent"
        Public Const Amt_Percent As String = "Amt_Percent"
        Public Const Qty_Percent As String = "Qty_Percent"
        Public Const Tot_Transact As String = "Tot_Transact"
        Public Const Item_Count As String = "Item_Count"
        Public Const UOMSTD As String = "UOMSTD"
        Public Const pk_idpk_idCommNoPCode As String = "pk_idpk_idCommNoPCode"
        Public Const pk_idpk_id As String = "pk_idpk_id"
        Public Const fk_idLCRef As String = "fk_idLCRef"
        Public Const LCName As String = "LCName"
        Public Const MTi_Percent As String = "MTi_Percent"
        Public Const Tot_Trans As String = "Tot_Trans"
    End Class

    ''' <summary>Layout keys of the report grids; each holds its own name.</summary>
    Private NotInheritable Class FORM_ID
        Public Const rpt_HitRanking As String = "rpt_HitRanking"
        Public Const lct As String = "lct"
        Public Const stock_hist_Dineless As String = "stock_hist_Dineless"
        Public Const rpt_HitRankingThreshold As String = "rpt_HitRankingThreshold"
        Public Const rpt_HitRankingItemtoLct As String = "rpt_HitRankingItemtoLct"
    End Class

    ''' <summary>Report keys; each holds its own name.</summary>
    Private NotInheritable Class AccessCodes
        Public Const RS044_RID As String = "RS044_RID"
        Public Const RS045_RID As String = "RS045_RID"
    End Class

    ''' <summary>Layout keys of the report grids; each holds its own name.</summary>
    Private NotInheritable Class ModuleID
        Public Const ReportIV011 As String = "ReportIV011"
        Public Const ReportIV013 As String = "ReportIV013"
    End Class

    ''' <summary>Layout keys of the report grids; each holds its own name.</summary>
    Private NotInheritable Class ReportID
        Public Const PurchaseByItemSumm As String = "PurchaseByItemSumm"
        Public Const PurchaseByItemDetails As String = "PurchaseByItemDetails"
    End Class

    ''' <summary>Layout keys of the report grids; each holds its own name.</summary>
    Private NotInheritable Class RptCnt
        Public Const rpMovingAverage004 As String = "rpMovingAverage004"
        ''' <summary>The connection, as the moving-average report's query names it.</summary>
        Public Shared ReadOnly Property rpMovingAverage005 As DBsetting
            Get
                Return Globals.g_DbConnection
            End Get
        End Property
    End Class

    ''' <summary>Layout keys of the report grids; each holds its own name.</summary>
    Private NotInheritable Class eMenuPath
        Public Const Inventory_Report_Stock_Card As String = "Inventory_Report_Stock_Card"
    End Class

    ''' <summary>Report names.</summary>
    Private Enum enumReportName
        rptPurchaseHistOrder
        rptSalesHistOrder
        rptInvMaster
        rptInvNavPack
        rptAlertInventory
        rptInvoiceSummary
    End Enum

    ''' <summary>Layout keys of the sales and shipping reports; each holds its own name.</summary>
    Private NotInheritable Class mdlStockCard
        Public NotInheritable Class objOperationID
            Public Const ID_Sales_and_Shipping_SSS_Sales_Order_Yet_To_Do_Delivery_Order_Summary As String = "ID_Sales_and_Shipping_SSS_Sales_Order_Yet_To_Do_Delivery_Order_Summary"
            Public Const ID_Sales_and_Shipping_Sales_Order_Shipping_Summary As String = "ID_Sales_and_Shipping_Sales_Order_Shipping_Summary"
        End Class
    End Class

    ''' <summary>The period names DateUtil.GetDateRange gives.</summary>
    Private NotInheritable Class EnumDateRange
        Public Shared ReadOnly Today As String = My.Resources.String_COM_cbRange_thistoday_Text
        Public Shared ReadOnly Yesterday As String = My.Resources.String_COM_cbRange_yesterday_Text
        Public Shared ReadOnly ThisWeek As String = My.Resources.String_COM_cbRange_thisweek_Text
        Public Shared ReadOnly ThisWeekToDate As String = My.Resources.String_COM_cbRange_ThisWeekToDate_Text
        Public Shared ReadOnly LastWeek As String = My.Resources.String_COM_cbRange_LastWeek_Text
        Public Shared ReadOnly Last7Days As String = My.Resources.String_COM_cbRange_Last7Days_Text
        Public Shared ReadOnly ThisMonth As String = My.Resources.String_COM_cbRange_ThisMonth_Text
        Public Shared ReadOnly ThisMonthToDate As String = My.Resources.String_COM_cbRange_ThisMonthToDate_Text
        Public Shared ReadOnly LastMonth As String = My.Resources.String_COM_cbRange_LastMonth_Text
        Public Shared ReadOnly ThisQuarter As String = My.Resources.String_COM_cbRange_ThisQuarter_Text
        Public Shared ReadOnly ThisQuarterToDate As String = My.Resources.String_COM_cbRange_ThisQuarterToDate_Text
        Public Shared ReadOnly LastQuarter As String = My.Resources.String_COM_cbRange_LastQuarter_Text
        Public Shared ReadOnly ThisYear As String = My.Resources.String_COM_cbRange_ThisYear_Text
        Public Shared ReadOnly ThisYearToDate As String = My.Resources.String_COM_cbRange_ThisYearToDate_Text
        Public Shared ReadOnly LastYear As String = My.Resources.String_COM_cbRange_LastYear_Text
        Public Shared ReadOnly Custom As String = My.Resources.String_COM_cbRange_custom_Text
    End Class

    ''' <summary>Column, table and layout names of the inventory and aging reports, and the pieces of a number format.</summary>
    Private NotInheritable Class AppConstants
        Public Const m_strReferenceID As String = "ReferenceID"
        Public Const m_strLayoutDetailAppendix As String = "LayoutDetailAppendix"
        Public Const m_strILayoutInventoryDetails As String = "ILayoutInventoryDetails"
        Public Const m_strILayoutFormatMasterElement As String = "ILayoutFormatMasterElement"
        Public Const m_strUnit As String = "Unit"
        Public Const m_strUnitCurrencyID As String = "UnitCurrencyID"
        Public Const m_strCode As String = "Code"
        Public Const m_strDescription As String = "Description"
        Public Const m_strBrand As String = "Brand"
        Public Const m_strPrecisionFormat As String = "{0:n"
        Public Const m_strEndFormat As String = "}"
        Public Const m_strInventoryAging As String = "InventoryAging"
        Public Const strOpenis As String = "strOpenis"
        Public Const m_strInventoryID As String = "InventoryID"
        Public Const strClosedIn As String = "strClosedIn"
        Public Const m_strInventoryAgingStocks As String = "InventoryAgingStocks"
        Public Const m_strInvtID As String = "InvtID"
        Public Const m_strNewRelation As String = "NewRelation"
    End Class
#End Region

End Class

' Names the report screen reads: the program's connection, company, user and number formats under
' the names this screen's pieces give them (one field each in Globals), its grid-layout helpers
' (kept per user and company in UserLayoutFile) and the keys and texts its pieces name.
Partial Public Class XtraUserctrlStkTake

    Private ReadOnly Property LocationID As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    Private ReadOnly Property UserID As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    ''' <summary>The signed-in user (Globals.g_CurrentUser).</summary>
    Private ReadOnly Property SysInfo As ClsUserManager
        Get
            Return Globals.g_CurrentUser
        End Get
    End Property

    Private ReadOnly Property gHQDBSetting As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    ''' <summary>Shows the named money columns (comma-separated) with the currency decimals, then the user's layout.</summary>
    Private Sub FormatCurrencyColumns(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        For Each field As String In CStr(key).Split(","c)
            Dim col = view.Columns(field.Trim)
            If col IsNot Nothing Then
                col.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                col.DisplayFormat.FormatString = "n" & Globals.g_CurrencyPlace
            End If
        Next
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Shows the named money columns (comma-separated) with the currency decimals, then the user's layout.</summary>
    Private Sub FormatAmountColumns(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        For Each field As String In CStr(key).Split(","c)
            Dim col = view.Columns(field.Trim)
            If col IsNot Nothing Then
                col.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                col.DisplayFormat.FormatString = "n" & Globals.g_CurrencyPlace
            End If
        Next
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

#Region "Names of other pieces"
    ''' <summary>The signed-in user and the main window as the report tree names them.</summary>
    Private NotInheritable Class mdlPrivilegesFunctions
        Public Shared ReadOnly Property User As ClsUserManager
            Get
                Return Globals.g_CurrentUser
            End Get
        End Property

        Public Shared ReadOnly Property MainForm As XtraFrmMain
            Get
                Return Globals.g_MainForm
            End Get
        End Property
    End Class

    ''' <summary>The report list form whose RenameText gives the report tree's captions.</summary>
    Private NotInheritable Class mdlUserCurrentInfo
        Public Shared ReadOnly Property LoadXtraFrmReportList As XtraFrmReportList
            Get
                Return My.Forms.XtraFrmReportList
            End Get
        End Property
    End Class

    ''' <summary>The report privileges; each holds its own name.</summary>
    Private NotInheritable Class clsUserRight
        Public Enum EnumModuleReportList
            StockTake
            InventoryOverview
            InventoryBalanceSummary
            InventoryBalanceDetailsByItem
            InventoryBalanceDetailsByLocation
            InventoryAgingByQty
            InventoryAgingByCost
            InventoryHoldingSummary
            InventoryMonthEndSummary
            DailyInventory
            StockCard
            InventoryAdjustmentSummary
            GoodsMovementDetails
            LockUnlockTxnSummary
            ItemLockedSummary
            LockUnlockTxnDetails
            ItemShelflifeSummary
            StockTransferSummary
            StockTransferDetail
            CycleCountSummary
            CycleCountStatisticsByItem
            CycleCountStatisticsByTxn
            InventoryEmptyLocation
            InventoryLocationQuantity
        End Enum
    End Class
#End Region

#Region "Stock-take report"
    ''' <summary>The company under the names the layout and look-up calls give it.</summary>
    Private ReadOnly Property g_strDA As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    Private ReadOnly Property gHQDBAdminID As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    ''' <summary>The report type the main window passes for the stock-take (stock keeping units) tab.</summary>
    Private Const XI_STOCKCOUNT As String = "SKU"
    ''' <summary>Report types the main window hands to the print preview (stock take; alert inventory grid).</summary>
    Public Const Type_Stock_Count As String = XI_STOCKCOUNT
    Public Const Type_Inv_Reminder As String = "Type_Inv_Reminder"
    ''' <summary>The module's other report types; each holds its own name.</summary>
    Private Const XI_STOCKCOUNTRESULT As String = "XI_STOCKCOUNTRESULT"
    Private Const XI_COUNTSHEETBINLIST As String = "XI_COUNTSHEETBINLIST"
    Private Const XI_DAILYSTKADJBYITEMLOC As String = "XI_DAILYSTKADJBYITEMLOC"
    Private Const XI_DAILYSTKISSUE As String = "XI_DAILYSTKISSUE"
    Private Const XI_DAILYSTKRECEIVE As String = "XI_DAILYSTKRECEIVE"
    Private Const XI_DAILYSTKTAKE As String = "XI_DAILYSTKTAKE"
    Private Const XI_INVENTORYSERIAL As String = "XI_INVENTORYSERIAL"
    Private Const XI_POSTSTKADJ As String = "XI_POSTSTKADJ"
    Private Const XI_REQUISITIONFULFILMENT As String = "XI_REQUISITIONFULFILMENT"
    Private Const XI_STAFFSHOPPING As String = "XI_STAFFSHOPPING"
    ''' <summary>Shown after the first of several items picked in the item search.</summary>
    Private Const XI_MULTIVALUE As String = ", ..."
    ''' <summary>Where the document search looks for stock-take numbers: the common search's cycle-count case.</summary>
    Private Const XI_STKTAKEADJHDRTABLE As String = "TXN_NO_CYCLECNT"
    Private Const XI_STKTAKEADJHDRFLDCODE As String = "XI_STKTAKEADJHDRFLDCODE"
    ''' <summary>Money columns of the stock-take report (comma-separated).</summary>
    Private Const C_MONEY_DATA_FIELD As String = "UnitCost,Cost,Amount"

    Private msMasterWhereClause As String = String.Empty
    Private msDetailWhereClause As String = String.Empty
    ''' <summary>The quick-filter texts of the filter fields.</summary>
    Private m_strHidden As String = String.Empty
    Private m_strTakeNo As String = String.Empty
    Private m_strArea As String = String.Empty
    Private m_strLct As String = String.Empty
    Private m_strItem As String = String.Empty
    Private m_strSales As String = String.Empty
    Private m_strSerial As String = String.Empty
    ''' <summary>Set when the filter could not be applied.</summary>
    Private g_bFilterError As Boolean
    ''' <summary>While set, a run shows no error messages.</summary>
    Private SuppressErrorMessage As Boolean

    ''' <summary>Layout keys start with the control's name.</summary>
    Private ReadOnly Property m_strControlName As String
        Get
            Return Me.Name
        End Get
    End Property

    Private ReadOnly Property UC_DATE As String
        Get
            Return Globals.g_DateFormat
        End Get
    End Property

    Private ReadOnly Property FormatDate As String
        Get
            Return Globals.g_DateFormat
        End Get
    End Property

    Private ReadOnly Property FORMAT_QTY As String
        Get
            Return "n" & Globals.g_DecimalPlace
        End Get
    End Property

    ''' <summary>The period names DateUtil.GetDateRange gives.</summary>
    Private ReadOnly CHRONOS_TODAY As String = My.Resources.String_COM_cbRange_thistoday_Text
    Private ReadOnly CHRONOS_YESTERDAY As String = My.Resources.String_COM_cbRange_yesterday_Text
    Private ReadOnly CHRONOS_THISWEEK As String = My.Resources.String_COM_cbRange_thisweek_Text
    Private ReadOnly CHRONOS_THISWEEKTODATE As String = My.Resources.String_COM_cbRange_ThisWeekToDate_Text
    Private ReadOnly CHRONOS_LASTWEEK As String = My.Resources.String_COM_cbRange_LastWeek_Text
    Private ReadOnly CHRONOS_LAST7DAYS As String = My.Resources.String_COM_cbRange_Last7Days_Text
    Private ReadOnly CHRONOS_THISMONTH As String = My.Resources.String_COM_cbRange_ThisMonth_Text
    Private ReadOnly CHRONOS_THISMONTHTODATE As String = My.Resources.String_COM_cbRange_ThisMonthToDate_Text
    Private ReadOnly CHRONOS_LASTMONTH As String = My.Resources.String_COM_cbRange_LastMonth_Text
    Private ReadOnly CHRONOS_THISQUARTER As String = My.Resources.String_COM_cbRange_ThisQuarter_Text
    Private ReadOnly CHRONOS_THISQUARTERTODATE As String = My.Resources.String_COM_cbRange_ThisQuarterToDate_Text
    Private ReadOnly CHRONOS_LASTQUARTER As String = My.Resources.String_COM_cbRange_LastQuarter_Text
    Private ReadOnly CHRONOS_THISYEAR As String = My.Resources.String_COM_cbRange_ThisYear_Text
    Private ReadOnly CHRONOS_THISYEARTODATE As String = My.Resources.String_COM_cbRange_ThisYearToDate_Text
    Private ReadOnly CHRONOS_LASTYEAR As String = My.Resources.String_COM_cbRange_LastYear_Text
    Private ReadOnly CHRONOS_CUSTOM As String = My.Resources.String_COM_cbRange_custom_Text

    ''' <summary>Text made safe to put between quotes in SQL text.</summary>
    Private Function SqlSafeString(ByVal value As String) As String
        Return FixQuote(value)
    End Function

    ''' <summary>The layout helper of the stock-take pieces.</summary>
    Private NotInheritable Class modFunction
        Public Shared Sub SaveColumnOrder(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
            UserLayoutFile.Save(view, CStr(key), userID, company)
        End Sub
    End Class

    ''' <summary>The dates changed: the period box follows them (SetDateRange).</summary>
    Private Sub refreshDateInformation(ByVal strRange As String)
        SetDateRange(strRange)
    End Sub

    ''' <summary>The stock-take reports may be opened by a user holding the stock-take privilege.</summary>
    Private Function CheckUserAccessRight() As Boolean
        If Globals.g_CurrentUser Is Nothing Then Return False
        Return Globals.g_CurrentUser.IsPrivilegesCodeAllowed(clsUserRight.EnumModuleReportList.StockTake.ToString())
    End Function

    ''' <summary>Fills the report tree with the stock-take module's reports the user may open.</summary>
    Private Sub GeneratenavBarOption(ByVal strFunction As String)
        LoadDevReport(clsUserRight.EnumModuleReportList.StockTake.ToString)
    End Sub

    ''' <summary>The item box lists the company's items of the given type.</summary>
    Private Sub LookupItemCode(ByVal dbset As DBsetting, ByVal status As Integer, ByVal companyID As Integer, ByVal lookup As DevExpress.XtraEditors.GridLookUpEdit, ByVal type As ItemType)
        ResourceCommon.PopulateItemLookup(dbset, status, companyID, lookup, type)
    End Sub

    ''' <summary>The location box lists the locations, led by a blank choice.</summary>
    Private Sub LookupLocationCode()
        Dim ds As DataSet = Common.LookupLocationBasic(Globals.g_DbConnection, -1)
        Dim blank As DataRow = ds.Tables(0).NewRow
        blank("Location_Code") = ""
        ds.Tables(0).Rows.InsertAt(blank, 0)
        cboLctCode.EditValue = ""
        cboLctCode.Properties.View.Columns.Clear()
        cboLctCode.Properties.DataSource = ds.Tables(0)
        cboLctCode.Properties.DisplayMember = "Location_Code"
        cboLctCode.Properties.ValueMember = "Location_Code"
    End Sub

    ''' <summary>The document box lists the stock count (cycle count) numbers.</summary>
    Private Sub LookupTxnNo()
        Dim ds As DataSet = LookupCycleCountTxnNo(Globals.g_DbConnection, Globals.g_CompanyID, -1)
        cboTxnNo.EditValue = ""
        cboTxnNo.Properties.View.Columns.Clear()
        cboTxnNo.Properties.DataSource = ds.Tables(0)
        cboTxnNo.Properties.DisplayMember = "cciTxnNo"
        cboTxnNo.Properties.ValueMember = "cciTxnNo"
    End Sub

    ''' <summary>The tab's own report was chosen in the tree: it runs again.</summary>
    Private Sub RefreshCurrentReport(ByVal sender As Object, ByVal e As EventArgs)
        GEN_SQL()
    End Sub
#End Region

End Class

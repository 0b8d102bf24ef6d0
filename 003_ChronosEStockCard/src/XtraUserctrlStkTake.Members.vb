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

End Class

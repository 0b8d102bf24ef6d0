' Shows a checklist of reports built from the ReportNameList enum, lets the user tick at most
' five, and saves the ticked names and tags to an XML file for each menu, user and company.
' RestoreReportChosen later reads that file back into five labels. ReportListResults sets
' SelectedList and SaveMenuName before ShowDialog, because Load calls RebuildReportList, which
' reads m_SelectedList to pre-tick rows. RenameText both sets display text and filters by
' privilege: rows whose result equals f_szNoPrivilege are dropped. The check-edit handler,
' cmdSave_Click and FormClosing share p_iMaxSelRecord and the two boolean flags, which decide
' whether closing prompts to save.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmReportList
 
#Region "Declaration"

    ''' <summary>
    ''' Result handed back to the caller of ReportListResults. cmdSave_Click clears and refills its
    ''' name and tag lists in matching order and sets bIsSaved; in this class nothing else sets
    ''' bIsSaved to True.
    ''' </summary>
    Public m_ReportListResult As New ReportListResult
    Dim p_szSaveLayoutName As String = String.Empty
    ''' <summary>
    ''' Holds the last value AssignReportSubGroupAndTag matched. Because it is a field, a name that
    ''' matches no case returns whatever the previous call left here.
    ''' </summary>
    Dim p_szTAG As String = String.Empty
    ''' <summary>
    ''' Dataset that InitializeReportList adds its one table to. It is created once per form, and
    ''' LoadReportList builds it once from the Load event.
    ''' </summary>
    Dim p_ReportList As New DataSet
    Dim p_OperationMenu As New XtraUserCtrlOperationMenu
    Dim p_iCheckRecordsCounter As Integer = 0
    ''' <summary>
    ''' Number of ticked rows, recounted from the grid by CheckEdit_EditValueChanged. cmdSave_Click
    ''' tests it for zero, and the lRowIndex footer shows it. It stays 0 until a box is toggled in
    ''' this session, even when rows arrived pre-ticked from SelectedList.
    ''' </summary>
    Dim p_iMaxSelRecord As Integer = 0

    ''' <summary>
    ''' Inverted sense: False means an edit may still need saving. The check handler sets it to
    ''' False, and a successful save or a No/Cancel answer in FormClosing sets it to True.
    ''' FormClosing only prompts while this is False and p_bIsRecordsUpdate is True.
    ''' </summary>
    Dim p_bDataChanged As Boolean = False
    ''' <summary>
    ''' Set to True by every check-box change and back to False by a save that had a nonzero count.
    ''' It is the second half of the FormClosing prompt condition.
    ''' </summary>
    Dim p_bIsRecordsUpdate As Boolean = False

    '''''''' Column Check edit boxes     
    Dim m_RepositoryItemCheckEdit As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    '''''''' Track  designs form for restore
    Private p_szSeperator As Char = "*"
    ''' <summary>
    ''' Report names to show as ticked. RebuildReportList calls Contains on it, so it must be
    ''' assigned through SelectedList before Load runs; the setter turns Nothing into an empty list.
    ''' </summary>
    Private m_SelectedList As ArrayList
    ''' <summary>
    ''' Used as the first part of the XML file name that SaveReportChosen writes.
    ''' </summary>
    Private m_SaveMenuName As String

#End Region

#Region "Enumerator"
    ''' <summary>
    ''' Each member becomes one grid row. RebuildReportList pairs Enum.GetValues and Enum.GetNames
    ''' by position; both are ordered by value, and the values run 0 to 83 without gaps, so row i
    ''' holds value i and the member with that value. For example, row 8 gets 8 and the name
    ''' StockCard. Member names matter: they are passed to RenameText and
    ''' AssignReportSubGroupAndTag, so renaming a member changes its privilege check, text and tag.
    ''' </summary>
    Public Enum ReportNameList

        ''' InventoryGroupName = 0 - IN_DAILY_STK_SUMMARY
        InventoryBalanceSummary = 0
        InventoryBalanceDetailsByItem = 1
        InventoryBalanceDetailsByLocation = 2
        InventoryAgingByQty = 3
        InventoryAgingByCost = 4
        InventoryHoldingSummary = 5
        InventoryMonthEndSummary = 6
        DailyInventory = 7
        StockCard = 8
        InventoryAdjustmentSummary = 9
        GoodsMovementDetails = 10
        StockTransferSummary = 11
        StockTransferDetail = 12
        CycleCountSummary = 13
        CycleCountStatisticsByTxn = 14
        CycleCountStatisticsByItem = 15
        ItemShelflifeSummary = 16

        ''' SalesGroupName = 1
        SalesByCustomerSummary = 17
        SalesByCustomerDetails = 18
        SalesByItemSummary = 19
        SalesByItemDetails = 20
        ProfitabilityByItemSummary = 21
        ProfitabilityByItemDetails = 22
        ProfitabilityByCustomerSummary = 23
        ProfitabilityByCustomerDetails = 24
        CustomerPaymentSummary = 25
        CustomerPaymentDetails = 26
        SalesQuotationSummary = 27
        SalesOrderSummary = 28
        SalesPickingSummary = 29
        SalesPickingDetail = 30
        SalesPickingLock = 31
        SalesPackingSummary = 32
        SalesShippingSummary = 33
        SalesInvoiceSummary = 34
        SalesDeliveryOrderSummary = 35
        SalesOrderDetailsReport = 36
        SalesReturnSummary = 37
        SalesTaxSummary = 38
        CustomerList = 39
        InventoryReorderAdvice = 40
        SalesBySalespersonSummary = 41
        SalesBySalespersonDetails = 42
        SalesPriceHistory = 43

        ''' PurchaseGroupName = 2
        PurchaseBySupplierSummary = 44
        PurchaseBySupplierDetails = 45
        PurchaseByItemSummary = 46
        PurchaseByItemDetails = 47
        PurchaseOrderSummary = 48
        PurchaseOrderDetailsReport = 49
        GoodsReceiveSummary = 50
        PurchaseBillSummary = 51
        PurchaseBillDetail = 52
        SupplierPaymentSummary = 53
        SupplierPaymentDetails = 54
        GoodsRejectSummary = 55
        SupplierList = 56
        PurchasePriceHistory = 57

        ''' SetupGroupName = 3
        ItemMasterSummary = 58
        ItemUOMConversionSummary = 59
        ItemGroupingSummary = 60
        AlternateItemSummary = 61
        LocationList = 62
        ItemFixedLocationSummary = 63

        ''' AlertGroupName = 4
        AlertDetails = 64
        AlertSummary = 65

        ''' FrequencyGroupName = 5
        FrequencyOfOperationTask = 66
        FrequencyOfItemSummary = 67
        FrequencyOfLocationSummary = 68
        FrequencyOfItemToLocationSummary = 69
        FrequencyOfLocationToItemSummary = 70

        ''' LockTxnGroupName = 6
        LockUnlockTxnSummary = 71
        ItemLockedSummary = 72
        LockUnlockTxnDetails = 73

        ''' MOVING AVERAGE = 7
        PurchaseAverageMovingReport = 74

        ''' LEDGER REPORT OBJECTS = 8
        'Sales at the moment removed the middle page
        CustomerStatement = 75
        'Purchase middle page removed
        SupplierStatement = 76

        ''' ADDITIONAL REPORT OBJECTS = 9
        AuditTrail = 77

        ''' PICK SLIP REPORTS OBJECT = 10
        PickSlip = 78

        ''' GRN COST REPORT OBJECTS = 11
        GRNCost = 79

        ''' NEW CPM REPORT OBJECTS = 12
        InventoryEmptyLocation = 80
        InventoryLocationQuantity = 81
        InventoryOverview = 82
        StorageReport = 83
    End Enum
#End Region

#Region "Form Load / Close"

    Private Sub XtraFrmReport_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Close()
    End Sub

    ''' <summary>
    ''' Asks only on a user-initiated close, and only when a check box has changed since the last
    ''' save. Yes runs the save handler and lets the close go ahead. No closes without saving.
    ''' Cancel keeps the form open. Both No and Cancel set p_bDataChanged to True, so a later close
    ''' attempt does not ask again unless another box is toggled.
    ''' </summary>
    Private Sub XtraFrmReport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            If Not p_bDataChanged Then
                If p_bIsRecordsUpdate = True Then
                    Dim answer As System.Windows.Forms.DialogResult

                    answer = XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_COM_DISCARD, My.Resources.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

                    If answer = Windows.Forms.DialogResult.Yes Then
                        ' cmdSave_Click ignores its arguments, so passing Nothing is enough.
                        ' e.Cancel stays False, so the form closes after the save messages.
                        cmdSave_Click(Nothing, Nothing)

                    ElseIf answer = Windows.Forms.DialogResult.No Then
                        e.Cancel = False
                        p_bDataChanged = True

                    ElseIf answer = Windows.Forms.DialogResult.Cancel Then
                        e.Cancel = True
                        p_bDataChanged = True
                    End If
                End If
            End If

            If e.Cancel Then
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Skins the form and grid, then builds and binds the list. SelectedList must already be set,
    ''' or the Contains call in RebuildReportList has no list to work on.
    ''' </summary>
    Private Sub XtraFrmReportList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Common.ApplyDefaultSkin(Me)
        Common.ApplyDefaultSkinGridView(Me.gvRptList, Me.gcRptList, False, False)
        LoadReportList()
    End Sub

#End Region

#Region "Report Names"

    ''' <summary>
    ''' Uses the label's Tag as the lookup key, so the Tag must be set; calling ToString on a
    ''' Nothing Tag raises NullReferenceException.
    ''' </summary>
    Public Sub ReplaceLinkText(ByRef Link As DevExpress.XtraEditors.LabelControl)
        Link.Text = RenameText(Link.Tag.ToString)
    End Sub

    ''' <summary>
    ''' Each branch first checks a privilege code with f_CurrentUser.IsPrivilegesCodeAllowed and
    ''' returns f_szNoPrivilege when it is denied; otherwise it returns display text, mostly from
    ''' resources. RebuildReportList compares the result with f_szNoPrivilege to drop rows, and
    ''' LoadReportList uses it to fill the Replace column. A name that no case matches comes back
    ''' unchanged, and ByRef does not matter because the argument is never assigned.
    ''' </summary>
    Public Function RenameText(ByRef strName As String) As String
        Dim szNoPrivilege As String = f_szNoPrivilege

        ' Both the input and each case label are upper-cased, so matching ignores case. Select
        ' Case runs only the first matching branch, and a Nothing argument fails at ToUpper.
        Select Case strName.ToUpper
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return ""
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return ""
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return ""
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return ""
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return ""
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return ""
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return ""
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return ""
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return ""
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return ""
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node0_nd26_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node0_nd27_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node0_nd28_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node0_nd29_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node0_nd58_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node0_nd30_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node0_nd31_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node0_Nd073_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_DailyStock_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node1_nd33_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node2_nd33_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node2_nd34_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node2_nd63_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node3_nd35_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node3_nd36_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node3_nd37_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_tv_alert_details
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node4_nd39_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node5_nd40_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node5_nd41_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node5_nd42_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node5_nd43_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node5_nd44_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_NdSupplier_nd45_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_NdSupplier_nd46_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node5_nd47_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_ndCustomer_nd48_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node5_nd49_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node5_nd50_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node6_nd51_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_ndCustomer_Nd071_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_ndCustomer_Nd072_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node0_nd52_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node0_nd53_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node6_nd54_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node6_nd55_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node6_nd56_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node6_nd57_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_ndCustomer_nd069_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_ndCustomer_nd067_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_ndCustomer_nd066_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return ""
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return ""
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_ndCustomer_Node0_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_ndCustomer_Node1_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_ndCustomer_Node2_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_ndCustomer_Node3_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_ndCustomer_Node4_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_ndCustomer_Node5_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_ndCustomer_Node6_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_ndCustomer_Node7_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_ndCustomer_Node8_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_ndCustomer_Node9_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_ndCustomer_Node10_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_ndCustomer_Node11_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_NdSupplier_Node0_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_NdSupplier_Node1_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_NdSupplier_Node2_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_NdSupplier_Node3_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_NdSupplier_Node4_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_NdSupplier_Node5_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_NdSupplier_Node6_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_ndCustomer_Node12_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node2_Node0_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return My.Resources.Resources.String_FrmMain_tvReport_Node2_Node1_Text
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return ""
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return ""
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return ""
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return ""
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return ""
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return ""
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return ""
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return ""
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return ""
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return ""
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return ""
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return ""
            Case "".ToUpper
                If Not f_CurrentUser.IsPrivilegesCodeAllowed("") Then Return szNoPrivilege
                Return ""
        End Select

        ' Reached only when no case matched, so unknown names display as they are and pass the
        ' privilege filter.
        Return strName
    End Function

    ''' <summary>
    ''' Unlike RenameText, this match is case-sensitive because nothing is upper-cased. The returned
    ''' text is later split on underscore: the part before it becomes the tag and the part after it
    ''' the subgroup. A matched value therefore needs an underscore, or CutStringForSubGroup fails.
    ''' </summary>
    Public Function AssignReportSubGroupAndTag(ByRef ReportName As String) As String
        Select Case ReportName
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
            Case ""
                p_szTAG = ""
        End Select

        Return p_szTAG
    End Function

#End Region

#Region "Functions"

    ''' <summary>
    ''' Adds a single table with six columns. The first is Boolean with a default of False, so rows
    ''' that are not pre-ticked hold False rather than DBNull, and CBool in the grid handlers can
    ''' read them. Column position matters: RebuildReportList writes to index 1, and LoadReportList
    ''' sizes column 0 and hides column 1 by position.
    ''' </summary>
    Private Function InitializeReportList() As DataSet
        p_ReportList.Tables.Add("")
        p_ReportList.Tables(0).Columns.Add("", GetType(Boolean))
        p_ReportList.Tables(0).Columns("").DefaultValue = False
        p_ReportList.Tables(0).Columns.Add("")
        p_ReportList.Tables(0).Columns.Add("", GetType(Integer))
        p_ReportList.Tables(0).Columns.Add("")
        p_ReportList.Tables(0).Columns.Add("")
        p_ReportList.Tables(0).Columns.Add("")
        Return p_ReportList
    End Function

    ''' <summary>
    ''' Steps: clear the rows, add one row per enum value, fill each row's name or the no-privilege
    ''' marker, tick rows listed in m_SelectedList, commit, then fill tag and subgroup for kept rows
    ''' and mark the rest deleted. The caller's AcceptChanges then removes the deleted rows for
    ''' good.
    ''' </summary>
    Private Function RebuildReportList(ByRef ds As DataSet) As DataSet
        ds.Tables(0).Rows.Clear()

        Dim iIndex As Integer
        Dim arrNames, arrValues As Array
        Dim newRow As DataRow
        Dim iValue As Integer
        Dim szName As String
        Dim iRow As Integer
        Dim dtReportList As DataTable = ds.Tables(0)

        arrValues = [Enum].GetValues(GetType(XtraFrmReportList.ReportNameList))
        arrNames = [Enum].GetNames(GetType(XtraFrmReportList.ReportNameList))

        ' For Each converts each boxed enum value to Integer, and the rows are added in the same
        ' order as the names loop below visits them.
        For Each iValue In arrValues
            newRow = dtReportList.NewRow
            newRow = dtReportList.NewRow
            newRow("") = iValue
            dtReportList.Rows.Add(newRow)
        Next

        iIndex = 0
        ' iIndex ties name i to row i. This pairing holds only because the values and names arrays
        ' share the same order.
        For Each szName In arrNames
            ' Rows for members without privilege get f_szNoPrivilege as their text here. The loop
            ' after AcceptChanges deletes the rows whose text equals f_szNoPrivilege.
            If Not RenameText(szName).Equals(f_szNoPrivilege) Then
                dtReportList.Rows(iIndex)(1) = szName
                ' ArrayList.Contains compares with Equals, so a selected entry must match the enum
                ' name exactly, including case.
                If m_SelectedList.Contains(szName) Then
                    dtReportList.Rows(iIndex)("") = True
                End If
                dtReportList.Rows(iIndex)("") = szName
            Else
                dtReportList.Rows(iIndex)(1) = f_szNoPrivilege
                dtReportList.Rows(iIndex)("") = f_szNoPrivilege
            End If
            iIndex += 1
        Next

        ' Commits the added rows before the delete loop. Delete on a row still in the Added state
        ' removes it from Rows at once, which would shift indices and break the count-based loop
        ' below; after AcceptChanges the row is only marked Deleted.
        ds.AcceptChanges()

        For iRow = 0 To dtReportList.Rows.Count - 1
            If dtReportList.Rows(iRow)("").ToString.Trim <> f_szNoPrivilege Then
                ' AssignReportSubGroupAndTag is called once per column with the same name, so it
                ' returns the same string both times. For a result of X_Y the tag column gets X
                ' and the subgroup column gets Y.
                dtReportList.Rows(iRow)("") = CutStringForTag(AssignReportSubGroupAndTag(dtReportList.Rows(iRow)("").ToString))
                dtReportList.Rows(iRow)("") = CutStringForSubGroup(AssignReportSubGroupAndTag(dtReportList.Rows(iRow)("").ToString))
            Else
                ' Marks the row Deleted without removing it, so Rows.Count and the later indices
                ' stay valid for the rest of the loop.
                dtReportList.Rows(iRow).Delete()
            End If
        Next

        Return ds
    End Function

    ''' <summary>
    ''' Builds and binds the table, fills the display column, configures columns and footers, then
    ''' hooks the check handler. The handler is hooked last, so the setup above does not trigger
    ''' selection counting.
    ''' </summary>
    Private Sub LoadReportList()
        Dim dv_ReportList As DataView
        Dim dvm_ReportList As DataViewManager
        Dim ds_reportlist As DataSet
        ds_reportlist = InitializeReportList()
        RebuildReportList(ds_reportlist)

        ' Commits the deletions from RebuildReportList, so rows the user has no privilege for
        ' leave the table before it is bound.
        ds_reportlist.AcceptChanges()
        dvm_ReportList = New DataViewManager(ds_reportlist)
        dv_ReportList = dvm_ReportList.CreateDataView(ds_reportlist.Tables(0))
        gcRptList.DataSource = dv_ReportList

        '' Replace link text
        Dim i As Integer
        ' Row handles 0 to RowCount - 1 follow the bound view. GetDataRow writes the renamed text
        ' back into the underlying DataRow, so it reaches the grid through data binding.
        For i = 0 To gvRptList.RowCount - 1
            Dim sztempName As String
            Dim sztempRenamedName As String
            If Not (gvRptList.Columns("ReportName") Is Nothing) Then
                sztempName = (gvRptList.GetRowCellValue(i, "ReportName")).ToString
                sztempRenamedName = RenameText(sztempName)
                gvRptList.GetDataRow(i).Item("Replace") = sztempRenamedName
            End If
        Next i

        ' The editor must be in the grid's repository before it is assigned as a ColumnEdit.
        ' Fixing ValueChecked and ValueUnchecked to True and False keeps edited cells Boolean,
        ' which the CBool reads depend on.
        gcRptList.RepositoryItems.Add(m_RepositoryItemCheckEdit)
        Me.gvRptList.Columns("ck").ColumnEdit = m_RepositoryItemCheckEdit
        m_RepositoryItemCheckEdit.ValueChecked = True
        m_RepositoryItemCheckEdit.ValueUnchecked = False
        gvRptList.Columns("ck").AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        ' Columns 0 and 1 are set by position, unlike the name-based lines around them, so they
        ' depend on the column order InitializeReportList creates.
        gvRptList.Columns(0).Width = 8
        gvRptList.Columns(1).Visible = False
        gvRptList.Columns("imgIndicator").Visible = False
        gvRptList.Columns("ck").Caption = "Select"
        gvRptList.Columns("Replace").Caption = "Stock Count Reports"
        gvRptList.Columns("ck").OptionsColumn.AllowEdit = True
        gvRptList.Columns("ReportName").OptionsColumn.AllowEdit = False
        gvRptList.Columns("Replace").OptionsColumn.AllowEdit = False
        gvRptList.Columns("TAG").Visible = False
        gvRptList.Columns("lRowIndex").OptionsColumn.ShowInCustomizationForm = False
        gvRptList.Columns("lRowIndex").OptionsColumn.AllowEdit = False
        gcRptList.AllowDrop = False
        gvRptList.BestFitColumns()
        gvRptList.OptionsView.ShowFooter = True

        If Not gvRptList.Columns("ck") Is Nothing Then
            gvRptList.Columns("ck").SummaryItem.FieldName = "ck"
            gvRptList.Columns("ck").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count

            gvRptList.Columns("ck").SummaryItem.DisplayFormat = ""

        End If

        ' The footer text comes from DisplayFormat, so placing the count there shows that number
        ' as a fixed string. CheckEdit_EditValueChanged rewrites the footer after each change.
        If Not gvRptList.Columns("lRowIndex") Is Nothing Then
            gvRptList.Columns("lRowIndex").SummaryItem.FieldName = "lRowIndex"
            gvRptList.Columns("lRowIndex").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Custom

            gvRptList.Columns("lRowIndex").SummaryItem.DisplayFormat = p_iMaxSelRecord.ToString
        End If

        ' set the editing of columns

        AddHandler m_RepositoryItemCheckEdit.EditValueChanged, AddressOf CheckEdit_EditValueChanged

    End Sub

    ''' <summary>
    ''' Returns the text before the first underscore, or the whole string when there is none. For
    ''' example, X_Y gives X.
    ''' </summary>
    Public Function CutStringForTag(ByVal str As String) As String
        Dim splits As String()
        Dim delimiters As Char() = {"_"}
        splits = str.Split(delimiters)

        Return splits(0)
    End Function

    ''' <summary>
    ''' Returns the text between the first and second underscore. For example, X_Y_Z gives Y. Input
    ''' with no underscore yields a one-element array, and index 1 raises IndexOutOfRangeException.
    ''' </summary>
    Public Function CutStringForSubGroup(ByVal str As String) As String
        Dim splits As String()
        Dim delimiters As Char() = {"_"}
        splits = str.Split(delimiters)

        Return splits(1)
    End Function

#End Region

#Region "Buttons / Grid Events"

    ''' <summary>
    ''' Gathers the ticked rows into m_ReportListResult as two parallel lists, so a name and its tag
    ''' share an index. The file is written only when at least one row is ticked, and then the
    ''' message shown depends on p_iMaxSelRecord. bIsSaved becomes True even when nothing was
    ''' written.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        m_ReportListResult.arrReportName.Clear()
        m_ReportListResult.arrReportTag.Clear()

        If Not gvRptList.Columns("") Is Nothing Then
            Dim iSelectedCount As Integer = 0
            Dim i As Integer
            For i = 0 To gvRptList.RowCount - 1
                ' Relies on the Boolean column default of False; a DBNull cell would make CBool
                ' throw.
                If CBool(gvRptList.GetDataRow(i)("")) Then
                    m_ReportListResult.arrReportName.Add(gvRptList.GetRowCellValue(i, "").ToString)
                    m_ReportListResult.arrReportTag.Add(gvRptList.GetRowCellValue(i, "").ToString)
                    iSelectedCount += 1
                End If
            Next
        End If

        ' AndAlso skips SaveReportChosen when nothing is ticked, so an empty selection leaves any
        ' earlier saved file in place.
        If m_ReportListResult.arrReportName.Count > 0 AndAlso Not SaveReportChosen(m_SaveMenuName, m_ReportListResult.arrReportName, m_ReportListResult.arrReportTag) Then
            XtraMessageBox.Show(LookAndFeel, "", My.Resources.Resources.Msg_Title_INFO1, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' p_iMaxSelRecord reflects the last check-box change, not the count gathered just above.
        ' With no toggles this session it is 0 and the warning branch runs, and the flags stay
        ' unchanged.
        If p_iMaxSelRecord = 0 Then
            XtraMessageBox.Show(LookAndFeel, "", My.Resources.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            XtraMessageBox.Show(LookAndFeel, "", My.Resources.Resources.Msg_Title_INFO1, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Clears the pending-edit state, so FormClosing will not ask again.
            p_bDataChanged = True
            p_bIsRecordsUpdate = False
        End If

        m_ReportListResult.bIsSaved = True
    End Sub

    ''' <summary>
    ''' Runs on every toggle of a row's check box. It commits the edit, recounts ticked rows and
    ''' rejects a sixth tick. The limit of five matches the five labels RestoreReportChosen fills.
    ''' </summary>
    Private Sub CheckEdit_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        p_bDataChanged = False
        p_bIsRecordsUpdate = True
        ' CloseEditor and UpdateCurrentRow push the new check value into the DataRow; without them
        ' the count below would read the old value of the row just clicked.
        gvRptList.CloseEditor()
        gvRptList.UpdateCurrentRow()

        p_iMaxSelRecord = 0
        Dim i As Integer
        Dim arrSelectedRows As Integer()
        For i = 0 To gvRptList.RowCount - 1
            If CBool(gvRptList.GetDataRow(i)("")) Then
                p_iMaxSelRecord += 1
            End If

            ' Checked inside the loop, so it fires as soon as the sixth ticked row is reached. For
            ' example, five ticked rows plus one new tick reach 6 at that row, which triggers the
            ' warning and the revert.
            If p_iMaxSelRecord > 5 Then
                XtraMessageBox.Show(LookAndFeel, "", My.Resources.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                arrSelectedRows = gvRptList.GetSelectedRows
                ' Restores the first selected row to its Original version, which after the
                ' load-time AcceptChanges is the value it had when loaded. Exiting here skips the
                ' footer update, and p_iMaxSelRecord stays above 5 until the next change.
                gvRptList.GetDataRow(arrSelectedRows(0))("") = gvRptList.GetDataRow(arrSelectedRows(0))("", DataRowVersion.Original)
                Exit Sub
            End If
        Next

        ' Footer shows the fresh count as plain text.
        gvRptList.Columns("").SummaryItem.DisplayFormat = p_iMaxSelRecord.ToString
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

#End Region

#Region "Property"
    ''' <summary>
    ''' Input list of names to pre-tick. The setter turns Nothing into an empty list so
    ''' RebuildReportList always has a list to call Contains on.
    ''' </summary>
    Public Property SelectedList() As ArrayList
        Get
            Return m_SelectedList
        End Get
        Set(ByVal Value As ArrayList)
            If Value Is Nothing Then
                m_SelectedList = New ArrayList
            Else
                m_SelectedList = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nothing becomes String.Empty, and the value is used as the first part of the saved file
    ''' name.
    ''' </summary>
    Public Property SaveMenuName() As String

        Get
            Return m_SaveMenuName
        End Get

        Set(ByVal Value As String)
            If Value Is Nothing Then
                m_SaveMenuName = String.Empty
            Else
                m_SaveMenuName = Value
            End If
        End Set

    End Property
#End Region

#Region "Functions & Sub"


    ''' <summary>
    ''' Opens the picker modally and returns its result once it closes. Both inputs are set before
    ''' ShowDialog because Load reads them. m_ReportListResult is an ordinary field, so it can still
    ''' be read after Dispose; callers can check bIsSaved to see whether Save ran.
    ''' </summary>
    Public Shared Function ReportListResults(ByVal SelectedList As ArrayList, ByVal MenuName As String) As ReportListResult
        Dim frmReportList As New XtraFrmReportList

        frmReportList.StartPosition = FormStartPosition.CenterScreen
        frmReportList.WindowState = FormWindowState.Normal

        '' Restore report list
        frmReportList.SelectedList = SelectedList
        frmReportList.SaveMenuName = MenuName

        frmReportList.ShowDialog()

        frmReportList.Dispose()
        Return (frmReportList.m_ReportListResult)
    End Function

    ''' <summary>
    ''' Selects rows of the first table whose lRowIndex text equals rowIndex, and marks them Deleted
    ''' unless they already are. When none match it shows a message box instead. The same dataset is
    ''' returned so calls can be chained.
    ''' </summary>
    Private Function DeleteDatasetRows(ByRef ds As Data.DataSet, ByVal rowIndex As String) As Data.DataSet
        Dim matchingRows As System.Data.DataRow() = ds.Tables(0).Select("lRowIndex='" + rowIndex + "'")
        If matchingRows.Length > 0 Then
            Dim matchingRow As Data.DataRow
            For Each matchingRow In matchingRows
                If matchingRow.RowState <> DataRowState.Deleted Then
                    matchingRow.Delete()
                End If
                matchingRow = Nothing
            Next
        Else
            '' no record found
            XtraMessageBox.Show(rowIndex + " record found.")
        End If
        Return ds
    End Function

    ''' <summary>
    ''' A missing file means no layout was saved yet. In that case the labels' current Tags go into
    ''' SelectedList as defaults and False is returned. Otherwise the root's children are read
    ''' positionally in pairs: the first of each pair sets a label's Text, and the second sets its
    ''' Tag and is added to SelectedList. Any exception shows a message and returns False.
    ''' </summary>
    Public Function RestoreReportChosen(ByVal FileName As String, ByRef rpt1 As DevExpress.XtraEditors.LabelControl, ByRef rpt2 As DevExpress.XtraEditors.LabelControl, ByRef rpt3 As DevExpress.XtraEditors.LabelControl, ByRef rpt4 As DevExpress.XtraEditors.LabelControl, ByRef rpt5 As DevExpress.XtraEditors.LabelControl, ByRef SelectedList As ArrayList) As Boolean
        '' load the tag and check the label 
        Dim sztempInnerText1 As String = ""
        Dim sztempInnerText2 As String = ""
        Dim sztempInnerText3 As String = ""
        Dim sztempInnerText4 As String = ""
        Dim sztempInnerText5 As String = ""

        Try
            '' first load it to specify the location
            If Not IO.File.Exists(FileName) Then
                '' first load, means the layout is not saved before
                '' load all as default
                If rpt1.Tag IsNot Nothing Then
                    SelectedList.Add(rpt1.Tag.ToString) '' retrieve the layout type in tag
                End If

                If rpt2.Tag IsNot Nothing Then
                    SelectedList.Add(rpt2.Tag.ToString) '' retrieve the layout type in tag
                End If

                If rpt3.Tag IsNot Nothing Then
                    SelectedList.Add(rpt3.Tag.ToString) '' retrieve the layout type in tag
                End If

                If rpt4.Tag IsNot Nothing Then
                    SelectedList.Add(rpt4.Tag.ToString) '' retrieve the layout type in tag
                End If

                If rpt5.Tag IsNot Nothing Then
                    SelectedList.Add(rpt5.Tag.ToString)
                End If
                '' retrieve the layout type in tag
                Return False
            End If

            Dim objXmlDoc As Xml.XmlDocument

            objXmlDoc = New Xml.XmlDocument
            ' With no resolver, Load does not fetch external DTDs or entities named in the file.
            objXmlDoc.XmlResolver = Nothing
            objXmlDoc.Load(FileName)

            If objXmlDoc Is Nothing Then '' Failed to load
                Return False
            End If

            Dim mNodeList As Xml.XmlNodeList
            ' SelectNodes from the document node matches the root element only when its name
            ' equals the one SaveReportChosen writes.
            mNodeList = objXmlDoc.SelectNodes("EStockCard")

            Dim elem As Xml.XmlNode

            For Each elem In mNodeList
                ' XmlNodeList.Item returns Nothing past the end. A file saved with two reports has
                ' four children (Link1, LinkTag1, Link2, LinkTag2): rpt1 and rpt2 are updated, and
                ' rpt3 to rpt5 keep their current Text and Tag.
                If elem.ChildNodes.Item(0) IsNot Nothing Then
                    sztempInnerText1 = elem.ChildNodes.Item(0).InnerText
                    rpt1.Text = sztempInnerText1
                End If
                If elem.ChildNodes.Item(1) IsNot Nothing Then
                    SelectedList.Add(elem.ChildNodes.Item(1).InnerText)
                    rpt1.Tag = elem.ChildNodes.Item(1).InnerText
                End If

                If elem.ChildNodes.Item(2) IsNot Nothing Then
                    sztempInnerText2 = elem.ChildNodes.Item(2).InnerText
                    rpt2.Text = sztempInnerText2
                End If
                If elem.ChildNodes.Item(3) IsNot Nothing Then
                    SelectedList.Add(elem.ChildNodes.Item(3).InnerText)
                    rpt2.Tag = elem.ChildNodes.Item(3).InnerText
                End If

                If elem.ChildNodes.Item(4) IsNot Nothing Then
                    sztempInnerText3 = elem.ChildNodes.Item(4).InnerText
                    rpt3.Text = sztempInnerText3
                End If
                If elem.ChildNodes.Item(5) IsNot Nothing Then
                    SelectedList.Add(elem.ChildNodes.Item(5).InnerText)
                    rpt3.Tag = elem.ChildNodes.Item(5).InnerText
                End If

                If elem.ChildNodes.Item(6) IsNot Nothing Then
                    sztempInnerText4 = elem.ChildNodes.Item(6).InnerText
                    rpt4.Text = sztempInnerText4
                End If
                If elem.ChildNodes.Item(7) IsNot Nothing Then
                    SelectedList.Add(elem.ChildNodes.Item(7).InnerText)
                    rpt4.Tag = elem.ChildNodes.Item(7).InnerText
                End If

                If elem.ChildNodes.Item(8) IsNot Nothing Then
                    sztempInnerText5 = elem.ChildNodes.Item(8).InnerText
                    rpt5.Text = sztempInnerText5
                End If
                If elem.ChildNodes.Item(9) IsNot Nothing Then
                    SelectedList.Add(elem.ChildNodes.Item(9).InnerText)
                    rpt5.Tag = elem.ChildNodes.Item(9).InnerText
                End If

                elem = Nothing
            Next

        Catch exc As Exception
            MsgBox(exc.ToString)
            Return False
        End Try

        If Not sztempInnerText1 = String.Empty Then
            rpt1.Text = sztempInnerText1
        End If

        If Not sztempInnerText2 = String.Empty Then
            rpt2.Text = sztempInnerText2
        End If

        If Not sztempInnerText3 = String.Empty Then
            rpt3.Text = sztempInnerText3
        End If

        If Not sztempInnerText4 = String.Empty Then
            rpt4.Text = sztempInnerText4
        End If

        If Not sztempInnerText5 = String.Empty Then
            rpt5.Text = sztempInnerText5
        End If

        Return True
    End Function

    ''' <summary>
    ''' Writes one file per menu, user and company ID under f_szCfgPath, replacing any earlier file
    ''' of that name. RestoreReportChosen takes a path, so callers must build this same file name to
    ''' read the choice back. Returns True unless an exception occurs, in which case it shows an
    ''' error and returns False.
    ''' </summary>
    Public Function SaveReportChosen(ByVal MenuName As String, ByVal ReportArray As ArrayList, ByVal ReportTagArray As ArrayList) As Boolean
        SaveReportChosen = True

        Try
            Dim enc As System.Text.Encoding = System.Text.Encoding.UTF8

            ' If the Directory does not exist, then create it.
            If Not My.Computer.FileSystem.DirectoryExists(f_szCfgPath & "\SaveReportChosen") Then
                My.Computer.FileSystem.CreateDirectory(f_szCfgPath & "\SaveReportChosen")
            End If

            ' Create a new file and write report chose layout.
            Dim writer As New System.Xml.XmlTextWriter(f_szCfgPath & "\SaveReportChosen\" & MenuName & "_" & f_CurrentUser.UserID & "_" & f_iCompID.ToString & ".xml", enc)

            ' Start the document.

            writer.WriteStartDocument()

            ' Write the first element.

            writer.WriteStartElement("EStockCard")

            'Save Content
            Dim iIndex As Integer
            ' Writes pairs numbered from 1 (Link1, LinkTag1, Link2, LinkTag2 and so on), the order
            ' RestoreReportChosen reads by position. ReportTagArray must hold at least as many
            ' items as ReportArray.
            For iIndex = 0 To ReportArray.Count - 1
                writer.WriteStartElement("Link" + CStr(iIndex + 1))
                writer.WriteString(ReportArray(iIndex).ToString)
                writer.WriteEndElement()

                writer.WriteStartElement("LinkTag" + CStr(iIndex + 1) + "")
                writer.WriteString(ReportTagArray(iIndex).ToString)
                writer.WriteEndElement()
            Next
            ' Write the end tag for the element.
            writer.WriteEndElement()

            ' Finish the document.
            writer.WriteEndDocument()
            writer.Flush()
            writer.Close()
            writer = Nothing
        Catch ex As Exception
            ' Report Chose Applied to failed. And show message to user.
            XtraMessageBox.Show(My.Resources.Resources.Msg_GENERAL_UNABLE_SAVE_LAYOUT, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            SaveReportChosen = False
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Returns the box unchanged for 0. Otherwise it colours the first occurrence of the number's
    ''' decimal text red; for 12 in Qty 12 of 120, characters 4 and 5 turn red. The text must
    ''' contain that number, because IndexOf returns -1 otherwise and Select rejects a negative
    ''' start.
    ''' </summary>
    Public Function ChangeForeColorForNumber(ByRef RichTextBox As RichTextBox, ByRef number As Integer) As RichTextBox
        If number = 0 Then
            Return RichTextBox
        End If

        Dim iNoOfChars As Integer
        iNoOfChars = RichTextBox.Text.Length

        Dim iLoop As Integer
        For iLoop = 0 To iNoOfChars - 1

            RichTextBox.Select(RichTextBox.Text.IndexOf(number.ToString), number.ToString.Length)
            RichTextBox.SelectionColor = Color.Red
        Next
        Return RichTextBox
    End Function

#End Region


End Class

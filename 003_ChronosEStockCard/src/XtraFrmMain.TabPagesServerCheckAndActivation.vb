' Provides part of the main form's behaviour: choosing which menu tabs to open or close for the
' configured package module, a few navigation links and print-option checkboxes, a background loop
' that pings the database server, and the activation and trial-extension buttons. The server check
' runs on bgServerCon. DoWork reports 100 when a ping succeeds and 0 when it fails, and
' ProgressChanged turns that into f.ServerConnectionLost and a reconnect dialog. The activation
' handlers read My.Settings.package_module and the license objects held on f.
Imports DevExpress.XtraBars
Imports System.Threading
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports DevExpress.Utils
Imports Chronos.EStockCard.Licensing

Partial Class XtraFrmMain
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Members have no explicit values, so each value is its position: ViewSalesQuote is 0 and
    ''' ViewCashSales is 9. Inserting or reordering members shifts every value after that point.
    ''' </summary>
    Public Enum SalesModule
        ViewSalesQuote
        ViewSalesOrder
        ViewSalesPicking
        ViewSalesPackList
        ViewSalesShipping
        ViewSalesDeliveryOrder
        ViewSalesInvoice
        ViewSalesReturn
        ViewSalesReceivePay
        ViewCashSales
    End Enum

    Public Enum PurchaseModule
        ViewPurchaseOrder
        ViewGoodsReceiving
        ViewPurchasePayment
        ViewPurchaseBill
        ViewGoodsReturn
    End Enum

    ''' <summary>
    ''' Values follow declaration order, from InventorySummaryByQty = 0 upward, so a new report name
    ''' is safest appended at the end.
    ''' </summary>
    Public Enum eReportName
        InventorySummaryByQty
        InventoryDetailsByItem
        InventoryDetailsByLoc
        InventoryAgingByQty
        InventoryAgingByCost
        InventoryHolding
        InventoryMonthEnd
        InventoryDaily
        InventoryDailyStock
        SRSummaryByTxn
        SRSummaryByItem
        SRDetails
        ShelfLifeMonitor
        CycleCountStatisticByItem
        CycleCountStatisticByTxn
        CycleCountStatisticBySum
        InvenAdjSumm
        InvenReorderAdvice
        AlertStatistic
        RCItemMaster
        RCItemUOM
        RCItemGroup
        RCItemAlternate
        RCSupplierMaster
        RCSupplierItem
        RCItemSuppliers
        RCCustomerMaster
        RCCustomerItem
        RCCustomerSummary
        RCCustomerDetails
        RCSalespersonSummary
        RCItemSummary
        RCQuotationSummary
        RCProfitCustSummary
        RCProfitCustDetail
        RCProfitSalesperson
        RCPackingSummary
        RCShippingSummary
        RCDOSummary
        RCInvSummary
        RCCustPaymentSummary
        RCPurchaseBySuppSummary
        RCPurchaseByItemSummary
        RCPOSummary
        RCGRSummary
        RCSuppPaySummary
        RCGRejectSummary
        RCPurchasePriceHist
        RCSalesPriceHist
        RCCustPaymentDetails
        RCSalesTaxSummary
        RCSalesReturnSummary
        RCLocationMaster
        RCItemFixedLoc
        RCTxnTypeFrequency
        RCItemProfitabilityDetail
        RCItemProfitabilitySummary
        OTStockCard
        OTGoodsMovement
        OTHitRankItem
        OTHitRankLoc
        OTHitRankItemToLoc
        OTHitRankLocToItem
        AlertDetail
        PMSalesOrderSummary
        PMPickingSummary
        PMPickingDetails
        PMInvoiceAndDOSummary
        STransSummary
        SSTransDetail
    End Enum

    ''' <summary>
    ''' The Select Case compares the whole package_module string. The combined case only matches the
    ''' exact comma-joined text, for example OM then RT, and a value with no matching case leaves
    ''' the tabs as they are. Within each branch, only the first expanded nav group, in the order
    ''' checked, gets its menu opened. The single-module branches close the tabs of modules outside
    ''' that package, while the combined branch closes none.
    ''' </summary>
    Public Sub ControlWhichTabPagesToShow()
        Select Case My.Settings.package_module
            Case Policy.PO
                If NavBarGroupOperation.Expanded Then
                    CallOperationMenu(Me.UserCtrlOperationMenu, Me.tpOperationMenu)
                End If
                Me.CloseTabPage(Me.tpSalesMenu)
                Me.CloseTabPage(Me.tpPurchaseMenu)
            Case Policy.OM
                If NavBarGroupSales.Expanded Then
                    CallSalesMenu(Me.UserCtrlSalesMenu, Me.tpSalesMenu)
                ElseIf NavBarGroupPurchasing.Expanded Then
                    CallPurchaseMenu(Me.UserCtrlPurchaseMenu, Me.tpPurchaseMenu)
                End If
                Me.CloseTabPage(Me.tpOperationMenu)
            Case Policy.RT
                Me.CloseTabPage(Me.tpSalesMenu)
                Me.CloseTabPage(Me.tpPurchaseMenu)
                Me.CloseTabPage(Me.tpOperationMenu)
            Case Policy.OM + "," + Policy.RT
                If NavBarGroupSales.Expanded Then
                    CallSalesMenu(Me.UserCtrlSalesMenu, Me.tpSalesMenu)
                ElseIf NavBarGroupPurchasing.Expanded Then
                    CallPurchaseMenu(Me.UserCtrlPurchaseMenu, Me.tpPurchaseMenu)
                ElseIf NavBarGroupOperation.Expanded Then
                    CallOperationMenu(Me.UserCtrlOperationMenu, Me.tpOperationMenu)
                ElseIf NavBarGroupReport.Expanded Then
                    If My.Settings.package_module <> "PM" Then
                        CallMenuReportToTab("RCRpt", "", "RCRptPageMain", False, False, "", True)
                    Else
                        CallMenuReportToTab("OTRPT", "", "OTRptPageMain", False, False, "", True)
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Tp is selected first so that it is the SelectedTabPage when the close-button handler runs
    ''' with Nothing event args. A Nothing page is ignored, and Tp itself is never reassigned
    ''' despite ByRef.
    ''' </summary>
    Public Sub CloseTabPage(ByRef Tp As DevExpress.XtraTab.XtraTabPage)
        If Tp IsNot Nothing Then
            XtraTabControlMain.SelectedTabPage = Tp
            XtraTabControlMain_CloseButtonClick(Me, Nothing)
        End If
    End Sub

    Private Sub AppNav_nvInstallSampleDatabase(sender As Object, e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles nvInstallSampleDatabase.LinkClicked
        ' The dialog is modal, so it is disposed only after the user closes it.
        Dim frmSample As New XtraFrmSampleDatabaseContainer
        frmSample.StartPosition = FormStartPosition.CenterScreen
        frmSample.WindowState = FormWindowState.Normal
        frmSample.ShowDialog()
        frmSample.Dispose()
        frmSample = Nothing
    End Sub

    ''' <summary>
    ''' This handler and chkPrintAll's make the two options mutually exclusive, though both may be
    ''' unchecked. Clearing the other box raises its handler, but that handler acts only on Checked
    ''' = True, so the two handlers do not loop.
    ''' </summary>
    Private Sub chkPrintDetail_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkPrintDetail.CheckedChanged
        If Me.chkPrintDetail.Checked = True Then
            Me.chkPrintAll.Checked = False
        End If
    End Sub

    Private Sub chkPrintAll_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkPrintAll.CheckedChanged
        If Me.chkPrintAll.Checked = True Then
            Me.chkPrintDetail.Checked = False
        End If
    End Sub

    Private Sub AppNav_nvKnowledgeBase(sender As Object, e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles nvKnowledgeBase.LinkClicked
        If Utils.IsInternetConnectionAvailable() Then
            Dim strURL As String = String.Empty
            ' An unrecognised package_module leaves strURL empty, so nothing opens and no message
            ' appears.
            Select Case My.Settings.package_module
                Case "PM"
                    strURL = "http://www.stockvendor.example/project-management-software"
                Case "RT"
                    strURL = "http://www.stockvendor.example/retail-link-software"
                Case "OT"
                    strURL = "http://www.stockvendor.example/cost-tracking-software"
                Case "OM"
                    strURL = "http://www.stockvendor.example/inventory-control-software"
            End Select
            If strURL.Trim <> String.Empty Then
                Process.Start(strURL)
            End If
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, "No Internet connection is available at the moment.", My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub bgServerCon_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgServerCon.DoWork
        ' NOTE: The check runs periodically until the form is terminated by users.

        For i As Integer = 0 To 1 Step 0
            Dim SvrNames() As String
            ' Only the host part before the backslash or comma is checked. The instance name or
            ' port after it is ignored, so "HOST\SQLEXPRESS" and "HOST,1433" ping HOST.
            SvrNames = f.DBConnection.SQLServerName.Split("\"c, ","c)
            ' The exact text "(local)" is mapped to ".", so the local-machine test below catches
            ' it through the "." comparison.
            If SvrNames(0) = "(local)" Then
                SvrNames(0) = "."
            End If
            ' A server on this machine is never pinged and never reported, so ServerConnectionLost keeps
            ' whatever value it last had.
            If SvrNames(0).ToUpper().Trim = "." _
            Or SvrNames(0) = "(local)" _
            Or SvrNames(0) = "(Local)" _
            Or SvrNames(0).ToUpper().Trim = My.Computer.Name.ToUpper().Trim Then
            Else
                Try
                    'check connection to the server
                    If (My.Computer.Network.Ping(SvrNames(0), 1000)) Then
                        Me.bgServerCon.ReportProgress(100)
                    Else
                        Me.bgServerCon.ReportProgress(0)
                    End If
                Catch ex As Exception
                    Me.bgServerCon.ReportProgress(0)
                End Try
            End If
            Threading.Thread.Sleep(1000)
        Next
    End Sub

    ''' <summary>
    ''' ProgressChanged is raised on the form's thread. While the modal reconnect dialog is open,
    ''' further reports can re-enter here. The Nothing check stops a second dialog from stacking,
    ''' and a 100 report still clears the flag. Only the first 0 report sets ServerConnectionLost to
    ''' True, and only after its dialog is dismissed.
    ''' </summary>
    Private Sub bgServerCon_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgServerCon.ProgressChanged
        If e.ProgressPercentage = 0 Then
            If Me.reconnectDialog Is Nothing Then
                Me.reconnectDialog = New XtraFrmReconnect
                Me.reconnectDialog.ShowDialog()
                Me.reconnectDialog.Dispose()
                Me.reconnectDialog = Nothing
            End If
            f.ServerConnectionLost = True
        ElseIf e.ProgressPercentage = 100 Then
            f.ServerConnectionLost = False
        End If
    End Sub

    ''' <summary>
    ''' The DoWork loop never returns on its own, so this empty handler is reached only if DoWork
    ''' ends by an exception.
    ''' </summary>
    Private Sub bgServerCon_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgServerCon.RunWorkerCompleted
    End Sub

    Public Sub StartBackgroundThread()
        ' An existing instance is reused, so repeated calls call Start on the same object. Only
        ' StopBackgroundThread clears it, so a later start builds a new one.
        If backgroundThread Is Nothing Then
            backgroundThread = New clsXtraFrmMainThread(Me)
        End If
        backgroundThread.Start()
    End Sub

    Public Sub StopBackgroundThread()
        If backgroundThread IsNot Nothing Then
            backgroundThread.Stop()
            backgroundThread = Nothing
        End If
    End Sub

    Private Sub btnActivate_Click(sender As Object, e As System.EventArgs) Handles btnActivate.Click
        ' ActivateModule must be set before DONewActivation, because the edition control built on
        ' success reads that same value.
        Activation.ActivateModule = My.Settings.package_module

        Activation.DONewActivation()
        If Activation.ActivatedSuccess = True Then
            ' On success, the edition limits are rebuilt for the activated module and read again.
            ' The skin is then reapplied, and the main form reloads.
            f.fj = New ProductEditionLimitControl(Activation.ActivateModule)
            f.fj.ReadValueAfterLoginForms()

            Dim frmmain As DevExpress.XtraEditors.XtraForm = Me
            Common.ApplyDefaultSkin(frmmain)

            g_MainForm.ReloadAfterActivation()
        End If
    End Sub

    Private Sub btnBuy_Click(sender As Object, e As System.EventArgs) Handles btnBuy.Click
        Process.Start(f.vFD4FENqA1)
    End Sub

    Private Sub btnExtendTrial_Click(sender As Object, e As System.EventArgs) Handles btnExtendTrial.Click
        Dim dto As DataSet

        Dim objLic As clsLicenseManager = Activation.GetLicenseManager(f.UUDD7QHIKH, f.kUIDYD0SIF)
        ' A Date compared with Nothing is compared with its default value. Any other ExtendDate2
        ' means the trial was already extended once, so the extension is refused.
        If objLic.ReadTrialLicenseFile Then
            Dim ExtendDate As Date = objLic.ExtendDate2
            If ExtendDate <> Nothing Then
                DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, "Trial Version cannot be used again. Please activate your license key to continue.")
                Exit Sub
            End If
        End If

        Dim frm As New XtraFrmMiniCompanyProfile
        frm.TableMode = "Company Profile"
        frm.btnCreate.Text = "&Apply"

        dto = Common.LookupCompanyProfile(f.DBConnection, f.CompanyID)
        ' The profile form is given the existing company data only when the lookup returned at
        ' least one row. Otherwise it opens without OriginalDs.
        If dto IsNot Nothing AndAlso dto.Tables.Count > 0 AndAlso dto.Tables(0).Rows.Count > 0 Then
            frm.OriginalDs = dto
        End If

        frm.StartPosition = FormStartPosition.CenterScreen
        frm.AllowTransparency = False
        frm.ShowDialog()

        Dim objLicMgr As clsLicenseManager = f.Z1t4dLcctf
        ' Success depends only on the profile dialog not being canceled. On success, the main form
        ' closes so the user can restart the software.
        If frm.Canceled = False Then
            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, "Activation is successful. Restart to Start using the Software." & vbCrLf & "Thank you for your patience.", "Activated Successfully", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, "Extended Unsuccessfully. Activation is not completed. ", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

End Class

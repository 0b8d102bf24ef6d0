' What the tab close handler (XtraFrmMain.CloseButtonClick) names: the signed-in user and company the saved
' layouts are filed under (the company ID, as the screens' restores read them), the layout keys of
' each screen, the save steps (UserLayoutFile), and the pages and screens it checks. Pages and
' screens the window never opens here stay Nothing, so their branches are not taken.
Partial Public Class XtraFrmMain

    ''' <summary>
    ''' Reads g_CurrentUser on every access instead of storing it, so the close handler always sees
    ''' the user who is signed in when a tab closes, even after a new sign-in.
    ''' </summary>
    Private ReadOnly Property _siaUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    ''' <summary>
    ''' Converts g_CompanyID with CStr on every read, so saved layouts are filed under the current
    ''' company's ID as text. A company change takes effect for the next save without any reset
    ''' here.
    ''' </summary>
    Private ReadOnly Property cToolStdName As String
        Get
            Return CStr(g_CompanyID)
        End Get
    End Property

    ''' <summary>The window whose report column chooser is closed with the alert detail page.</summary>
    Private ReadOnly Property gmodule As XtraFrmMain
        Get
            ' Returns the form itself, so code written against gmodule acts on this window and not
            ' on a separate module object.
            Return Me
        End Get
    End Property

    ''' <summary>Closes the column chooser of the alert detail report's grids.</summary>
    Private Sub CloseReportColumnChooser()
        ' Without this guard, the two grid calls below would fail when the alert detail control
        ' was never created.
        If ctrlAlertDetail Is Nothing Then Exit Sub
        ' DestroyCustomization closes a grid's open column chooser. Both grids are closed, so a
        ' chooser is not left behind once their page is gone.
        ctrlAlertDetail.gvInv.DestroyCustomization()
        ctrlAlertDetail.gvShelfLife.DestroyCustomization()
    End Sub

    ''' <summary>
    ''' Each of the five save wrappers passes its arguments unchanged to UserLayoutFile.Save. Their
    ''' names only record the kind of object being saved, and choosing one over another does not
    ''' change the result.
    ''' </summary>
    Private Sub SaveColumnInGridView(ByVal view As Object, ByVal key As String, ByVal userID As Object, ByVal product As String)
        UserLayoutFile.Save(view, key, userID, product)
    End Sub

    ''' <summary>
    ''' Takes the same arguments and has the same effect as SaveColumnInGridView. A banded view goes
    ''' through the same UserLayoutFile.Save call.
    ''' </summary>
    Private Sub SaveColumnInBandedGridView(ByVal view As Object, ByVal key As String, ByVal userID As Object, ByVal product As String)
        UserLayoutFile.Save(view, key, userID, product)
    End Sub

    Private Sub SaveLayoutControl(ByVal layout As Object, ByVal key As String, ByVal userID As Object, ByVal product As String)
        UserLayoutFile.Save(layout, key, userID, product)
    End Sub

    Private Sub SaveDockLayout(ByVal panel As Object, ByVal key As String, ByVal userID As Object, ByVal product As String)
        UserLayoutFile.Save(panel, key, userID, product)
    End Sub

    Private Sub SaveDockPanelLayout(ByVal panel As Object, ByVal key As String, ByVal userID As Object, ByVal product As String)
        UserLayoutFile.Save(panel, key, userID, product)
    End Sub

    ' Layout keys and the report tab captions the report panel is kept for. A screen's lycMain is
    ' saved under the key its Load restores it from (UserLayoutFile, the same company); the quote,
    ' cash sale, purchase order and goods return screens restore theirs under a hidden, role or
    ' blank key, so theirs keep their own names.
    Private Const cCategory As String = "cCategory"
    Private Const cCtrlFrmCashSales As String = "cCtrlFrmCashSales"
    ''' <summary>
    ''' The value, not the constant's name, is the storage key. Editing a value such as this one
    ''' means layouts saved under the old text are no longer found by the screen's restore.
    ''' </summary>
    Private Const cCtrlFrmGoodsReceiving As String = "XtraFrmGoodsReceiving_IN_L_GRIL"
    Private Const cCtrlFrmGoodsReturn As String = "cCtrlFrmGoodsReturn"
    Private Const cCtrlFrmPurchaseBill As String = "PurchaseTransactionlycMainXtraFrmPurchaseBill"
    Private Const cCtrlFrmPurchaseOrder As String = "cCtrlFrmPurchaseOrder"
    Private Const cCtrlFrmPurchasePayment As String = "PurchasePaymentHeader"
    Private Const cCtrlFrmSalesDeliveryOrder As String = "SalesDeliveryOrder.Main"
    Private Const cCtrlFrmSalesInvoice As String = "XtraFrmInvoiceNo.Main"
    Private Const cCtrlFrmSalesOrder As String = "XtraFrmNewSalesOrder_lycMain"
    Private Const cCtrlFrmSalesPackList As String = "XtraFrmPackList.Main"
    Private Const cCtrlFrmSalesPicking As String = "XtraFrmNewPickingList_lycMain"
    ''' <summary>
    ''' Here the value is the constant's own name, because this screen restores under a different
    ''' key. Saving under this name keeps its file apart from the one its Load reads.
    ''' </summary>
    Private Const cCtrlFrmSalesQuote As String = "cCtrlFrmSalesQuote"
    Private Const cCtrlFrmSalesReceivePay As String = "SalesReceivePayment"
    Private Const cCtrlFrmSalesReturn As String = "XtraFrmSalesReturn.Main"
    Private Const cCtrlFrmSalesShipping As String = "XtraFrmShipList.Module6.Transaction.SalesOrder.Shipping"
    Private Const cFrmOperationalAlertMessage As String = "cFrmOperationalAlertMessage"
    Private Const cFrmStockRelease As String = "cFrmStockRelease"
    Private Const cFrmStockReserve As String = "cFrmStockReserve"
    Private Const cFrmStockTakeAdjustment As String = "cFrmStockTakeAdjustment"
    Private Const cGroup As String = "cGroup"
    Private Const cModInventoryRelease As String = "cModInventoryRelease"
    Private Const cModInventoryReserve As String = "cModInventoryReserve"
    Private Const cModPacking As String = "cModPacking"
    Private Const cModulePurchase As String = "cModulePurchase"
    Private Const cModuleSales As String = "cModuleSales"
    Private Const cPackagingLock As String = "cPackagingLock"
    Private Const cPackagingRetrieve As String = "cPackagingRetrieve"
    Private Const cPackagingStorage As String = "cPackagingStorage"
    Private Const cPackagingUnlock As String = "cPackagingUnlock"
    Private Const cPalmStorage_Properties_ReportInfo As String = "cPalmStorage_Properties_ReportInfo"
    Private Const cReportTabName_CustomReport As String = "cReportTabName_CustomReport"

    ' Pages and screens.
    Private XtraTabPageAdministration As DevExpress.XtraTab.XtraTabPage
    ''' <summary>
    ''' Page fields start as Nothing. Only a page that has been assigned reaches the close steps,
    ''' because CloseTabPage skips Nothing.
    ''' </summary>
    Private XtraTabPageAlertDetail As DevExpress.XtraTab.XtraTabPage
    Private XtraTabPageCtrlGCSalesCategory As DevExpress.XtraTab.XtraTabPage
    Private XtraTabPageCtrlGCSalesGroup As DevExpress.XtraTab.XtraTabPage
    Private XtraTabPageCtrlGV As DevExpress.XtraTab.XtraTabPage
    Private XtraTabPageCtrlGVAlertDetail As DevExpress.XtraTab.XtraTabPage
    Private XtraTabPageCtrlGVCustomerPurchasedItem As DevExpress.XtraTab.XtraTabPage
    Private XtraTabPageCtrlGVFE As DevExpress.XtraTab.XtraTabPage
    Private XtraTabPageCtrlGVInv As DevExpress.XtraTab.XtraTabPage
    Private XtraTabPageCtrlGVInvoice As DevExpress.XtraTab.XtraTabPage
    Private XtraTabPageCtrlGVPLoan As DevExpress.XtraTab.XtraTabPage
    Private XtraTabPageCtrlGVPackStock As DevExpress.XtraTab.XtraTabPage
    Private XtraTabPageCtrlGVPurchase As DevExpress.XtraTab.XtraTabPage
    Private XtraTabPageCtrlGVSales As DevExpress.XtraTab.XtraTabPage
    Private XtraTabPageCtrlGVSalesQuot As DevExpress.XtraTab.XtraTabPage
    Private XtraTabPageCtrlGVServiceHistory As DevExpress.XtraTab.XtraTabPage
    Private XtraTabPageCtrlGVServiceHistoryDetail As DevExpress.XtraTab.XtraTabPage
    Private XtraTabPageCtrlGVServiceInfo As DevExpress.XtraTab.XtraTabPage
    Private XtraTabPageCtrlGVServiceInfoBlank As DevExpress.XtraTab.XtraTabPage
    Private XtraTabPageCtrlGVServiceWarranty As DevExpress.XtraTab.XtraTabPage
    Private XtraTabPageCtrlStockUsage As DevExpress.XtraTab.XtraTabPage
    Private XtraTabPageMenu As DevExpress.XtraTab.XtraTabPage
    Private XtraTabPageMenuScreen As DevExpress.XtraTab.XtraTabPage
    Private XtraTabPageORAdministrator As DevExpress.XtraTab.XtraTabPage
    Private XtraTabPageOnlineSvr As DevExpress.XtraTab.XtraTabPage
    Private XtraTabPagePropertiesViewer As DevExpress.XtraTab.XtraTabPage
    Private XtraTabPagePurchaseMenu As DevExpress.XtraTab.XtraTabPage
    Private XtraTabPageReportDesignerCenter As DevExpress.XtraTab.XtraTabPage
    Private XtraTabPageSalesMenu As DevExpress.XtraTab.XtraTabPage
    Private XtraTabPageSmartMenu As DevExpress.XtraTab.XtraTabPage
    Private XtraTabPageToolForm1 As DevExpress.XtraTab.XtraTabPage
    Private XtraTabPageToolForm2 As DevExpress.XtraTab.XtraTabPage
    Private XtraTabPageUserReportDesign As DevExpress.XtraTab.XtraTabPage
    ''' <summary>
    ''' The screens are held as Object, which matches the Object parameters of the save wrappers, so
    ''' any of them can be passed in whatever its control type.
    ''' </summary>
    Private OnLineDesignCenter As Object
    Private ReportDesigner As Object
    Private UserCtrlDbAdmin As Object
    Private UserCtrlGVServiceInfoBlank As Object
    Private UserCtrlSmartMenu As Object
    Private XtraUserCtrlAdmin As Object
    Private XtraUserCtrlGC_SalesCategory As Object
    Private XtraUserCtrlGC_SalesGroup As Object
    Private XtraUserCtrlGVCustomerPurchasedItem As Object
    Private XtraUserCtrlGVDetail As Object
    Private XtraUserCtrlGVFE As Object
    Private XtraUserCtrlGVInv As Object
    Private XtraUserCtrlGVInvoice As Object
    Private XtraUserCtrlGVMain As Object
    Private XtraUserCtrlGVPLoan As Object
    Private XtraUserCtrlGVPackStock As Object
    Private XtraUserCtrlGVPurchase As Object
    Private XtraUserCtrlGVSales As Object
    Private XtraUserCtrlGVSalesQuot As Object
    Private XtraUserCtrlGVServiceHistory As Object
    Private XtraUserCtrlGVServiceHistoryDetail As Object
    Private XtraUserCtrlGVServiceInfo As Object
    Private XtraUserCtrlGVServiceWarranty As Object
    ''' <summary>
    ''' The menu screen is saved and checked in the same way as the grid screens above it. A screen
    ''' that was never opened here stays Nothing and is skipped.
    ''' </summary>
    Private XtraUserCtrlMenuMain As Object
    Private frmPropertiesViewer As Object
    Private frmStockUsage As Object
    Private frmToolForm1 As Object
    ''' <summary>
    ''' As with the page fields, these tool forms remain Nothing unless the window opens them, so
    ''' their branches are not taken in the close handler.
    ''' </summary>
    Private frmToolForm2 As Object

End Class

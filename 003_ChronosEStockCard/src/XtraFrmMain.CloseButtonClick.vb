' Closes the page of the main tab control that is selected when its close button is clicked, after
' first storing that page's per-user screen layout. A single handler compares the selected page
' with each known page field in turn, and the first match decides what happens. That branch
' chooses which grid columns, layout controls and dock panels are saved, and whether the hosted
' control is disposed at once or its form is asked to close first. Layouts are saved under the
' current user's ID together with cToolStdName. Once the page is gone, the report control panel is
' shown or hidden to suit whichever page is now selected.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraPivotGrid
Imports Microsoft.VisualBasic.FileIO
Imports DevExpress.Data
Imports DevExpress.Utils
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraCharts
Imports DevExpress.XtraPivotGrid.Customization
Imports clsDataHelper


Partial Public Class XtraFrmMain
    Inherits XtraForm

#Region "TabControl Button Events"
    ''' <summary>
    ''' Handles CloseButtonClick on XtraTabControlMain and acts only on the page in SelectedTabPage.
    ''' The event arguments are not read here; sender and e are only passed on in one branch. Pages
    ''' are matched by reference with Is, and the ElseIf chain stops at the first match. A page
    ''' field that is Nothing therefore never matches the live selected page, and control falls
    ''' through to the next test.
    ''' </summary>
    Public Sub XtraTabControlMain_CloseButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XtraTabControlMain.CloseButtonClick
        ' Check whether Page is General Viewer
        With XtraTabControlMain
            ' Each test below reads .SelectedTabPage through the With block, and the chain is
            ' evaluated once, before any branch body runs. So when a branch removes the page and
            ' the selection moves elsewhere, no later test is run against the new selection.
            If .SelectedTabPage Is XtraTabPageCtrlGV Then

                ' The layout save is skipped when the control field is Nothing. The page removal
                ' below still runs either way, because it sits outside this If.
                If Not XtraUserCtrlGVMain Is Nothing Then
                    ' GridViewData and GridViewVoidItemList are each stored under the user ID and
                    ' cToolStdName, with an empty second argument. The same pair of calls repeats
                    ' in every general viewer branch further down.
                    Call SaveColumnInGridView(XtraUserCtrlGVMain.GridViewData, "", _siaUser.UserID, cToolStdName)
                    Call SaveColumnInGridView(XtraUserCtrlGVMain.GridViewVoidItemList, "", _siaUser.UserID, cToolStdName)
                End If

                ' Removal comes before disposal, so the tab control lets go of the page before its
                ' contents are torn down. After this line SelectedTabPage refers to some other
                ' page, so the closed page must be disposed through its own field, as done below,
                ' and not through SelectedTabPage.
                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage

                ' The control is disposed and its field cleared. The Is Nothing guard at the top
                ' of this branch depends on the field being cleared here, so that it does not test
                ' a disposed control the next time round.
                XtraUserCtrlGVMain.Dispose()                                                    'Release Object from Memory
                XtraUserCtrlGVMain = Nothing

                ' The page itself is disposed and cleared as well. A later open of the general
                ' viewer therefore needs both a new page and a new control.
                XtraTabPageCtrlGV.Dispose()
                XtraTabPageCtrlGV = Nothing

            ' The maintenance lists the settings tree and the nav bar open in the general viewer: the
            ' viewer is let go with its page, so its node opens it again.
            ElseIf .SelectedTabPage Is tbCustomer Then
                ' From here down to tbLocationMerge, every maintenance page takes the same short
                ' path: remove the page, dispose the hosted control and clear its field. None of
                ' these branches saves a layout. The page field is neither disposed nor cleared,
                ' so the same page object stays referenced after it leaves the tab control.
                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                ' Disposing a WinForms control also takes it out of its parent's Controls
                ' collection, so the kept tbCustomer page is left empty rather than holding a
                ' disposed control.
                frmUserCtrlCustomer.Dispose()
                frmUserCtrlCustomer = Nothing
            ' Each branch pairs a page field with a control field, here tbItemGroupMint with
            ' frmItemGroupMint. When renaming either one, keep the pair in step, otherwise closing
            ' one page would dispose another page's control.
            ElseIf .SelectedTabPage Is tbItemGroupMint Then
                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                frmItemGroupMint.Dispose()
                frmItemGroupMint = Nothing
            ElseIf .SelectedTabPage Is tbCtgrMaint Then
                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                frmCtrgMaintenance.Dispose()
                frmCtrgMaintenance = Nothing
            ' UOM and packing maintenance take the same remove, dispose and clear path as customer
            ' maintenance; their pages also stay referenced.
            ElseIf .SelectedTabPage Is tbUOMMaint Then
                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                frmUOMMaint.Dispose()
                frmUOMMaint = Nothing
            ElseIf .SelectedTabPage Is tbPackingMaintenance Then
                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                frmPackingMaintenance.Dispose()
                frmPackingMaintenance = Nothing
            ' The shipper page's control field is frmCtrlShipper, and the term page's is
            ' frmCtrlTerm; these are the names the pairing uses.
            ElseIf .SelectedTabPage Is tbShipperMint Then
                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                frmCtrlShipper.Dispose()
                frmCtrlShipper = Nothing
            ElseIf .SelectedTabPage Is tbOpTaskMaint Then
                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                frmOperationTaskMaint.Dispose()
                frmOperationTaskMaint = Nothing
            ElseIf .SelectedTabPage Is tbTerm Then
                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                frmCtrlTerm.Dispose()
                frmCtrlTerm = Nothing
            ' The control here is disposed without a Nothing check, so this branch expects ucCOG
            ' to exist whenever tbCUTOffListing is the selected page.
            ElseIf .SelectedTabPage Is tbCUTOffListing Then
                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                ucCOG.Dispose()
                ucCOG = Nothing
            ' The stock status and door pages follow the same path, each disposing and clearing
            ' only its own user control.
            ElseIf .SelectedTabPage Is tbStockStatus Then
                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                ucStockStatus.Dispose()
                ucStockStatus = Nothing
            ElseIf .SelectedTabPage Is tbDoor Then
                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                ucDoor.Dispose()
                ucDoor = Nothing
            ' The tag repack adjustment page hosts ucProduct. The page and control names differ,
            ' so any rename has to keep this pairing together.
            ElseIf .SelectedTabPage Is tbTagRepackAdjustment Then
                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                ucProduct.Dispose()
                ucProduct = Nothing
            ' Product pricing disposes ucItemPricing and leaves tbProductPricing referenced, like
            ' the other maintenance pages.
            ElseIf .SelectedTabPage Is tbProductPricing Then
                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                ucItemPricing.Dispose()
                ucItemPricing = Nothing
            ' ucLcoationMerge is used exactly as it is declared. As with the pages above, only the
            ' control is released here and the page object stays.
            ElseIf .SelectedTabPage Is tbLocationMerge Then
                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                ucLcoationMerge.Dispose()
                ucLcoationMerge = Nothing

            ' On the alert detail page, the report column chooser is closed first, while
            ' ctrlAlertDetail still exists. Only after that is the page removed and the control
            ' and page disposed and cleared.
            ElseIf .SelectedTabPage Is XtraTabPageAlertDetail Then
                gmodule.CloseReportColumnChooser()

                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                ctrlAlertDetail.Dispose()
                ctrlAlertDetail = Nothing
                XtraTabPageAlertDetail.Dispose()
                XtraTabPageAlertDetail = Nothing

            ' The month-end and stock-take report tabs let their report go with the page, so the
            ' report list opens them again.
            ElseIf .SelectedTabPage Is tpMonthEndReport Then
                ' The report tabs dispose only their report control. The page fields
                ' tpMonthEndReport and tpStockTakeReport are neither disposed nor cleared, which
                ' matches the maintenance pages rather than the menu pages.
                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                ctrlMonthEndReport.Dispose()
                ctrlMonthEndReport = Nothing
            ElseIf .SelectedTabPage Is tpStockTakeReport Then
                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                ctrlStockTakeReport.Dispose()
                ctrlStockTakeReport = Nothing

            ' The menu screen saves no layout. Both its hosted control and its page are disposed
            ' and set to Nothing, so reopening it needs both created again.
            ElseIf .SelectedTabPage Is XtraTabPageMenuScreen Then

                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                XtraUserCtrlMenuMain.Dispose()
                XtraUserCtrlMenuMain = Nothing
                XtraTabPageMenuScreen.Dispose()
                XtraTabPageMenuScreen = Nothing


            ' The administration page takes the same full teardown as the menu screen: no save,
            ' then control and page disposed and cleared.
            ElseIf .SelectedTabPage Is XtraTabPageAdministration Then

                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                XtraUserCtrlAdmin.Dispose()
                XtraUserCtrlAdmin = Nothing
                XtraTabPageAdministration.Dispose()
                XtraTabPageAdministration = Nothing

            ' On the storage page (TpIN), the custom layout control is saved under
            ' cPackagingStorage and the location result grid under cModPacking. All saving happens
            ' before removal, because the saves read controls that are disposed right after.
            ElseIf .SelectedTabPage Is TpIN Then
                If Not frmStorage Is Nothing Then
                    SaveLayoutControl(frmStorage.LayoutControlINCustom, cPackagingStorage, _siaUser.UserID, cToolStdName)


                    ' The result grid's columns are saved only when it holds rows. For example,
                    ' after a search that returned 0 rows, RowCount is 0, the save is skipped, and
                    ' whatever column layout was stored before is left unchanged.
                    If frmStorage.GridViewLocationResult.RowCount > 0 Then
                        SaveColumnInGridView(frmStorage.GridViewLocationResult, cModPacking, _siaUser.UserID, cToolStdName)
                    End If
                End If
                'Close TabPage
                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)

                ' After the page is removed, the storage control and TpIN are both disposed and
                ' set to Nothing, so the next open of this screen must build both again.
                frmStorage.Dispose()
                frmStorage = Nothing
                TpIN.Dispose()
                TpIN = Nothing

            ' The retrieve page (TpOUT) saves two layout controls under the same
            ' cPackagingRetrieve key, then the stock result grid under cModPacking. Unlike TpIN,
            ' there is no row-count check on that grid.
            ElseIf .SelectedTabPage Is TpOUT Then
                If Not frmOUTScreen Is Nothing Then
                    SaveLayoutControl(frmOUTScreen.LayoutControlOUTSearchInfo, cPackagingRetrieve, _siaUser.UserID, cToolStdName)
                    ' LayoutControlOUTCustom is saved with the same key as
                    ' LayoutControlOUTSearchInfo. Separating them is left to SaveLayoutControl,
                    ' which receives each control itself.
                    SaveLayoutControl(frmOUTScreen.LayoutControlOUTCustom, cPackagingRetrieve, _siaUser.UserID, cToolStdName)
                    SaveColumnInGridView(frmOUTScreen.GridViewStockResult, cModPacking, _siaUser.UserID, cToolStdName)
                End If

                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)
                frmOUTScreen.Dispose()
                frmOUTScreen = Nothing
                TpOUT.Dispose()
                TpOUT = Nothing

            ' The reserve page (TpLock) saves four things in order: the main layout control, the
            ' dock panel's layout control, the grid columns and the dock layout. All four come
            ' before removal and disposal.
            ElseIf .SelectedTabPage Is TpLock Then

                If Not frmStockReserve Is Nothing Then

                    SaveLayoutControl(frmStockReserve.lycMain, cPackagingLock, _siaUser.UserID, cToolStdName)

                    ' lycDockPanel1 is saved under cFrmStockReserve, not cPackagingLock. The two
                    ' layout controls of this screen therefore go under different keys.
                    SaveLayoutControl(frmStockReserve.lycDockPanel1, cFrmStockReserve, _siaUser.UserID, cToolStdName)

                    SaveColumnInGridView(frmStockReserve.gv, cModInventoryReserve, _siaUser.UserID, cToolStdName)

                    ' SaveDockLayout is keyed by the form's Name instead of a constant. Renaming
                    ' the control therefore changes the key its dock layout is saved under.
                    SaveDockLayout(frmStockReserve.dpnlReserve, frmStockReserve.Name, _siaUser.UserID, cToolStdName)

                End If

                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)
                frmStockReserve.Dispose()
                frmStockReserve = Nothing
                TpLock.Dispose()
                TpLock = Nothing

            ' The release page (TpUnlock) follows the TpLock branch, using the release form's
            ' controls and its own keys cPackagingUnlock, cFrmStockRelease and
            ' cModInventoryRelease.
            ElseIf .SelectedTabPage Is TpUnlock Then


                If Not frmStockRelease Is Nothing Then
                    SaveLayoutControl(frmStockRelease.lycMain, cPackagingUnlock, _siaUser.UserID, cToolStdName)
                    SaveLayoutControl(frmStockRelease.lycRDockPanel, cFrmStockRelease, _siaUser.UserID, cToolStdName)

                    SaveColumnInGridView(frmStockRelease.gv, cModInventoryRelease, _siaUser.UserID, cToolStdName)

                    ' The dock layout is again keyed by the form's Name, as for the reserve page.
                    SaveDockLayout(frmStockRelease.dpnlRelease, frmStockRelease.Name, _siaUser.UserID, cToolStdName)


                End If


                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)
                frmStockRelease.Dispose()
                frmStockRelease = Nothing
                TpUnlock.Dispose()
                TpUnlock = Nothing

            ' The stock take grid is a banded view, so it goes through SaveColumnInBandedGridView
            ' instead of SaveColumnInGridView. The layout is saved before Close is attempted, so
            ' it is stored even if the close is then cancelled.
            ElseIf .SelectedTabPage Is TpStockTake Then
                If Not frmStockTakeAdjustment Is Nothing Then
                    SaveColumnInBandedGridView(frmStockTakeAdjustment.gvStockTake, cFrmStockTakeAdjustment, _siaUser.UserID, cToolStdName)
                    SaveLayoutControl(frmStockTakeAdjustment.LayoutControl1, cFrmStockTakeAdjustment, _siaUser.UserID, cToolStdName)
                    SaveDockLayout(frmStockTakeAdjustment.DockPanel1, frmStockTakeAdjustment.Name, _siaUser.UserID, cToolStdName)
                End If

                ' Here the hosted form is closed instead of disposed directly. The tab is removed
                ' only if the form reports IsDisposed afterwards. If its closing is cancelled,
                ' IsDisposed stays False, and the field, the page and the tab all stay as they
                ' were.
                frmStockTakeAdjustment.Close()
                If frmStockTakeAdjustment.IsDisposed Then
                    frmStockTakeAdjustment = Nothing
                    XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)

                    ' TpStockTake is disposed and cleared through its field after removal, only in
                    ' the case where the form has already gone.
                    TpStockTake.Dispose()
                    TpStockTake = Nothing
                End If

            ElseIf .SelectedTabPage Is TpStockEdit Then
                ' The stock edit page saves no layout. It uses the same close-then-check sequence
                ' as stock take and disposes its page only when the form is disposed.
                frmStockEdit.Close()
                If frmStockEdit.IsDisposed Then
                    frmStockEdit = Nothing
                    XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)
                    TpStockEdit.Dispose()
                    TpStockEdit = Nothing
                End If

            ElseIf .SelectedTabPage Is tbUserManager Then
                ' The user manager's FormClosed lets frmUserManager go; a close it cancels keeps the tab.
                frmUserManager.Close()
                ' Every other close-then-check branch tests IsDisposed, but this one tests the
                ' field for Nothing. Its result therefore depends entirely on that field being
                ' cleared during Close.
                If frmUserManager Is Nothing Then
                    XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)
                    tbUserManager.Dispose()
                    tbUserManager = Nothing
                End If

            ' The PDA center and stock transfer pages use the close-then-check sequence. Each page
            ' is disposed and cleared only when its form ends up disposed.
            ElseIf .SelectedTabPage Is TpPDACenter Then
                frmPDACenter.Close()
                If frmPDACenter.IsDisposed Then
                    frmPDACenter = Nothing
                    XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)
                    TpPDACenter.Dispose()
                    TpPDACenter = Nothing
                End If

            ElseIf .SelectedTabPage Is TpStockTansfer Then
                ' If the stock transfer form refuses to close, nothing in this branch changes: the
                ' tab and the form field both remain.
                frmStockTransfer.Close()
                If frmStockTransfer.IsDisposed Then
                    frmStockTransfer = Nothing
                    XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                    TpStockTansfer.Dispose()
                    TpStockTansfer = Nothing
                End If

            ' The alert message viewer saves each of its three grids only while that grid's own
            ' inner tab page is not disposed, so a grid whose inner page was already closed is
            ' skipped. All three grids and lycMain share the cFrmOperationalAlertMessage key.
            ElseIf .SelectedTabPage Is TpOpAlertMsgViewer Then

                If Not frmOpAlerMsgViewer Is Nothing Then
                    ' Reading IsDisposed stays valid on a disposed control, so this test can check
                    ' inner pages that have already been closed.
                    If frmOpAlerMsgViewer.XtraTabPage1.IsDisposed = False Then
                        SaveColumnInGridView(frmOpAlerMsgViewer.gvInv, cFrmOperationalAlertMessage, _siaUser.UserID, cToolStdName)
                    End If

                    If frmOpAlerMsgViewer.XtraTabPage2.IsDisposed = False Then
                        SaveColumnInGridView(frmOpAlerMsgViewer.gvShelfLife, cFrmOperationalAlertMessage, _siaUser.UserID, cToolStdName)
                    End If

                    If frmOpAlerMsgViewer.XtraTabPage3.IsDisposed = False Then
                        SaveColumnInGridView(frmOpAlerMsgViewer.gvItemReserve, cFrmOperationalAlertMessage, _siaUser.UserID, cToolStdName)
                    End If

                    ' lycMain is saved regardless of which inner pages still remain, as long as
                    ' the viewer field is set.
                    SaveLayoutControl(frmOpAlerMsgViewer.lycMain, cFrmOperationalAlertMessage, _siaUser.UserID, cToolStdName)
                End If

                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage

                ' This branch disposes the viewer directly rather than calling Close, then
                ' disposes and clears TpOpAlertMsgViewer as well.
                frmOpAlerMsgViewer.Dispose()                                                    'Release Object from Memory
                frmOpAlerMsgViewer = Nothing
                TpOpAlertMsgViewer.Dispose()
                TpOpAlertMsgViewer = Nothing


            ' The alert event settings page is closed through frmAlertModule. The page is removed,
            ' disposed and cleared only if that close leaves the form disposed.
            ElseIf .SelectedTabPage Is TpAlertEventSetting Then
                frmAlertModule.Close()
                If frmAlertModule.IsDisposed Then
                    frmAlertModule = Nothing
                    XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                    TpAlertEventSetting.Dispose()
                    TpAlertEventSetting = Nothing
                End If

            ' The sales category grid is saved under cCategory. There is no Nothing check on
            ' XtraUserCtrlGC_SalesCategory, so this branch expects the control to exist whenever
            ' its page is selected.
            ElseIf .SelectedTabPage Is XtraTabPageCtrlGCSalesCategory Then

                SaveColumnInGridView(XtraUserCtrlGC_SalesCategory.gv, cCategory, _siaUser.UserID, cToolStdName)

                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                XtraUserCtrlGC_SalesCategory.Dispose()
                XtraUserCtrlGC_SalesCategory = Nothing
                XtraTabPageCtrlGCSalesCategory.Dispose()
                XtraTabPageCtrlGCSalesCategory = Nothing

            ElseIf .SelectedTabPage Is XtraTabPageCtrlGCSalesGroup Then

                ' The sales group grid is saved under cGroup, followed by the same full teardown
                ' of control and page.
                SaveColumnInGridView(XtraUserCtrlGC_SalesGroup.gv, cGroup, _siaUser.UserID, cToolStdName)

                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                XtraUserCtrlGC_SalesGroup.Dispose()
                XtraUserCtrlGC_SalesGroup = Nothing
                XtraTabPageCtrlGCSalesGroup.Dispose()
                XtraTabPageCtrlGCSalesGroup = Nothing

            ' The alert detail grid viewer uses the same two-grid save and full teardown as the
            ' general viewer, on XtraUserCtrlGVDetail.
            ElseIf .SelectedTabPage Is XtraTabPageCtrlGVAlertDetail Then


                If Not XtraUserCtrlGVDetail Is Nothing Then
                    Call SaveColumnInGridView(XtraUserCtrlGVDetail.GridViewData, "", _siaUser.UserID, cToolStdName)
                    Call SaveColumnInGridView(XtraUserCtrlGVDetail.GridViewVoidItemList, "", _siaUser.UserID, cToolStdName)
                End If
                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage

                XtraUserCtrlGVDetail.Dispose()                                                  'Release Object from Memory
                XtraUserCtrlGVDetail = Nothing

                XtraTabPageCtrlGVAlertDetail.Dispose()
                XtraTabPageCtrlGVAlertDetail = Nothing

            ' The FE, sales, purchase, inventory and invoice viewers below each have their own
            ' control and page fields. Closing one of them leaves the others open and untouched.
            ElseIf .SelectedTabPage Is XtraTabPageCtrlGVFE Then

                If Not XtraUserCtrlGVFE Is Nothing Then
                    Call SaveColumnInGridView(XtraUserCtrlGVFE.GridViewData, "", _siaUser.UserID, cToolStdName)
                    Call SaveColumnInGridView(XtraUserCtrlGVFE.GridViewVoidItemList, "", _siaUser.UserID, cToolStdName)
                End If

                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage

                XtraUserCtrlGVFE.Dispose()                                                      'Release Object from Memory
                XtraUserCtrlGVFE = Nothing

                XtraTabPageCtrlGVFE.Dispose()
                XtraTabPageCtrlGVFE = Nothing

            ' Both grids are saved while XtraUserCtrlGVSales is alive. After removal, control and
            ' page are disposed and cleared.
            ElseIf .SelectedTabPage Is XtraTabPageCtrlGVSales Then

                If Not XtraUserCtrlGVSales Is Nothing Then
                    Call SaveColumnInGridView(XtraUserCtrlGVSales.GridViewData, "", _siaUser.UserID, cToolStdName)
                    Call SaveColumnInGridView(XtraUserCtrlGVSales.GridViewVoidItemList, "", _siaUser.UserID, cToolStdName)
                End If


                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage

                XtraUserCtrlGVSales.Dispose()
                XtraUserCtrlGVSales = Nothing

                XtraTabPageCtrlGVSales.Dispose()                                                'Release Object from Memory
                XtraTabPageCtrlGVSales = Nothing

            ' The purchase viewer repeats the general viewer pattern for XtraUserCtrlGVPurchase.
            ElseIf .SelectedTabPage Is XtraTabPageCtrlGVPurchase Then
                If Not XtraUserCtrlGVPurchase Is Nothing Then
                    Call SaveColumnInGridView(XtraUserCtrlGVPurchase.GridViewData, "", _siaUser.UserID, cToolStdName)
                    Call SaveColumnInGridView(XtraUserCtrlGVPurchase.GridViewVoidItemList, "", _siaUser.UserID, cToolStdName)
                End If


                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage

                XtraUserCtrlGVPurchase.Dispose()
                XtraUserCtrlGVPurchase = Nothing

                XtraTabPageCtrlGVPurchase.Dispose()                                                'Release Object from Memory
                XtraTabPageCtrlGVPurchase = Nothing

            ' The inventory viewer repeats the same save, remove and dispose order.
            ElseIf .SelectedTabPage Is XtraTabPageCtrlGVInv Then

                If Not XtraUserCtrlGVInv Is Nothing Then
                    Call SaveColumnInGridView(XtraUserCtrlGVInv.GridViewData, "", _siaUser.UserID, cToolStdName)
                    Call SaveColumnInGridView(XtraUserCtrlGVInv.GridViewVoidItemList, "", _siaUser.UserID, cToolStdName)
                End If


                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage

                XtraUserCtrlGVInv.Dispose()
                XtraUserCtrlGVInv = Nothing

                XtraTabPageCtrlGVInv.Dispose()                                                'Release Object from Memory
                XtraTabPageCtrlGVInv = Nothing

            ' The invoice viewer repeats the same save, remove and dispose order.
            ElseIf .SelectedTabPage Is XtraTabPageCtrlGVInvoice Then

                If Not XtraUserCtrlGVInvoice Is Nothing Then
                    Call SaveColumnInGridView(XtraUserCtrlGVInvoice.GridViewData, "", _siaUser.UserID, cToolStdName)
                    Call SaveColumnInGridView(XtraUserCtrlGVInvoice.GridViewVoidItemList, "", _siaUser.UserID, cToolStdName)
                End If


                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage

                XtraUserCtrlGVInvoice.Dispose()
                XtraUserCtrlGVInvoice = Nothing

                XtraTabPageCtrlGVInvoice.Dispose()                                                'Release Object from Memory
                XtraTabPageCtrlGVInvoice = Nothing

            ' The sales quotation viewer saves only GridViewData, with no GridViewVoidItemList
            ' call.
            ElseIf .SelectedTabPage Is XtraTabPageCtrlGVSalesQuot Then

                If Not XtraUserCtrlGVSalesQuot Is Nothing Then
                    Call SaveColumnInGridView(XtraUserCtrlGVSalesQuot.GridViewData, "", _siaUser.UserID, cToolStdName)
                End If


                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage

                XtraUserCtrlGVSalesQuot.Dispose()
                XtraUserCtrlGVSalesQuot = Nothing

                XtraTabPageCtrlGVSalesQuot.Dispose()                                                'Release Object from Memory
                XtraTabPageCtrlGVSalesQuot = Nothing

            ' The sales document pages from here to cash sales share one shape. The gv grid and
            ' GridViewTxnList are saved under cModuleSales, lycMain under the screen's own
            ' constant, and DockPanelLeft keyed by the control's Name. Then the control and page
            ' are disposed and cleared.
            ElseIf .SelectedTabPage Is TpSalesQuote Then

                If Not CtrlFrmSalesQuote Is Nothing Then
                    SaveColumnInGridView(CtrlFrmSalesQuote.gv, cModuleSales, _siaUser.UserID, cToolStdName)
                    SaveColumnInGridView(CtrlFrmSalesQuote.GridViewTxnList, cModuleSales, _siaUser.UserID, cToolStdName)
                    SaveLayoutControl(CtrlFrmSalesQuote.lycMain, cCtrlFrmSalesQuote, _siaUser.UserID, cToolStdName)
                    ' The dock layout key comes from CtrlFrmSalesQuote.Name, so renaming the
                    ' control changes where this layout is saved.
                    SaveDockLayout(CtrlFrmSalesQuote.DockPanelLeft, CtrlFrmSalesQuote.Name, _siaUser.UserID, cToolStdName)

                End If


                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage

                CtrlFrmSalesQuote.Dispose()
                CtrlFrmSalesQuote = Nothing

                TpSalesQuote.Dispose()                                                  'Release Object from Memory
                TpSalesQuote = Nothing

            ' The sales order page saves the same four items as the quote page, with
            ' cCtrlFrmSalesOrder for its layout control.
            ElseIf .SelectedTabPage Is TpSalesOrder Then
                If Not CtrlFrmSalesOrder Is Nothing Then
                    SaveColumnInGridView(CtrlFrmSalesOrder.gv, cModuleSales, _siaUser.UserID, cToolStdName)
                    SaveColumnInGridView(CtrlFrmSalesOrder.GridViewTxnList, cModuleSales, _siaUser.UserID, cToolStdName)
                    SaveLayoutControl(CtrlFrmSalesOrder.lycMain, cCtrlFrmSalesOrder, _siaUser.UserID, cToolStdName)
                    SaveDockLayout(CtrlFrmSalesOrder.DockPanelLeft, CtrlFrmSalesOrder.Name, _siaUser.UserID, cToolStdName)

                End If


                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage

                CtrlFrmSalesOrder.Dispose()
                CtrlFrmSalesOrder = Nothing

                TpSalesOrder.Dispose()                                                  'Release Object from Memory
                TpSalesOrder = Nothing

            ' The picking page follows the same save order, with cCtrlFrmSalesPicking for its
            ' layout control.
            ElseIf .SelectedTabPage Is TpSalesPicking Then
                If Not CtrlFrmSalesPicking Is Nothing Then
                    SaveColumnInGridView(CtrlFrmSalesPicking.gv, cModuleSales, _siaUser.UserID, cToolStdName)
                    SaveColumnInGridView(CtrlFrmSalesPicking.GridViewTxnList, cModuleSales, _siaUser.UserID, cToolStdName)
                    SaveLayoutControl(CtrlFrmSalesPicking.lycMain, cCtrlFrmSalesPicking, _siaUser.UserID, cToolStdName)
                    SaveDockLayout(CtrlFrmSalesPicking.DockPanelLeft, CtrlFrmSalesPicking.Name, _siaUser.UserID, cToolStdName)

                End If


                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage

                CtrlFrmSalesPicking.Dispose()
                CtrlFrmSalesPicking = Nothing

                TpSalesPicking.Dispose()                                                'Release Object from Memory
                TpSalesPicking = Nothing

            ' The pack list page follows the same save order, with cCtrlFrmSalesPackList for its
            ' layout control.
            ElseIf .SelectedTabPage Is TpSalesPackList Then
                If Not CtrlFrmSalesPackList Is Nothing Then
                    SaveColumnInGridView(CtrlFrmSalesPackList.gv, cModuleSales, _siaUser.UserID, cToolStdName)
                    SaveColumnInGridView(CtrlFrmSalesPackList.GridViewTxnList, cModuleSales, _siaUser.UserID, cToolStdName)
                    SaveLayoutControl(CtrlFrmSalesPackList.lycMain, cCtrlFrmSalesPackList, _siaUser.UserID, cToolStdName)
                    SaveDockLayout(CtrlFrmSalesPackList.DockPanelLeft, CtrlFrmSalesPackList.Name, _siaUser.UserID, cToolStdName)

                End If


                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage

                CtrlFrmSalesPackList.Dispose()
                CtrlFrmSalesPackList = Nothing

                TpSalesPackList.Dispose()                                                'Release Object from Memory
                TpSalesPackList = Nothing

            ElseIf .SelectedTabPage Is TpSalesShipping Then
                If Not CtrlFrmSalesShipping Is Nothing Then
                    SaveColumnInGridView(CtrlFrmSalesShipping.gv, cModuleSales, _siaUser.UserID, cToolStdName)
                    SaveColumnInGridView(CtrlFrmSalesShipping.GridViewTxnList, cModuleSales, _siaUser.UserID, cToolStdName)
                    SaveLayoutControl(CtrlFrmSalesShipping.lycMain, cCtrlFrmSalesShipping, _siaUser.UserID, cToolStdName)
                    ' Shipping saves its dock panel through SaveDockPanelLayout, not
                    ' SaveDockLayout. Receive payment below does the same, so a change to either
                    ' method affects these two screens apart from the others.
                    SaveDockPanelLayout(CtrlFrmSalesShipping.DockPanelLeft, CtrlFrmSalesShipping.Name, _siaUser.UserID, cToolStdName)

                End If


                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage

                CtrlFrmSalesShipping.Dispose()
                CtrlFrmSalesShipping = Nothing

                TpSalesShipping.Dispose()                                                'Release Object from Memory
                TpSalesShipping = Nothing

            ElseIf .SelectedTabPage Is TpSalesDeliveryOrder Then
                If Not CtrlFrmSalesDeliveryOrder Is Nothing Then
                    SaveColumnInGridView(CtrlFrmSalesDeliveryOrder.gv, cModuleSales, _siaUser.UserID, cToolStdName)
                    SaveColumnInGridView(CtrlFrmSalesDeliveryOrder.GridViewTxnList, cModuleSales, _siaUser.UserID, cToolStdName)
                    SaveLayoutControl(CtrlFrmSalesDeliveryOrder.lycMain, cCtrlFrmSalesDeliveryOrder, _siaUser.UserID, cToolStdName)
                    ' Delivery order saves DockPanelSearch where the other sales screens save
                    ' DockPanelLeft.
                    SaveDockLayout(CtrlFrmSalesDeliveryOrder.DockPanelSearch, CtrlFrmSalesDeliveryOrder.Name, _siaUser.UserID, cToolStdName)

                End If


                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage

                CtrlFrmSalesDeliveryOrder.Dispose()
                CtrlFrmSalesDeliveryOrder = Nothing

                TpSalesDeliveryOrder.Dispose()                                                'Release Object from Memory
                TpSalesDeliveryOrder = Nothing

            ' The sales invoice page saves the usual gv, GridViewTxnList, lycMain and
            ' DockPanelLeft before teardown.
            ElseIf .SelectedTabPage Is TpSalesInvoice Then
                If Not CtrlFrmSalesInvoice Is Nothing Then
                    SaveColumnInGridView(CtrlFrmSalesInvoice.gv, cModuleSales, _siaUser.UserID, cToolStdName)
                    SaveColumnInGridView(CtrlFrmSalesInvoice.GridViewTxnList, cModuleSales, _siaUser.UserID, cToolStdName)
                    SaveLayoutControl(CtrlFrmSalesInvoice.lycMain, cCtrlFrmSalesInvoice, _siaUser.UserID, cToolStdName)
                    SaveDockLayout(CtrlFrmSalesInvoice.DockPanelLeft, CtrlFrmSalesInvoice.Name, _siaUser.UserID, cToolStdName)

                End If


                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage

                CtrlFrmSalesInvoice.Dispose()
                CtrlFrmSalesInvoice = Nothing

                TpSalesInvoice.Dispose()                                                'Release Object from Memory
                TpSalesInvoice = Nothing

            ' The sales return page follows the same pattern, keyed with cCtrlFrmSalesReturn for
            ' its layout control.
            ElseIf .SelectedTabPage Is TpSalesReturn Then
                If Not CtrlFrmSalesReturn Is Nothing Then
                    SaveColumnInGridView(CtrlFrmSalesReturn.gv, cModuleSales, _siaUser.UserID, cToolStdName)
                    SaveColumnInGridView(CtrlFrmSalesReturn.GridViewTxnList, cModuleSales, _siaUser.UserID, cToolStdName)
                    SaveLayoutControl(CtrlFrmSalesReturn.lycMain, cCtrlFrmSalesReturn, _siaUser.UserID, cToolStdName)
                    SaveDockLayout(CtrlFrmSalesReturn.DockPanelLeft, CtrlFrmSalesReturn.Name, _siaUser.UserID, cToolStdName)

                End If


                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage

                CtrlFrmSalesReturn.Dispose()
                CtrlFrmSalesReturn = Nothing

                TpSalesReturn.Dispose()                                                'Release Object from Memory
                TpSalesReturn = Nothing

            ElseIf .SelectedTabPage Is TpSalesReceivePay Then
                If Not CtrlFrmSalesReceivePay Is Nothing Then
                    SaveColumnInGridView(CtrlFrmSalesReceivePay.gv, cModuleSales, _siaUser.UserID, cToolStdName)
                    ' Receive payment saves gvSearch in place of GridViewTxnList, still under
                    ' cModuleSales.
                    SaveColumnInGridView(CtrlFrmSalesReceivePay.gvSearch, cModuleSales, _siaUser.UserID, cToolStdName)
                    SaveLayoutControl(CtrlFrmSalesReceivePay.lycMain, cCtrlFrmSalesReceivePay, _siaUser.UserID, cToolStdName)
                    SaveDockPanelLayout(CtrlFrmSalesReceivePay.DockPanel1, CtrlFrmSalesReceivePay.Name, _siaUser.UserID, cToolStdName)

                End If


                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage

                CtrlFrmSalesReceivePay.Dispose()
                CtrlFrmSalesReceivePay = Nothing

                TpSalesReceivePay.Dispose()                                                  'Release Object from Memory
                TpSalesReceivePay = Nothing

            ' Cash sales is the last sales screen with this pattern. Its layout control is saved
            ' under cCtrlFrmCashSales.
            ElseIf .SelectedTabPage Is TpCashSales Then
                If Not CtrlFrmCashSales Is Nothing Then
                    SaveColumnInGridView(CtrlFrmCashSales.gv, cModuleSales, _siaUser.UserID, cToolStdName)
                    SaveColumnInGridView(CtrlFrmCashSales.GridViewTxnList, cModuleSales, _siaUser.UserID, cToolStdName)
                    SaveLayoutControl(CtrlFrmCashSales.lycMain, cCtrlFrmCashSales, _siaUser.UserID, cToolStdName)
                    SaveDockLayout(CtrlFrmCashSales.DockPanelLeft, CtrlFrmCashSales.Name, _siaUser.UserID, cToolStdName)

                End If


                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage

                CtrlFrmCashSales.Dispose()
                CtrlFrmCashSales = Nothing

                TpCashSales.Dispose()                                                   'Release Object from Memory
                TpCashSales = Nothing

            ' The purchase screens save their grids under cModulePurchase and save DockPanelSearch
            ' as their dock panel.
            ElseIf .SelectedTabPage Is TpPurchaseOrder Then

                If Not CtrlFrmPurchaseOrder Is Nothing Then
                    SaveColumnInGridView(CtrlFrmPurchaseOrder.gv, cModulePurchase, _siaUser.UserID, cToolStdName)
                    SaveColumnInGridView(CtrlFrmPurchaseOrder.GridViewTxnList, cModulePurchase, _siaUser.UserID, cToolStdName)

                    SaveLayoutControl(CtrlFrmPurchaseOrder.lycMain, cCtrlFrmPurchaseOrder, _siaUser.UserID, cToolStdName)
                    SaveDockLayout(CtrlFrmPurchaseOrder.DockPanelSearch, CtrlFrmPurchaseOrder.Name, _siaUser.UserID, cToolStdName)

                End If

                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage

                CtrlFrmPurchaseOrder.Dispose()                                            'Release Object from Memory
                CtrlFrmPurchaseOrder = Nothing

                TpPurchaseOrder.Dispose()                                                'Release Object from Memory
                TpPurchaseOrder = Nothing


            ElseIf .SelectedTabPage Is TpGoodsReceiving Then

                If Not CtrlFrmGoodsReceiving Is Nothing Then
                    ' Goods receiving saves three grids, adding gvNonInventory between gv and the
                    ' transaction list. Goods return below saves the same three.
                    SaveColumnInGridView(CtrlFrmGoodsReceiving.gv, cModulePurchase, _siaUser.UserID, cToolStdName)
                    SaveColumnInGridView(CtrlFrmGoodsReceiving.gvNonInventory, cModulePurchase, _siaUser.UserID, cToolStdName)
                    SaveColumnInGridView(CtrlFrmGoodsReceiving.GridViewTxnList, cModulePurchase, _siaUser.UserID, cToolStdName)

                    SaveLayoutControl(CtrlFrmGoodsReceiving.lycMain, cCtrlFrmGoodsReceiving, _siaUser.UserID, cToolStdName)
                    SaveDockLayout(CtrlFrmGoodsReceiving.DockPanelSearch, CtrlFrmGoodsReceiving.Name, _siaUser.UserID, cToolStdName)

                End If

                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage

                CtrlFrmGoodsReceiving.Dispose()
                CtrlFrmGoodsReceiving = Nothing


                TpGoodsReceiving.Dispose()                                                 'Release Object from Memory
                TpGoodsReceiving = Nothing

            ' The purchase bill page saves gv, the transaction list, lycMain and DockPanelSearch,
            ' then disposes and clears control and page.
            ElseIf .SelectedTabPage Is TpPurchaseBill Then

                If Not CtrlFrmPurchaseBill Is Nothing Then
                    SaveColumnInGridView(CtrlFrmPurchaseBill.gv, cModulePurchase, _siaUser.UserID, cToolStdName)
                    SaveColumnInGridView(CtrlFrmPurchaseBill.GridViewTxnList, cModulePurchase, _siaUser.UserID, cToolStdName)

                    SaveLayoutControl(CtrlFrmPurchaseBill.lycMain, cCtrlFrmPurchaseBill, _siaUser.UserID, cToolStdName)
                    SaveDockLayout(CtrlFrmPurchaseBill.DockPanelSearch, CtrlFrmPurchaseBill.Name, _siaUser.UserID, cToolStdName)

                End If

                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage

                CtrlFrmPurchaseBill.Dispose()
                CtrlFrmPurchaseBill = Nothing

                TpPurchaseBill.Dispose()                                                 'Release Object from Memory
                TpPurchaseBill = Nothing

            ' The purchase payment page uses the same save set as the purchase bill.
            ElseIf .SelectedTabPage Is TpPurchasePayment Then
                If Not CtrlFrmPurchasePayment Is Nothing Then
                    SaveColumnInGridView(CtrlFrmPurchasePayment.gv, cModulePurchase, _siaUser.UserID, cToolStdName)
                    SaveColumnInGridView(CtrlFrmPurchasePayment.GridViewTxnList, cModulePurchase, _siaUser.UserID, cToolStdName)

                    SaveLayoutControl(CtrlFrmPurchasePayment.lycMain, cCtrlFrmPurchasePayment, _siaUser.UserID, cToolStdName)
                    SaveDockLayout(CtrlFrmPurchasePayment.DockPanelSearch, CtrlFrmPurchasePayment.Name, _siaUser.UserID, cToolStdName)

                End If

                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage

                CtrlFrmPurchasePayment.Dispose()
                CtrlFrmPurchasePayment = Nothing

                TpPurchasePayment.Dispose()                                              'Release Object from Memory
                TpPurchasePayment = Nothing

            ' Goods return saves three grids under cModulePurchase and its layout under
            ' cCtrlFrmGoodsReturn before teardown.
            ElseIf .SelectedTabPage Is TpGoodsReturn Then
                If Not CtrlFrmGoodsReturn Is Nothing Then
                    SaveColumnInGridView(CtrlFrmGoodsReturn.gv, cModulePurchase, _siaUser.UserID, cToolStdName)
                    SaveColumnInGridView(CtrlFrmGoodsReturn.gvNonInventory, cModulePurchase, _siaUser.UserID, cToolStdName)
                    SaveColumnInGridView(CtrlFrmGoodsReturn.GridViewTxnList, cModulePurchase, _siaUser.UserID, cToolStdName)

                    SaveLayoutControl(CtrlFrmGoodsReturn.lycMain, cCtrlFrmGoodsReturn, _siaUser.UserID, cToolStdName)
                    SaveDockLayout(CtrlFrmGoodsReturn.DockPanelSearch, CtrlFrmGoodsReturn.Name, _siaUser.UserID, cToolStdName)

                End If


                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage

                CtrlFrmGoodsReturn.Dispose()
                CtrlFrmGoodsReturn = Nothing

                TpGoodsReturn.Dispose()                                                  'Release Object from Memory
                TpGoodsReturn = Nothing

            ' The loan, packing stock and service viewers reuse the general viewer teardown. Both
            ' grids are saved when the control exists, then the page is removed and the control
            ' and page are disposed and cleared.
            ElseIf .SelectedTabPage Is XtraTabPageCtrlGVPLoan Then
                If Not XtraUserCtrlGVPLoan Is Nothing Then
                    Call SaveColumnInGridView(XtraUserCtrlGVPLoan.GridViewData, "", _siaUser.UserID, cToolStdName)
                    Call SaveColumnInGridView(XtraUserCtrlGVPLoan.GridViewVoidItemList, "", _siaUser.UserID, cToolStdName)
                End If

                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage

                XtraUserCtrlGVPLoan.Dispose()                                                'Release Object from Memory
                XtraUserCtrlGVPLoan = Nothing
                XtraTabPageCtrlGVPLoan.Dispose()
                XtraTabPageCtrlGVPLoan = Nothing

            ElseIf .SelectedTabPage Is XtraTabPageCtrlGVPackStock Then
                If Not XtraUserCtrlGVPackStock Is Nothing Then
                    Call SaveColumnInGridView(XtraUserCtrlGVPackStock.GridViewData, "", _siaUser.UserID, cToolStdName)
                    Call SaveColumnInGridView(XtraUserCtrlGVPackStock.GridViewVoidItemList, "", _siaUser.UserID, cToolStdName)
                End If

                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage

                XtraUserCtrlGVPackStock.Dispose()                                                'Release Object from Memory
                XtraUserCtrlGVPackStock = Nothing
                XtraTabPageCtrlGVPackStock.Dispose()
                XtraTabPageCtrlGVPackStock = Nothing

            ElseIf .SelectedTabPage Is XtraTabPageCtrlGVServiceInfo Then
                If Not XtraUserCtrlGVServiceInfo Is Nothing Then
                    Call SaveColumnInGridView(XtraUserCtrlGVServiceInfo.GridViewData, "", _siaUser.UserID, cToolStdName)
                    Call SaveColumnInGridView(XtraUserCtrlGVServiceInfo.GridViewVoidItemList, "", _siaUser.UserID, cToolStdName)
                End If

                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage

                XtraUserCtrlGVServiceInfo.Dispose()                                                'Release Object from Memory
                XtraUserCtrlGVServiceInfo = Nothing
                XtraTabPageCtrlGVServiceInfo.Dispose()
                XtraTabPageCtrlGVServiceInfo = Nothing

            ' The service history viewer saves both of its grids under the shared empty second
            ' argument, like the other viewers.
            ElseIf .SelectedTabPage Is XtraTabPageCtrlGVServiceHistory Then
                If Not XtraUserCtrlGVServiceHistory Is Nothing Then
                    Call SaveColumnInGridView(XtraUserCtrlGVServiceHistory.GridViewData, "", _siaUser.UserID, cToolStdName)
                    Call SaveColumnInGridView(XtraUserCtrlGVServiceHistory.GridViewVoidItemList, "", _siaUser.UserID, cToolStdName)
                End If

                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage

                XtraUserCtrlGVServiceHistory.Dispose()                                                'Release Object from Memory
                XtraUserCtrlGVServiceHistory = Nothing
                XtraTabPageCtrlGVServiceHistory.Dispose()
                XtraTabPageCtrlGVServiceHistory = Nothing

            ElseIf .SelectedTabPage Is XtraTabPageCtrlGVServiceHistoryDetail Then
                If Not XtraUserCtrlGVServiceHistoryDetail Is Nothing Then
                    Call SaveColumnInGridView(XtraUserCtrlGVServiceHistoryDetail.GridViewData, "", _siaUser.UserID, cToolStdName)
                    Call SaveColumnInGridView(XtraUserCtrlGVServiceHistoryDetail.GridViewVoidItemList, "", _siaUser.UserID, cToolStdName)
                End If
                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage

                XtraUserCtrlGVServiceHistoryDetail.Dispose()                                                'Release Object from Memory
                XtraUserCtrlGVServiceHistoryDetail = Nothing
                XtraTabPageCtrlGVServiceHistoryDetail.Dispose()
                XtraTabPageCtrlGVServiceHistoryDetail = Nothing

            ' The blank service info page saves no layout before its control and page are disposed
            ' and cleared.
            ElseIf .SelectedTabPage Is XtraTabPageCtrlGVServiceInfoBlank Then
                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage

                UserCtrlGVServiceInfoBlank.Dispose()                                                'Release Object from Memory
                UserCtrlGVServiceInfoBlank = Nothing
                XtraTabPageCtrlGVServiceInfoBlank.Dispose()
                XtraTabPageCtrlGVServiceInfoBlank = Nothing

            ElseIf .SelectedTabPage Is XtraTabPageCtrlGVServiceWarranty Then
                If Not XtraUserCtrlGVServiceWarranty Is Nothing Then
                    Call SaveColumnInGridView(XtraUserCtrlGVServiceWarranty.GridViewData, "", _siaUser.UserID, cToolStdName)
                    Call SaveColumnInGridView(XtraUserCtrlGVServiceWarranty.GridViewVoidItemList, "", _siaUser.UserID, cToolStdName)
                End If
                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage

                XtraUserCtrlGVServiceWarranty.Dispose()                                                'Release Object from Memory
                XtraUserCtrlGVServiceWarranty = Nothing
                XtraTabPageCtrlGVServiceWarranty.Dispose()
                XtraTabPageCtrlGVServiceWarranty = Nothing

            ' The customer purchased item viewer closes out the general viewer variants with the
            ' same two-grid save.
            ElseIf .SelectedTabPage Is XtraTabPageCtrlGVCustomerPurchasedItem Then
                If Not XtraUserCtrlGVCustomerPurchasedItem Is Nothing Then
                    Call SaveColumnInGridView(XtraUserCtrlGVCustomerPurchasedItem.GridViewData, "", _siaUser.UserID, cToolStdName)
                    Call SaveColumnInGridView(XtraUserCtrlGVCustomerPurchasedItem.GridViewVoidItemList, "", _siaUser.UserID, cToolStdName)
                End If
                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage

                XtraUserCtrlGVCustomerPurchasedItem.Dispose()                                                'Release Object from Memory
                XtraUserCtrlGVCustomerPurchasedItem = Nothing
                XtraTabPageCtrlGVCustomerPurchasedItem.Dispose()
                XtraTabPageCtrlGVCustomerPurchasedItem = Nothing

            ' The report designer, online design center, tool forms, label forms, alert
            ' configuration, report designer center and stock usage pages are all closed through
            ' their forms. Their page fields are only taken out of the tab control, never disposed
            ' or cleared here.
            ElseIf .SelectedTabPage Is XtraTabPageUserReportDesign Then

                ' If the designer's close is cancelled, IsDisposed stays False and the page stays
                ' open.
                ReportDesigner.Close()
                If ReportDesigner.IsDisposed Then
                    ReportDesigner = Nothing
                    XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)
                End If

            ElseIf .SelectedTabPage Is XtraTabPageOnlineSvr Then
                ' OnLineDesignCenter is cleared and its page removed only after its close leaves
                ' it disposed.
                OnLineDesignCenter.Close()
                If OnLineDesignCenter.IsDisposed Then
                    OnLineDesignCenter = Nothing
                    XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)
                End If

            ElseIf .SelectedTabPage Is XtraTabPageToolForm1 Then
                ' The two tool form pages follow the same close-then-check sequence, each keyed on
                ' its own form.
                frmToolForm1.Close()
                If frmToolForm1.IsDisposed Then
                    frmToolForm1 = Nothing
                    XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                End If

            ElseIf .SelectedTabPage Is XtraTabPageToolForm2 Then
                frmToolForm2.Close()
                If frmToolForm2.IsDisposed Then
                    frmToolForm2 = Nothing
                    XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                End If

            ElseIf .SelectedTabPage Is TpLabelReprint Then
                ' For the label reprint and label summary pages, a cancelled close leaves the form
                ' field and the tab in place.
                frmLabelReprint.Close()
                If frmLabelReprint.IsDisposed Then
                    frmLabelReprint = Nothing
                    XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                End If

            ElseIf .SelectedTabPage Is TpLabelSummary Then
                frmLabelSummary.Close()
                If frmLabelSummary.IsDisposed Then
                    frmLabelSummary = Nothing
                    XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                End If

            ElseIf .SelectedTabPage Is tbAlertConfiguration Then
                frmAlertConfiguration.Close()
                If frmAlertConfiguration.IsDisposed Then
                    frmAlertConfiguration = Nothing
                    XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                End If

            ElseIf .SelectedTabPage Is XtraTabPageReportDesignerCenter Then
                ' The report designer center and stock usage pages follow the same sequence. Their
                ' pages stay referenced after removal.
                frmReportDesignerCenter.Close()
                If frmReportDesignerCenter.IsDisposed Then
                    frmReportDesignerCenter = Nothing
                    XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                End If

            ElseIf .SelectedTabPage Is XtraTabPageCtrlStockUsage Then
                frmStockUsage.Close()
                If frmStockUsage.IsDisposed Then
                    frmStockUsage = Nothing
                    XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                End If

            ElseIf .SelectedTabPage Is TpOpAlertMsgViewer Then
                frmOpAlerMsgViewer.cmdClose_Click(sender, e)

                If frmOpAlerMsgViewer.IsDisposed Then
                    frmOpAlerMsgViewer = Nothing
                    XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                    TpOpAlertMsgViewer.Dispose()
                    TpOpAlertMsgViewer = Nothing
                End If

            ' The properties viewer uses the close-then-check sequence, and in this branch the
            ' page is disposed and cleared as well.
            ElseIf .SelectedTabPage Is XtraTabPagePropertiesViewer Then
                frmPropertiesViewer.Close()
                If frmPropertiesViewer.IsDisposed Then
                    frmPropertiesViewer = Nothing
                    XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                    XtraTabPagePropertiesViewer.Dispose()
                    XtraTabPagePropertiesViewer = Nothing
                End If
            ' The operation, sales and purchase menu pages save no layout. Each disposes and
            ' clears both its control and its page.
            ElseIf .SelectedTabPage Is XtraTabPageMenu Then
                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                UserCtrlOperationMenu.Dispose()
                UserCtrlOperationMenu = Nothing
                XtraTabPageMenu.Dispose()                                             'Release Object from Memory
                XtraTabPageMenu = Nothing
            ElseIf .SelectedTabPage Is XtraTabPageSalesMenu Then
                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                UserCtrlSalesMenu.Dispose()
                UserCtrlSalesMenu = Nothing
                XtraTabPageSalesMenu.Dispose()                                             'Release Object from Memory
                XtraTabPageSalesMenu = Nothing

            ElseIf .SelectedTabPage Is XtraTabPagePurchaseMenu Then
                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                UserCtrlPurchaseMenu.Dispose()
                UserCtrlPurchaseMenu = Nothing
                XtraTabPagePurchaseMenu.Dispose()                                             'Release Object from Memory
                XtraTabPagePurchaseMenu = Nothing

            ElseIf .SelectedTabPage Is TPReportMenu Then
                ' The report menu saves its own layout through SaveLayout before the page is
                ' removed and the control disposed, because that call needs the control still
                ' alive.
                UserCtrlReportMenu.SaveLayout()
                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage) 'Close TabPage
                UserCtrlReportMenu.Dispose()
                UserCtrlReportMenu = Nothing
                TPReportMenu.Dispose() 'Release Object from Memory
                TPReportMenu = Nothing

            ' The database admin and smart menu pages get the same full teardown as the other menu
            ' pages.
            ElseIf .SelectedTabPage Is XtraTabPageORAdministrator Then
                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                UserCtrlDbAdmin.Dispose()
                UserCtrlDbAdmin = Nothing
                XtraTabPageORAdministrator.Dispose()                                             'Release Object from Memory
                XtraTabPageORAdministrator = Nothing


            ElseIf .SelectedTabPage Is XtraTabPageSmartMenu Then
                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)          'Close TabPage
                UserCtrlSmartMenu.Dispose()
                UserCtrlSmartMenu = Nothing
                XtraTabPageSmartMenu.Dispose()                                             'Release Object from Memory
                XtraTabPageSmartMenu = Nothing

            Else
                ' A page that matches none of the tests above is only removed from the tab
                ' control. No layout is saved and nothing is disposed or cleared here.
                XtraTabControlMain.TabPages.Remove(XtraTabControlMain.SelectedTabPage)
            End If
        End With


        ' The report control panel's visibility is set from whichever page is selected now, not
        ' from the page that was just closed.
        If XtraTabControlMain.TabPages.Count > 0 Then
            ' The panel is shown when the page text starts with cReportTabName_CustomReport, or
            ' when the trimmed text ends with cPalmStorage_Properties_ReportInfo. StartsWith
            ' checks the untrimmed text, so leading spaces make the first test fail, while
            ' trailing spaces do not affect the second. For example, a page titled
            ' cReportTabName_CustomReport plus a report name shows the panel, and a sales order
            ' page matching neither test hides it.
            If XtraTabControlMain.SelectedTabPage.Text.StartsWith(cReportTabName_CustomReport) = True Or XtraTabControlMain.SelectedTabPage.Text.Trim.EndsWith(cPalmStorage_Properties_ReportInfo) Then
                pnlReportControl.Visible = True
            Else
                pnlReportControl.Visible = False
            End If

        Else
            ' With zero pages left, the panel is hidden.
            pnlReportControl.Visible = False
        End If

    End Sub
#End Region

End Class

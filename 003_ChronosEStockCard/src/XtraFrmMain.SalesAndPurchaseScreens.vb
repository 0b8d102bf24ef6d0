' Opens the sales and purchase screens as borderless forms inside pages of XtraTabControlMain.
' Each screen is built once and afterwards its page is only reselected. Each Call...ToTabPage
' method takes the screen's form field and page field by reference. When the form is Nothing, the
' method builds the form and a new page and writes both back to the caller's variables; otherwise
' it brings the stored page forward. An open screen whose detail DataSet has unsaved changes
' refuses the switch with a message, and a conversion payload for an open screen is pushed in
' through FromConvertToInfo and InitConvertFromData. CallPurchaseModuleScreen maps a menu caption
' to one of these methods, and a label click in tvSales sets the caption and forwards the node
' text.
Imports System.ServiceProcess
Imports System.Reflection
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors.Controls
Imports System.Runtime.InteropServices
Imports DevExpress.XtraPrinting
Imports System.Data.SqlClient

Partial Public Class XtraFrmMain
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Global Variable"

#End Region

#Region "Reorganize Child Form Shipping"

    ''' <summary>
    ''' Shows the shipping list screen. UsrCtrl and TPage are ByRef, so the form and page built on
    ''' the first call are stored in the caller's variables, and the next call with those variables
    ''' takes the reselect branch instead of adding a second page. The unsaved-change check and the
    ''' conversion hand-off read the CtrlFrmSalesShipping field itself rather than UsrCtrl, so they
    ''' act on the shown form only when the caller passes that field as UsrCtrl.
    ''' </summary>
    Public Sub CallSalesShippingToTabPage(ByVal scName As SalesModule, ByRef UsrCtrl As XtraFrmShipList, ByRef TPage As DevExpress.XtraTab.XtraTabPage, Optional ByVal ConvertFromINfo As SalesModuleConvertToInfo = Nothing)
        Dim strTabCaption As String = String.Empty
        If Not UsrCtrl Is Nothing Then
            ' HasChanges is true while the detail DataSet holds added, edited or deleted rows that
            ' have not been accepted. Exiting here means neither a conversion nor the tab switch
            ' can overwrite that work, and the currently selected page stays selected.
            If Not CtrlFrmSalesShipping.m_dsSalesShipDetail Is Nothing AndAlso CtrlFrmSalesShipping.m_dsSalesShipDetail.HasChanges Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SalesOrderConvertToOtherWithData, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' A conversion for an already shown form has to be loaded by calling
            ' InitConvertFromData directly. Passing Nothing only brings the page forward with its
            ' current contents.
            If Not ConvertFromINfo Is Nothing Then
                CtrlFrmSalesShipping.FromConvertToInfo = ConvertFromINfo
                CtrlFrmSalesShipping.InitConvertFromData()
            End If
            ' IndexOf finds the stored page by reference, so reselection depends on TPage still
            ' belonging to TabPages.
            Me.XtraTabControlMain.SelectedTabPageIndex = Me.XtraTabControlMain.TabPages.IndexOf(TPage)
        Else
            UsrCtrl = New XtraFrmShipList
            ' This is assigned before Show, so it is already in place when the new form loads. It
            ' is assigned even when it is Nothing, so a fresh form starts with no conversion.
            UsrCtrl.FromConvertToInfo = ConvertFromINfo
            strTabCaption = My.Resources.String_Target_Form_Name_ShippingList
            ' The page must be in TabPages before the form is parented, because the Parent
            ' assignment below looks the page up through IndexOf, which gives -1 for a page not
            ' yet added.
            TPage = New DevExpress.XtraTab.XtraTabPage
            Me.XtraTabControlMain.TabPages.Add(TPage)
            TPage.Text = strTabCaption
            With UsrCtrl
                ' TopLevel must be cleared before Parent is set, because WinForms refuses to put a
                ' top-level form inside another control. No border and Fill docking make the form
                ' fill the page like ordinary page content.
                .TopLevel = False
                .Parent = Me.XtraTabControlMain.TabPages(Me.XtraTabControlMain.TabPages.IndexOf(TPage))
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Dock = DockStyle.Fill
                .Show()
            End With
            ' Selecting the new page brings the just-shown form to the front. For example, with
            ' three pages already open, the new page gets index 3 and becomes the selected tab.
            Me.XtraTabControlMain.SelectedTabPageIndex = Me.XtraTabControlMain.TabPages.IndexOf(TPage)
        End If
    End Sub
#End Region

#Region "Pack List"
    ''' <summary>
    ''' Same two branches as the shipping screen, for the packing list. The guard reads
    ''' CtrlFrmSalesPackList.m_dsSalesPackingDetail, a new form gets the packing-list caption, and
    ''' no SQL filter is taken.
    ''' </summary>
    Public Sub CallSalesPackListToTabPage(ByVal scName As SalesModule, ByRef UsrCtrl As XtraFrmPackList, ByRef TPage As DevExpress.XtraTab.XtraTabPage, Optional ByVal ConvertFromINfo As SalesModuleConvertToInfo = Nothing)
        Dim strTabCaption As String = String.Empty
        If Not UsrCtrl Is Nothing Then
            If Not CtrlFrmSalesPackList.m_dsSalesPackingDetail Is Nothing AndAlso CtrlFrmSalesPackList.m_dsSalesPackingDetail.HasChanges Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SalesOrderConvertToOtherWithData, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If Not ConvertFromINfo Is Nothing Then
                CtrlFrmSalesPackList.FromConvertToInfo = ConvertFromINfo
                CtrlFrmSalesPackList.InitConvertFromData()
            End If
            ' Reached only when the open packing list has no pending detail changes, after any new
            ' payload has been loaded.
            Me.XtraTabControlMain.SelectedTabPageIndex = Me.XtraTabControlMain.TabPages.IndexOf(TPage)
        Else
            UsrCtrl = New XtraFrmPackList
            UsrCtrl.FromConvertToInfo = ConvertFromINfo
            strTabCaption = My.Resources.String_Target_Form_Name_PackingList
            TPage = New DevExpress.XtraTab.XtraTabPage
            Me.XtraTabControlMain.TabPages.Add(TPage)
            TPage.Text = strTabCaption
            With UsrCtrl
                .TopLevel = False
                .Parent = Me.XtraTabControlMain.TabPages(Me.XtraTabControlMain.TabPages.IndexOf(TPage))
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Dock = DockStyle.Fill
                .Show()
            End With
            Me.XtraTabControlMain.SelectedTabPageIndex = Me.XtraTabControlMain.TabPages.IndexOf(TPage)
        End If
    End Sub
#End Region

#Region "Sales Picking List"
    ''' <summary>
    ''' Like the packing list, plus an optional sqlfilter. The filter reaches the form only when it
    ''' is first created. An already open picking list ignores the argument and keeps the filter it
    ''' was built with.
    ''' </summary>
    Public Sub CallSalesPickingToTabPage(ByVal scName As SalesModule, ByRef UsrCtrl As XtraFrmNewPickingList, ByRef TPage As DevExpress.XtraTab.XtraTabPage, Optional ByVal ConvertFromINfo As SalesModuleConvertToInfo = Nothing, Optional ByVal sqlfilter As String = "")
        Dim strTabCaption As String = String.Empty
        If Not UsrCtrl Is Nothing Then
            If Not CtrlFrmSalesPicking.m_dsSalesPickingDetail Is Nothing AndAlso CtrlFrmSalesPicking.m_dsSalesPickingDetail.HasChanges Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SalesOrderConvertToOtherWithData, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If Not ConvertFromINfo Is Nothing Then
                CtrlFrmSalesPicking.FromConvertToInfo = ConvertFromINfo
                CtrlFrmSalesPicking.InitConvertFromData()
            End If
            Me.XtraTabControlMain.SelectedTabPageIndex = Me.XtraTabControlMain.TabPages.IndexOf(TPage)
        Else
            UsrCtrl = New XtraFrmNewPickingList
            UsrCtrl.FromConvertToInfo = ConvertFromINfo
            ' Assigned before Show, alongside FromConvertToInfo, so both are set before the form
            ' first appears.
            UsrCtrl.SQLFilter = sqlfilter
            strTabCaption = My.Resources.String_Target_Form_Name_PickingList
            TPage = New DevExpress.XtraTab.XtraTabPage
            Me.XtraTabControlMain.TabPages.Add(TPage)
            TPage.Text = strTabCaption
            With UsrCtrl
                .TopLevel = False
                .Parent = Me.XtraTabControlMain.TabPages(Me.XtraTabControlMain.TabPages.IndexOf(TPage))
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Dock = DockStyle.Fill
                .Show()
            End With
            Me.XtraTabControlMain.SelectedTabPageIndex = Me.XtraTabControlMain.TabPages.IndexOf(TPage)
        End If
    End Sub
#End Region

#Region "Sales Order"
    ''' <summary>
    ''' Sales order screen, with the same branches and filter rule as the picking list. The
    ''' unsaved-change guard watches m_dsSalesOrderDetail on the CtrlFrmSalesOrder field.
    ''' </summary>
    Public Sub CallSalesOrderToTabPage(ByVal scName As SalesModule, ByRef UsrCtrl As XtraFrmNewSalesOrder, ByRef TPage As DevExpress.XtraTab.XtraTabPage, Optional ByVal ConvertFromINfo As SalesModuleConvertToInfo = Nothing, Optional ByVal sqlfilter As String = "")
        Dim strTabCaption As String = String.Empty
        If Not UsrCtrl Is Nothing Then
            If Not CtrlFrmSalesOrder.m_dsSalesOrderDetail Is Nothing AndAlso CtrlFrmSalesOrder.m_dsSalesOrderDetail.HasChanges Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SalesOrderConvertToOtherWithData, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If Not ConvertFromINfo Is Nothing Then
                CtrlFrmSalesOrder.FromConvertToInfo = ConvertFromINfo
                ' The replaced payload is read by InitConvertFromData on the open order form, not
                ' by a new form.
                CtrlFrmSalesOrder.InitConvertFromData()
            End If
            Me.XtraTabControlMain.SelectedTabPageIndex = Me.XtraTabControlMain.TabPages.IndexOf(TPage)
        Else
            UsrCtrl = New XtraFrmNewSalesOrder
            UsrCtrl.FromConvertToInfo = ConvertFromINfo
            UsrCtrl.SQLFilter = sqlfilter
            strTabCaption = My.Resources.String_Target_Form_Name_SalesOrder
            TPage = New DevExpress.XtraTab.XtraTabPage
            Me.XtraTabControlMain.TabPages.Add(TPage)
            TPage.Text = strTabCaption
            With UsrCtrl
                .TopLevel = False
                .Parent = Me.XtraTabControlMain.TabPages(Me.XtraTabControlMain.TabPages.IndexOf(TPage))
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Dock = DockStyle.Fill
                .Show()
            End With
            Me.XtraTabControlMain.SelectedTabPageIndex = Me.XtraTabControlMain.TabPages.IndexOf(TPage)
        End If
    End Sub
#End Region

#Region "Sales Quotation"
    ''' <summary>
    ''' Quotation screen with neither a conversion payload nor a filter. An open quotation form is
    ''' just brought forward without any unsaved-change check, so switching to it never shows the
    ''' conversion message.
    ''' </summary>
    Public Sub CallSalesQuotationToTabPage(ByVal scName As SalesModule, ByRef UsrCtrl As XtraFrmSalesQuotation, ByRef TPage As DevExpress.XtraTab.XtraTabPage)
        Dim strTabCaption As String = String.Empty
        If Not UsrCtrl Is Nothing Then
            Me.XtraTabControlMain.SelectedTabPageIndex = Me.XtraTabControlMain.TabPages.IndexOf(TPage)
        Else
            UsrCtrl = New XtraFrmSalesQuotation
            strTabCaption = My.Resources.String_Target_Form_Name_SalesQuotation
            TPage = New DevExpress.XtraTab.XtraTabPage
            Me.XtraTabControlMain.TabPages.Add(TPage)
            TPage.Text = strTabCaption
            With UsrCtrl
                .TopLevel = False
                .Parent = Me.XtraTabControlMain.TabPages(Me.XtraTabControlMain.TabPages.IndexOf(TPage))
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Dock = DockStyle.Fill
                .Show()
            End With
            Me.XtraTabControlMain.SelectedTabPageIndex = Me.XtraTabControlMain.TabPages.IndexOf(TPage)
        End If
    End Sub
#End Region

#Region "PDA Center"

    ''' <summary>
    ''' Tests for Nothing first, the reverse of the other methods, but keeps the same contract. frm
    ''' and tp are ByRef and are filled on the first call, so later calls with the same variables
    ''' only reselect tp.
    ''' </summary>
    Public Sub CallPDACenterToTab(ByRef frm As XtraFrmPDACenter, ByRef tp As DevExpress.XtraTab.XtraTabPage)
        Dim text As String = ""
        If frm Is Nothing Then
            frm = New XtraFrmPDACenter()
            text = My.Resources.String_XtraFrmPDACenter
            ' Setting Dock to None and back to Fill re-applies Fill docking to the tab control
            ' before the new page is added.
            Me.XtraTabControlMain.Dock = DockStyle.None
            Me.XtraTabControlMain.Dock = DockStyle.Fill
            tp = New DevExpress.XtraTab.XtraTabPage()
            Me.XtraTabControlMain.TabPages.Add(tp)
            tp.Text = text
            With frm
                .TopLevel = False
                .Parent = Me.XtraTabControlMain.TabPages(Me.XtraTabControlMain.TabPages.IndexOf(tp))
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Dock = DockStyle.Fill
                .Show()
            End With
            Me.XtraTabControlMain.SelectedTabPageIndex = Me.XtraTabControlMain.TabPages.IndexOf(tp)
        Else
            ' An existing PDA form is never re-initialised; only its page is selected.
            Me.XtraTabControlMain.SelectedTabPageIndex = Me.XtraTabControlMain.TabPages.IndexOf(tp)
        End If
    End Sub
#End Region

#Region "Custom Report"

    ''' <summary>
    ''' This has no Handles clause, so it runs only where it is attached with AddHandler. It
    ''' forwards the close request to the custom report form's own handler.
    ''' </summary>
    ' Out of the build: a second XtraTabControlMain_CloseButtonClick of the same signature as the
    ' window's close handler (XtraFrmMain.CloseButtonClick); it belongs to the custom report window, which has its own.
#If False Then
    Private Sub XtraTabControlMain_CloseButtonClick(ByVal c As Object, ByVal e As System.EventArgs)
        GlobalForms.MainForm.CustomReportForm.XtraTabControlMain_CloseButtonClick(c, e)
    End Sub
#End If
    Public Sub CallCustomReportToTab(ByRef frm As Chronos.EStockCard.CustomReport.XtraFrmMain, ByRef tp As DevExpress.XtraTab.XtraTabPage)
    End Sub

#End Region

#Region "AdjustmentOverhead"
    ''' <summary>
    ''' Opens a sales screen from a click in the tvSales tree. HitTest maps the click point to a
    ''' node and to the part of it that was hit. Only a hit on the node's text label goes further,
    ''' so clicks on the expand glyph, the indent or empty space do nothing.
    ''' </summary>
    Private Sub tvSales_MouseClick(ByVal c As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvSales.MouseClick
        '' Get the node at the current mouse pointer location. 
        Dim ht As TreeViewHitTestInfo = Me.tvSales.HitTest(e.X, e.Y)
        '' Show the shortcut menu if the mouse click occurred over a node's label.
        If Not (ht Is Nothing) Then
            If ht.Location = TreeViewHitTestLocations.Label Then
                '' Select the node that is being clicked.
                If Not (ht.Node Is Nothing) Then
                    ' The caption is set from the clicked node before the screen opens, and the
                    ' node's Text is the only value passed to CallSalesModuleScreen.
                    Call SetFrmCaption(ht.Node)
                    CallSalesModuleScreen(ht.Node.Text)
                End If
            End If
        End If
    End Sub
#End Region

#Region "Purchase Screen"
    ''' <summary>
    ''' Opens a purchase screen by its menu caption. The Case values are resource strings, not
    ''' constants, so MenuName is compared with the string = operator against each in turn and the
    ''' first equal one wins. A caption that matches none opens nothing. SuspendLayout and
    ''' ResumeLayout hold off the main form's own layout while the screen is set up.
    ''' </summary>
    Public Sub CallPurchaseModuleScreen(ByVal MenuName As String)
        Me.SuspendLayout()
        Select Case MenuName
            Case My.Resources.Str_Purchase_MenuItem_Puchase_Order
                ' The wait cursor is set and reset inside each case, so an unmatched caption never
                ' shows it. With no Try/Finally, an exception from the called method leaves the
                ' wait cursor on and layout suspended.
                Me.Cursor = Cursors.WaitCursor
                Call CallPurchaseOrderToTabPage(PurchaseModule.ViewPurchaseOrder, CtrlFrmPurchaseOrder, Me.TpPurchaseOrder)
                Me.Cursor = Cursors.Default
            Case My.Resources.Str_Purchase_menuItem_receiving
                Me.Cursor = Cursors.WaitCursor
                ' The form and page fields are passed by reference, so the assignments in the
                ' called method land in CtrlFrmGoodsReceiving and TpGoodsReceiving, and later
                ' calls find the open form.
                Call CallGoodsReceivingToTabPage(PurchaseModule.ViewGoodsReceiving, CtrlFrmGoodsReceiving, Me.TpGoodsReceiving)
                Me.Cursor = Cursors.Default
            Case My.Resources.Str_Purchase_menuItem_bill
                Me.Cursor = Cursors.WaitCursor
                Call CallPurchaseBillToTabPage(PurchaseModule.ViewPurchaseBill, CtrlFrmPurchaseBill, Me.TpPurchaseBill)
                Me.Cursor = Cursors.Default
            Case My.Resources.Str_Purchase_menuItem_payment
                Me.Cursor = Cursors.WaitCursor
                Call CallPurchasePaymentToTabPage(PurchaseModule.ViewPurchasePayment, CtrlFrmPurchasePayment, Me.TpPurchasePayment)
                Me.Cursor = Cursors.Default
            Case My.Resources.Str_Purchase_menuItem_return
                Me.Cursor = Cursors.WaitCursor
                Call CallGoodsReturnToTabPage(PurchaseModule.ViewGoodsReturn, CtrlFrmGoodsReturn, Me.TpGoodsReturn)
                Me.Cursor = Cursors.Default
        End Select
        Me.ResumeLayout()
    End Sub
    ''' <summary>
    ''' Filtered overload, covering only the three screens whose methods accept a filter: purchase
    ''' order, goods receiving and bill. Payment and return captions match no case and open nothing.
    ''' The conversion payload is always Nothing, and the filter takes effect only when the screen
    ''' is not already open.
    ''' </summary>
    Public Sub CallPurchaseModuleScreen(ByVal MenuName As String, ByVal sqlfilter As String)
        Me.SuspendLayout()
        ' Here the wait cursor spans the whole Select, so it appears briefly even when no case
        ' matches.
        Me.Cursor = Cursors.WaitCursor
        Select Case MenuName
            Case My.Resources.Str_Purchase_MenuItem_Puchase_Order
                Call CallPurchaseOrderToTabPage(PurchaseModule.ViewPurchaseOrder, CtrlFrmPurchaseOrder, Me.TpPurchaseOrder, Nothing, sqlfilter)
            Case My.Resources.Str_Purchase_menuItem_receiving
                Call CallGoodsReceivingToTabPage(PurchaseModule.ViewGoodsReceiving, CtrlFrmGoodsReceiving, Me.TpGoodsReceiving, Nothing, sqlfilter)
            Case My.Resources.Str_Purchase_menuItem_bill
                Call CallPurchaseBillToTabPage(PurchaseModule.ViewPurchaseBill, CtrlFrmPurchaseBill, Me.TpPurchaseBill, Nothing, sqlfilter)
        End Select
        Me.Cursor = Cursors.Default
        Me.ResumeLayout()
    End Sub

#End Region

#Region "Goods Return"
    ''' <summary>
    ''' Goods return screen, with the same open-or-reselect flow. It is guarded by
    ''' m_dsGoodsReturnDetail on the CtrlFrmGoodsReturn field and takes a
    ''' PurchaseModuleConvertToInfo payload but no filter.
    ''' </summary>
    Public Sub CallGoodsReturnToTabPage(ByVal scName As PurchaseModule, ByRef UsrCtrl As XtraFrmGoodsReturn, ByRef TPage As DevExpress.XtraTab.XtraTabPage, Optional ByVal ConvertFromINfo As PurchaseModuleConvertToInfo = Nothing)
        Dim strTabCaption As String = String.Empty
        If Not UsrCtrl Is Nothing Then
            If Not CtrlFrmGoodsReturn.m_dsGoodsReturnDetail Is Nothing AndAlso CtrlFrmGoodsReturn.m_dsGoodsReturnDetail.HasChanges Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SalesOrderConvertToOtherWithData, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If Not ConvertFromINfo Is Nothing Then
                CtrlFrmGoodsReturn.FromConvertToInfo = ConvertFromINfo
                CtrlFrmGoodsReturn.InitConvertFromData()
            End If
            Me.XtraTabControlMain.SelectedTabPageIndex = Me.XtraTabControlMain.TabPages.IndexOf(TPage)
        Else
            UsrCtrl = New XtraFrmGoodsReturn
            ' Assigned before Show, so a return created from a conversion already carries its
            ' payload when the form loads.
            UsrCtrl.FromConvertToInfo = ConvertFromINfo
            strTabCaption = My.Resources.String_Target_Form_Name
            TPage = New DevExpress.XtraTab.XtraTabPage
            Me.XtraTabControlMain.TabPages.Add(TPage)
            TPage.Text = strTabCaption
            With UsrCtrl
                .TopLevel = False
                .Parent = Me.XtraTabControlMain.TabPages(Me.XtraTabControlMain.TabPages.IndexOf(TPage))
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Dock = DockStyle.Fill
                .Show()
            End With
            Me.XtraTabControlMain.SelectedTabPageIndex = Me.XtraTabControlMain.TabPages.IndexOf(TPage)
        End If
    End Sub
#End Region

#Region "Purchase Order"

    ''' <summary>
    ''' Purchase order screen, taking both a conversion payload and a filter.
    ''' CallPurchaseModuleScreen passes CtrlFrmPurchaseOrder as UsrCtrl, which is also the field the
    ''' guard and the conversion hand-off read, so all three refer to the same form.
    ''' </summary>
    Sub CallPurchaseOrderToTabPage(ByVal scName As PurchaseModule, ByRef UsrCtrl As XtraFrmPurchaseOrder, ByRef TPage As DevExpress.XtraTab.XtraTabPage, Optional ByVal ConvertFromINfo As PurchaseModuleConvertToInfo = Nothing, Optional ByVal sqlfilter As String = "")
        Dim strTabCaption As String = String.Empty
        If Not UsrCtrl Is Nothing Then
            ' With unsaved order lines the payload is dropped, not queued. A later call must pass
            ' it again once the detail DataSet no longer reports changes.
            If Not CtrlFrmPurchaseOrder.m_dsPurchaseOrderDetail Is Nothing AndAlso CtrlFrmPurchaseOrder.m_dsPurchaseOrderDetail.HasChanges Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SalesOrderConvertToOtherWithData, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If Not ConvertFromINfo Is Nothing Then
                CtrlFrmPurchaseOrder.FromConvertToInfo = ConvertFromINfo
                CtrlFrmPurchaseOrder.InitConvertFromData()
            End If
            Me.XtraTabControlMain.SelectedTabPageIndex = Me.XtraTabControlMain.TabPages.IndexOf(TPage)
        Else
            UsrCtrl = New XtraFrmPurchaseOrder
            UsrCtrl.FromConvertToInfo = ConvertFromINfo
            ' Empty by default. When called from the filtered CallPurchaseModuleScreen, it carries
            ' that caller's filter.
            UsrCtrl.SQLFilter = sqlfilter
            strTabCaption = My.Resources.String_Target_Form_Name_PurchaseOrder()
            TPage = New DevExpress.XtraTab.XtraTabPage
            Me.XtraTabControlMain.TabPages.Add(TPage)
            TPage.Text = strTabCaption
            With UsrCtrl
                .TopLevel = False
                .Parent = Me.XtraTabControlMain.TabPages(Me.XtraTabControlMain.TabPages.IndexOf(TPage))
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Dock = DockStyle.Fill
                .Show()
            End With
            Me.XtraTabControlMain.SelectedTabPageIndex = Me.XtraTabControlMain.TabPages.IndexOf(TPage)
        End If
    End Sub
#End Region

#Region "Goods Receiving"
    ''' <summary>
    ''' Goods receiving list, with the same flow and filter rule as the purchase order. The guard
    ''' watches m_dsGoodsReceivingDetail.
    ''' </summary>
    Sub CallGoodsReceivingToTabPage(ByVal scName As PurchaseModule, ByRef UsrCtrl As XtraFrmGoodsReceiving, ByRef TPage As DevExpress.XtraTab.XtraTabPage, Optional ByVal ConvertFromINfo As PurchaseModuleConvertToInfo = Nothing, Optional ByVal sqlfilter As String = "")
        Dim strTabCaption As String = String.Empty
        If Not UsrCtrl Is Nothing Then
            If Not CtrlFrmGoodsReceiving.m_dsGoodsReceivingDetail Is Nothing AndAlso CtrlFrmGoodsReceiving.m_dsGoodsReceivingDetail.HasChanges Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SalesOrderConvertToOtherWithData, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If Not ConvertFromINfo Is Nothing Then
                CtrlFrmGoodsReceiving.FromConvertToInfo = ConvertFromINfo
                ' FromConvertToInfo is replaced before InitConvertFromData runs, so the open form
                ' reads the new payload rather than the one it was created with.
                CtrlFrmGoodsReceiving.InitConvertFromData()
            End If
            Me.XtraTabControlMain.SelectedTabPageIndex = Me.XtraTabControlMain.TabPages.IndexOf(TPage)
        Else
            UsrCtrl = New XtraFrmGoodsReceiving
            UsrCtrl.FromConvertToInfo = ConvertFromINfo
            UsrCtrl.SQLFilter = sqlfilter
            strTabCaption = My.Resources.String_Target_Form_Name_GoodsReceivingList
            TPage = New DevExpress.XtraTab.XtraTabPage
            Me.XtraTabControlMain.TabPages.Add(TPage)
            TPage.Text = strTabCaption
            With UsrCtrl
                .TopLevel = False
                .Parent = Me.XtraTabControlMain.TabPages(Me.XtraTabControlMain.TabPages.IndexOf(TPage))
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Dock = DockStyle.Fill
                .Show()
            End With
            Me.XtraTabControlMain.SelectedTabPageIndex = Me.XtraTabControlMain.TabPages.IndexOf(TPage)
        End If
    End Sub
#End Region

#Region "Purchase Payment"
    ''' <summary>
    ''' Purchase payment list, handled by open-or-reselect with a conversion payload but no filter.
    ''' This matches the filtered CallPurchaseModuleScreen, which has no payment case.
    ''' </summary>
    Sub CallPurchasePaymentToTabPage(ByVal scName As PurchaseModule, ByRef UsrCtrl As XtraFrmPurchasePayment, ByRef TPage As DevExpress.XtraTab.XtraTabPage, Optional ByVal ConvertFromINfo As PurchaseModuleConvertToInfo = Nothing)
        Dim strTabCaption As String = String.Empty
        If Not UsrCtrl Is Nothing Then
            If Not CtrlFrmPurchasePayment.m_dsPurchasePaymentDetail Is Nothing AndAlso CtrlFrmPurchasePayment.m_dsPurchasePaymentDetail.HasChanges Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SalesOrderConvertToOtherWithData, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If Not ConvertFromINfo Is Nothing Then
                CtrlFrmPurchasePayment.FromConvertToInfo = ConvertFromINfo
                CtrlFrmPurchasePayment.InitConvertFromData()
            End If
            ' IndexOf returns -1 for a page no longer in TabPages, so this relies on
            ' TpPurchasePayment still being attached.
            Me.XtraTabControlMain.SelectedTabPageIndex = Me.XtraTabControlMain.TabPages.IndexOf(TPage)
        Else
            UsrCtrl = New XtraFrmPurchasePayment
            UsrCtrl.FromConvertToInfo = ConvertFromINfo
            strTabCaption = My.Resources.String_Target_Form_Name_PurchasePaymentList
            TPage = New DevExpress.XtraTab.XtraTabPage
            Me.XtraTabControlMain.TabPages.Add(TPage)
            TPage.Text = strTabCaption
            With UsrCtrl
                .TopLevel = False
                .Parent = Me.XtraTabControlMain.TabPages(Me.XtraTabControlMain.TabPages.IndexOf(TPage))
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Dock = DockStyle.Fill
                .Show()
            End With
            Me.XtraTabControlMain.SelectedTabPageIndex = Me.XtraTabControlMain.TabPages.IndexOf(TPage)
        End If
    End Sub
#End Region

#Region "Purchase Bill"
    ''' <summary>
    ''' Purchase bill list, the last filterable purchase screen. It behaves like the purchase order
    ''' method, with m_dsPurchaseBillDetail as the unsaved-change guard and the bill-list caption on
    ''' a new page.
    ''' </summary>
    Sub CallPurchaseBillToTabPage(ByVal scName As PurchaseModule, ByRef UsrCtrl As XtraFrmPurchaseBill, ByRef TPage As DevExpress.XtraTab.XtraTabPage, Optional ByVal ConvertFromINfo As PurchaseModuleConvertToInfo = Nothing, Optional ByVal sqlfilter As String = "")
        Dim strTabCaption As String = String.Empty
        If Not UsrCtrl Is Nothing Then
            If Not CtrlFrmPurchaseBill.m_dsPurchaseBillDetail Is Nothing AndAlso CtrlFrmPurchaseBill.m_dsPurchaseBillDetail.HasChanges Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SalesOrderConvertToOtherWithData, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If Not ConvertFromINfo Is Nothing Then
                CtrlFrmPurchaseBill.FromConvertToInfo = ConvertFromINfo
                CtrlFrmPurchaseBill.InitConvertFromData()
            End If
            Me.XtraTabControlMain.SelectedTabPageIndex = Me.XtraTabControlMain.TabPages.IndexOf(TPage)
        Else
            UsrCtrl = New XtraFrmPurchaseBill
            UsrCtrl.FromConvertToInfo = ConvertFromINfo
            ' Only a freshly built bill form receives the filter; the reselect branch above leaves
            ' an open form's filter unchanged.
            UsrCtrl.SQLFilter = sqlfilter
            strTabCaption = My.Resources.String_Target_Form_Name_PurchaseBillList
            TPage = New DevExpress.XtraTab.XtraTabPage
            Me.XtraTabControlMain.TabPages.Add(TPage)
            TPage.Text = strTabCaption
            With UsrCtrl
                .TopLevel = False
                .Parent = Me.XtraTabControlMain.TabPages(Me.XtraTabControlMain.TabPages.IndexOf(TPage))
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Dock = DockStyle.Fill
                .Show()
            End With
            Me.XtraTabControlMain.SelectedTabPageIndex = Me.XtraTabControlMain.TabPages.IndexOf(TPage)
        End If
    End Sub
#End Region

End Class

' Hosts sales-module and utility child forms inside tabs of XtraTabControlMain. A form and its tab
' page are created on the first request and reselected on later ones. Each Call...ToTabPage method
' takes the form and page ByRef, so the caller's pair of fields keeps them, and whether the form
' field is Nothing decides between the create path and the reselect path. CallSalesModuleScreen
' maps a menu caption to one of these methods. On reselect, the sales document screens refuse to
' switch while the open screen's detail DataSet has unsaved changes, and they can pass new
' conversion info to the open form. The navigation bar handlers restyle the tree view of the
' pressed group, send Sales, Purchasing and Operation clicks to their menu handlers, and open a
' default report menu for the Report group.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports Chronos.EStockCard.GlobalVariables
Imports System.IO.Path
Imports System.Threading.ThreadPool
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports DevExpress.XtraReports.UI
Imports EStockCardCustomReport.clsDTO
Imports EStockCardCustomReport

Partial Public Class XtraFrmMain
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Call Report"
    ''' <summary>
    ''' Creates the designer form on the first call, running InitScreen before its tab exists and
    ''' titling the tab from the multi-language resource string. Both arguments are ByRef, so the
    ''' new form and page are stored in the caller's fields and the next call takes the Else branch.
    ''' InitScreen runs on every call, so switching back to this tab also reinitializes the
    ''' designer.
    ''' </summary>
    Private Sub CallRptDesign(ByRef XtraFrmRptDesignCtrl As XtraFrmRptDesign, ByRef tp1 As DevExpress.XtraTab.XtraTabPage)
        Dim tpgText As String = ""
        If XtraFrmRptDesignCtrl Is Nothing Then
            XtraFrmRptDesignCtrl = New XtraFrmRptDesign

            XtraFrmRptDesignCtrl.InitScreen()

            '<Multi Languages Support>
            tpgText = My.Resources.String_FrmMain_tvUtil_ndDocumentTool_ndDocumentDesigner_Text
            '</Multi Languages Support>

            XtraTabControlMain.Dock = DockStyle.None
            pnlReportControl.Dock = DockStyle.None
            XtraTabControlMain.Dock = DockStyle.Fill

            ' The page is added to the control before the form is parented, because the form's
            ' Parent is looked up through IndexOf on the control's TabPages.
            tp1 = New DevExpress.XtraTab.XtraTabPage
            XtraTabControlMain.TabPages.Add(tp1)
            tp1.Text = tpgText
            With XtraFrmRptDesignCtrl
                .TopLevel = False
                ' IndexOf finds the page just added, so this resolves to tp1 itself. TopLevel must
                ' be False first, because Windows Forms will not add a top-level form to a parent
                ' control.
                .Parent = XtraTabControlMain.TabPages(XtraTabControlMain.TabPages.IndexOf(tp1))
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Dock = DockStyle.Fill
                .Show()
            End With
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(tp1)
        Else
            ' Reselect path: tp1 is expected to be the page created for this form on the earlier
            ' call.
            XtraFrmRptDesignCtrl.InitScreen()
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(tp1)
        End If

    End Sub
#End Region

#Region "Stock Edit"
    ''' <summary>
    ''' Follows the same create-or-reselect pattern as the report designer, but the page caption is
    ''' fixed text. InitScreen runs only once, on creation, after the page has been added and before
    ''' the form is parented and shown. Returning to the tab later only selects it and does not
    ''' reinitialize the form.
    ''' </summary>
    Private Sub CallStockEditToTabPage(ByRef XtraFrmStockEditCtrl As XtraFrmStockEdit, ByRef tp1 As DevExpress.XtraTab.XtraTabPage)
        Dim tpgText As String = ""
        If XtraFrmStockEditCtrl Is Nothing Then
            XtraFrmStockEditCtrl = New XtraFrmStockEdit

            tpgText = "Stock Edit"

            XtraTabControlMain.Dock = DockStyle.None
            pnlReportControl.Dock = DockStyle.None
            XtraTabControlMain.Dock = DockStyle.Fill

            tp1 = New DevExpress.XtraTab.XtraTabPage
            XtraTabControlMain.TabPages.Add(tp1)
            tp1.Text = tpgText

            ' Runs only on first creation. At this point the page exists but the form is not yet
            ' parented or visible.
            XtraFrmStockEditCtrl.InitScreen()

            With XtraFrmStockEditCtrl
                .TopLevel = False
                .Parent = XtraTabControlMain.TabPages(XtraTabControlMain.TabPages.IndexOf(tp1))
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Dock = DockStyle.Fill
                .Show()
            End With
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(tp1)
        Else
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(tp1)
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Toggles a node. GetNodeCount(True) counts all descendants, so a leaf node is left alone. An
    ''' expanded node is collapsed with ignoreChildren set to True, which keeps the expanded or
    ''' collapsed state of its descendants, so they reappear the same way when it is expanded again.
    ''' </summary>
    Private Sub ExpandNodeMG(ByVal currentNode As TreeNode)
        If currentNode.GetNodeCount(True) > 0 Then
            If currentNode.IsExpanded = False Then
                currentNode.Expand()
            Else
                currentNode.Collapse(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets only the second level of the tree. Each child of each root node gets regular 8.25pt
    ''' Tahoma and black text. Root nodes and deeper descendants keep their current font and colour.
    ''' A new Font object is created for each child node, and an empty tree changes nothing.
    ''' </summary>
    Private Sub ResetTreeNode(ByVal tree As TreeView)
        Dim i As Integer 'Loop outside node.
        Dim j As Integer 'Loop inside node.

        For i = 0 To tree.Nodes.Count - 1
            For j = 0 To tree.Nodes(i).Nodes.Count - 1
                tree.Nodes(i).Nodes(j).NodeFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                tree.Nodes(i).Nodes(j).ForeColor = Color.Black
            Next
        Next
    End Sub

#Region "All"

    ''' <summary>
    ''' Marks one page with the ellipse icon and a 3D border. SetAllTabInactive clears these same
    ''' two properties on every page.
    ''' </summary>
    Private Sub SetInactiveTab(ByVal tp1 As XtraTabPage)
        tp1.Image = My.Resources.ellipse_16
        tp1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    End Sub
    ''' <summary>
    ''' The page count is read once, which is enough because the loop changes page properties and
    ''' not the collection. With no pages the loop does not run.
    ''' </summary>
    Private Sub SetAllTabInactive()
        Dim ind As Integer
        Dim countTab As Integer = XtraTabControlMain.TabPages.Count
        For ind = 0 To countTab - 1
            XtraTabControlMain.TabPages(ind).Image = Nothing
            XtraTabControlMain.TabPages(ind).BorderStyle = Windows.Forms.BorderStyle.None
        Next
    End Sub


#Region " Handles "

    ''' <summary>
    ''' Dispatches on PressedGroup, the group that was clicked. A click that hits no group matches
    ''' no branch and does nothing. The tree view display settings are applied again on every click,
    ''' not once at startup.
    ''' </summary>
    Private Sub NavBarControl_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NavBarControl.MouseClick

        If NavBarControl.PressedGroup Is NavBarGroupOperation Then
            tvOperation.FullRowSelect = False
            tvOperation.ShowLines = False
            tvOperation.ShowPlusMinus = False
            tvOperation.HotTracking = True
            tvOperation.HideSelection = False

            ' Calls the operation menu's group-click handler directly, with UserCtrlOperationMenu
            ' as sender and Operation as the second argument.
            UserCtrlOperationMenu_ClickMenuGroup(UserCtrlOperationMenu, Operation)

        ElseIf NavBarControl.PressedGroup Is NavBarGroupRc Then
            tvRC.FullRowSelect = False
            tvRC.HotTracking = True
            tvRC.Indent = 20
            tvRC.ShowPlusMinus = True
            tvRC.HideSelection = False
            tvRC.ShowLines = True
        ElseIf NavBarControl.PressedGroup Is NavBarGroupReport Then
            tvreport.FullRowSelect = False
            tvreport.HotTracking = True
            tvreport.Indent = 20
            tvreport.ShowPlusMinus = True
            tvreport.HideSelection = False
            tvreport.ShowLines = True


            ' The second-level fonts of the report tree are reset before a report menu opens, so
            ' each click on the Report group starts with regular black text on those nodes.
            ResetTreeNode(tvreport)

            ' The package_module setting chooses the default report menu. A value equal to the
            ' string EMO opens the sales-manage menu with a fixed caption. Any other value,
            ' including an empty one, opens the inventory menu under CATEGORY_STOCK.
            If My.Settings.package_module = "EMO" Then
                CallMenuReportToTab(mdHelper.MODULES.SALES_MANAGE, "", "×รุป รายงานใบจอง ขายและอนุมัติการขาย", False, False, , True)
            Else
                CallMenuReportToTab(mdHelper.MODULES.INVENTORY, String.Empty, mdHelper.MODULES.CATEGORY_STOCK, , , , True)
            End If

        ElseIf NavBarControl.PressedGroup Is NavBarGroupUtilities Then
            tvUtil.FullRowSelect = False
            tvUtil.HotTracking = True
            tvUtil.Indent = 20
            tvUtil.ShowPlusMinus = True
            tvUtil.HideSelection = False
            tvUtil.ShowLines = True
        ElseIf NavBarControl.PressedGroup Is NavBarGroupSales Then
            ' Sales and Purchasing go to their menu handlers first, and then ActiveGroup is set to
            ' the group that was clicked, so that group is the one shown.
            UserCtrlSalesMenu_ClickMenuGroup(UserCtrlSalesMenu, Sales)
            NavBarControl.ActiveGroup = NavBarGroupSales
        ElseIf NavBarControl.PressedGroup Is NavBarGroupPurchasing Then
            UserCtrlPurchaseMenu_ClickMenuGroup(UserCtrlPurchaseMenu, Purchasing)
            NavBarControl.ActiveGroup = NavBarGroupPurchasing
        End If
    End Sub

    ''' <summary>
    ''' When the pane collapses, the side splitter is disabled so the pane cannot be resized, and
    ''' the nav bar border is removed. In any other state only the splitter is enabled again, and
    ''' the border style stays as it was last set.
    ''' </summary>
    Private Sub NavBarControl_NavPaneStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NavBarControl.NavPaneStateChanged
        If NavBarControl.OptionsNavPane.NavPaneState = DevExpress.XtraNavBar.NavPaneState.Collapsed Then
            SideSplitter.Enabled = False
            NavBarControl.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Else
            SideSplitter.Enabled = True
        End If
    End Sub

#End Region

#End Region

#Region "Sales Module"

#Region "Screen Navigator"
    ''' <summary>
    ''' Opens a sales document screen by its Thai menu caption or the sales start page's button
    ''' caption (XtraUserCtrlSalesMenu). The caption must match exactly, and
    ''' an unknown caption does nothing. Layout is suspended while the tab is added and resumed at
    ''' the end.
    ''' </summary>
    Public Sub CallSalesModuleScreen(ByVal MenuName As String)
        ' The main form's layout stays suspended until ResumeLayout at the end, covering the tab
        ' and form creation done by the callee.
        SuspendLayout()

        ' A Case with two values matches when MenuName equals either one. The wait cursor is set
        ' and reset inside each case, so a caption that matches nothing leaves the cursor
        ' unchanged.
        Select Case MenuName
            Case Is = "ใบเสนอราคา", "Sales Quote"
                Me.Cursor = Cursors.WaitCursor
                ' Each case passes a SalesModule value, a form field and a tab field. The callees
                ' shown below take the last two ByRef and fill them on first use, so later calls
                ' with the same caption reselect that tab.
                CallSalesQuotationToTabPage(SalesModule.ViewSalesQuote, CtrlFrmSalesQuote, TpSalesQuote)
                Me.Cursor = Cursors.Default
            Case Is = "ใบสั่งขายและเบิกสินค้า", "Sales Order"
                Me.Cursor = Cursors.WaitCursor
                CallSalesOrderToTabPage(SalesModule.ViewSalesOrder, CtrlFrmSalesOrder, TpSalesOrder)
                Me.Cursor = Cursors.Default
            Case Is = "ใบเบิกสินค้า", "Pick List"
                Me.Cursor = Cursors.WaitCursor
                CallSalesPickingToTabPage(SalesModule.ViewSalesPicking, CtrlFrmSalesPicking, TpSalesPicking)
                Me.Cursor = Cursors.Default
            Case Is = "ใบจัดสินค้า", "Packing"
                Me.Cursor = Cursors.WaitCursor
                CallSalesPackListToTabPage(SalesModule.ViewSalesPackList, CtrlFrmSalesPackList, TpSalesPackList)
                Me.Cursor = Cursors.Default
            Case Is = "ใบส่งสินค้า", "Shipment"
                Me.Cursor = Cursors.WaitCursor
                CallSalesShippingToTabPage(SalesModule.ViewSalesShipping, CtrlFrmSalesShipping, TpSalesShipping)
                Me.Cursor = Cursors.Default
            Case Is = "ใบสั่งจำหน่าย", "Delivery Order"
                Me.Cursor = Cursors.WaitCursor
                CallSalesDeliveryOrderToTabPage(SalesModule.ViewSalesDeliveryOrder, CtrlFrmSalesDeliveryOrder, TpSalesDeliveryOrder)
                Me.Cursor = Cursors.Default
            ' Only the Thai caption is accepted here; there is no English alias for this screen.
            Case Is = "บันทึกขายพร้อมใบกำกับภาษี"
                Me.Cursor = Cursors.WaitCursor
                CallSalesInvoiceToTabPage(SalesModule.ViewSalesInvoice, CtrlFrmSalesInvoice, TpSalesInvoice)
                Me.Cursor = Cursors.Default
            ' The English alias has two spaces between its words, and matching is exact, so Sales
            ' Return written with one space does not reach this case.
            Case Is = "รับคืนสินค้าจากการขาย", "Sales  Return"
                Me.Cursor = Cursors.WaitCursor
                CallSalesReturnToTabPage(SalesModule.ViewSalesReturn, CtrlFrmSalesReturn, TpSalesReturn)
                Me.Cursor = Cursors.Default
            ' Like the invoice case, this accepts only the Thai caption.
            Case Is = "ใบรับชำระค่าสินค้า" '<REV#1>
                Me.Cursor = Cursors.WaitCursor
                CallSalesReceivePayToTabPage(SalesModule.ViewSalesReceivePay, CtrlFrmSalesReceivePay, TpSalesReceivePay)
                Me.Cursor = Cursors.Default
            Case Is = "ขายสด/ชำระเงินสด", "Cash Sales" '<REV#8>
                Me.Cursor = Cursors.WaitCursor
                CallCashSalesToTabPage(SalesModule.ViewCashSales, CtrlFrmCashSales, TpCashSales)
                Me.Cursor = Cursors.Default
        End Select ' <Sales Module Menu>
        ResumeLayout()
    End Sub
    ''' <summary>
    ''' Overload that carries a SQL filter, for the four screens listed. Any other caption does
    ''' nothing, although the wait cursor is still set and reset around the Select. For the invoice
    ''' and delivery order screens, the filter reaches the form only when that form is first created
    ''' here; the reselect path does not use the sqlfilter argument.
    ''' </summary>
    Public Sub CallSalesModuleScreen(ByVal MenuName As String, ByVal sqlfilter As String)
        SuspendLayout()
        Me.Cursor = Cursors.WaitCursor
        Select Case MenuName
            Case Is = "ใบสั่งขายและเบิกสินค้า", "Sales Order"
                ' Leaving the optional argument empty keeps ConvertFromINfo as Nothing, so no
                ' conversion info is passed with the filter.
                CallSalesOrderToTabPage(SalesModule.ViewSalesOrder, CtrlFrmSalesOrder, TpSalesOrder, , sqlfilter)
            Case Is = "ใบสั่งจำหน่าย", "Delivery Order"
                CallSalesDeliveryOrderToTabPage(SalesModule.ViewSalesDeliveryOrder, CtrlFrmSalesDeliveryOrder, TpSalesDeliveryOrder, , sqlfilter)
            Case Is = "ใบเบิกสินค้า", "Pick List"
                CallSalesPickingToTabPage(SalesModule.ViewSalesPicking, CtrlFrmSalesPicking, TpSalesPicking, , sqlfilter)
            Case Is = "บันทึกขายพร้อมใบกำกับภาษี"
                CallSalesInvoiceToTabPage(SalesModule.ViewSalesInvoice, CtrlFrmSalesInvoice, TpSalesInvoice, , sqlfilter)
        End Select
        Me.Cursor = Cursors.Default
        ResumeLayout()
    End Sub
#End Region


#Region "Describtion Call Sales Return To TabPage"
    ''' <summary>
    '''   Call Sales Return To TabPage.
    '''   This method will call Sales Return Form into specific TabPage.
    '''   Then we will pass SalesModule in Enum type and pass the TabPage that will use for placing the UseControl.
    '''   
    ''' </summary>
    ''' <param name="scName">
    ''' SalesModule:
    '''     SalesModule module.
    ''' </param>
    ''' <param name="UsrCtrl">
    ''' usrCtrlSalesReturn:
    '''     SalesReturn UserControl.
    ''' </param>
    ''' <param name="TPage">
    ''' XtraTabPage:
    '''     TabPage that serve as placing the UserControl
    ''' </param>
#End Region
    ''' <summary>
    ''' On first call, creates the return form, gives it the conversion info and titles its page
    ''' with a fixed Thai caption. On later calls it works through the form field
    ''' CtrlFrmSalesReturn, which is the same field passed as UsrCtrl when CallSalesModuleScreen is
    ''' the caller. Unsaved detail changes block the switch; otherwise any new conversion info is
    ''' assigned and InitConvertFromData reloads the open screen from it.
    ''' </summary>
    Public Sub CallSalesReturnToTabPage(ByVal scName As SalesModule, ByRef UsrCtrl As XtraFrmSalesReturn, ByRef TPage As XtraTabPage, Optional ByVal ConvertFromINfo As SalesModuleConvertToInfo = Nothing)
        Dim Conf As String = String.Empty

        If UsrCtrl Is Nothing Then
            UsrCtrl = New XtraFrmSalesReturn
            ' Set before Show, so it is already in place when Show raises the form's Load event.
            ' It is Nothing when the caller passed no conversion source.
            UsrCtrl.FromConvertToInfo = ConvertFromINfo

            Conf = "รับคืนสินค้าจากการขาย"

            TPage = New DevExpress.XtraTab.XtraTabPage
            XtraTabControlMain.TabPages.Add(TPage)
            TPage.Text = Conf
            With UsrCtrl
                .TopLevel = False
                .Parent = XtraTabControlMain.TabPages(XtraTabControlMain.TabPages.IndexOf(TPage))
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Dock = DockStyle.Fill
                .Show()
            End With
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(TPage)
        Else
            ' The Nothing check comes first because the detail DataSet may not be loaded yet.
            ' HasChanges is True after any row is added, changed or deleted and not yet accepted.
            ' In that case an information box is shown and the method exits without selecting the
            ' tab or applying the new conversion info.
            If Not CtrlFrmSalesReturn.m_dsSalesReturnDetail Is Nothing Then
                If CtrlFrmSalesReturn.m_dsSalesReturnDetail.HasChanges() Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, "นโปรดทำรายการปัจจุบันให้เสร็จสิ้นเสียก่อน", My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If
            ' With no conversion info, the open screen keeps its current data and only its tab is
            ' selected.
            If Not ConvertFromINfo Is Nothing Then
                'Set FromConverToInfo Property in Control SalesReturn
                CtrlFrmSalesReturn.FromConvertToInfo = ConvertFromINfo
                'Initiate Screen using FromConvertFromInfo PROPERTY as primary key.
                CtrlFrmSalesReturn.InitConvertFromData()
            End If
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(TPage)

        End If

    End Sub
#Region "Describtion Call Sales ReceivePay To TabPage"
    ''' <summary>
    '''   Call Sales ReceivePay To TabPage.
    '''   This method will call Sales ReceivePay Form into specific TabPage.
    '''   Then we will pass SalesModule in Enum type and pass the TabPage that will use for placing the UseControl.
    '''   
    ''' </summary>
    ''' <param name="scName">
    ''' SalesModule:
    '''     SalesModule module.
    ''' </param>
    ''' <param name="UsrCtrl">
    ''' usrCtrlSalesReceivePay:
    '''     SalesReceivePay UserControl.
    ''' </param>
    ''' <param name="TPage">
    ''' XtraTabPage:
    '''     TabPage that serve as placing the UserControl
    ''' </param>
#End Region
    ''' <summary>
    ''' Same create-or-reselect pattern as the sales return method, with its own fixed Thai page
    ''' caption and its own detail DataSet check. On reselect, new conversion info is assigned to
    ''' FromConvertToInfo of the open form, and that assignment is the only change made to the form
    ''' from here.
    ''' </summary>
    Public Sub CallSalesReceivePayToTabPage(ByVal scName As SalesModule, ByRef UsrCtrl As XtraFrmSalesReceivePayment, ByRef TPage As XtraTabPage, Optional ByVal ConvertFromINfo As SalesModuleConvertToInfo = Nothing)
        Dim Conf As String = String.Empty

        If UsrCtrl Is Nothing Then
            UsrCtrl = New XtraFrmSalesReceivePayment
            ' Conversion info, possibly Nothing, is assigned before Show, the same way as for
            ' sales return.
            UsrCtrl.FromConvertToInfo = ConvertFromINfo

            Conf = "รับชำระค่าสินค้า"

            TPage = New DevExpress.XtraTab.XtraTabPage
            XtraTabControlMain.TabPages.Add(TPage)
            TPage.Text = Conf
            With UsrCtrl
                .TopLevel = False
                .Parent = XtraTabControlMain.TabPages(XtraTabControlMain.TabPages.IndexOf(TPage))
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Dock = DockStyle.Fill
                .Show()
            End With
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(TPage)
        Else
            ' The unsaved-change check reads CtrlFrmSalesReceivePay, which is the field passed as
            ' UsrCtrl when CallSalesModuleScreen calls this method. If it has pending changes, the
            ' tab switch is refused.
            If Not CtrlFrmSalesReceivePay.m_dsSalesReceivePayDetail Is Nothing Then
                If CtrlFrmSalesReceivePay.m_dsSalesReceivePayDetail.HasChanges() Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, "นโปรดทำรายการปัจจุบันให้เสร็จสิ้นเสียก่อน", My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If
            ' When new conversion info arrives for an already open form, the form's property is
            ' replaced and the tab is then brought forward.
            If Not ConvertFromINfo Is Nothing Then
                'Set FromConverToInfo Property in Control SalesReceivePay
                CtrlFrmSalesReceivePay.FromConvertToInfo = ConvertFromINfo
            End If
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(TPage)
        End If

    End Sub

#Region "Describtion Call CashSales_CreditCardSales_CreditVoucherSales To TabPage"
    ''' <summary>
    '''   Call CashSales_CreditCardSales_CreditVoucherSales To TabPage.
    '''   This method will call CashSales_CreditCardSales_CreditVoucherSales Form into specific TabPage.
    '''   Then we will pass SalesModule in Enum type and pass the TabPage that will use for placing the UseControl.
    '''   
    ''' </summary>
    ''' <param name="scName">
    ''' SalesModule:
    '''     SalesModule module.
    ''' </param>
    ''' <param name="UsrCtrl">
    ''' usrCtrlCashSales_CreditCardSales_CreditVoucherSales:
    '''     CashSales Control.
    ''' </param>
    ''' <param name="TPage">
    ''' XtraTabPage:
    '''     TabPage that serve as placing the Control
    ''' </param>
#End Region
    ''' <summary>
    ''' Create-or-reselect for the cash sales form, matching the receive-payment method: fixed Thai
    ''' page caption, conversion info set before Show, and a pending-change check on
    ''' m_dsCashSalesOrderDetail that blocks the switch. On reselect, new conversion info is only
    ''' assigned to the open form's property.
    ''' </summary>
    Public Sub CallCashSalesToTabPage(ByVal scName As SalesModule, ByRef UsrCtrl As XtraFrmCashSalesOrder, ByRef TPage As XtraTabPage, Optional ByVal ConvertFromINfo As SalesModuleConvertToInfo = Nothing)
        Dim Conf As String = String.Empty

        If UsrCtrl Is Nothing Then
            UsrCtrl = New XtraFrmCashSalesOrder
            UsrCtrl.FromConvertToInfo = ConvertFromINfo

            Conf = "ขายสด/ชำระเงินสด"

            TPage = New DevExpress.XtraTab.XtraTabPage
            XtraTabControlMain.TabPages.Add(TPage)
            TPage.Text = Conf
            With UsrCtrl
                .TopLevel = False
                .Parent = XtraTabControlMain.TabPages(XtraTabControlMain.TabPages.IndexOf(TPage))
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Dock = DockStyle.Fill
                .Show()
            End With
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(TPage)
        Else
            ' The open form is reached through CtrlFrmCashSales. If its detail DataSet has pending
            ' edits, the user is informed and the current tab stays selected.
            If Not CtrlFrmCashSales.m_dsCashSalesOrderDetail Is Nothing Then
                If CtrlFrmCashSales.m_dsCashSalesOrderDetail.HasChanges() Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, "นโปรดทำรายการปัจจุบันให้เสร็จสิ้นเสียก่อน", My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If
            If Not ConvertFromINfo Is Nothing Then
                'Set FromConverToInfo Property in Control CashSales
                CtrlFrmCashSales.FromConvertToInfo = ConvertFromINfo
            End If
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(TPage)

        End If

    End Sub
#Region "Describtion Call SalesInvoice To TabPage"
    ''' <summary>
    '''   Call Sales Invoice To TabPage.
    '''   This method will call Sales Invoice Form into specific TabPage.
    '''   Then we will pass SalesModule in Enum type and pass the TabPage that will use for placing the UseControl.
    '''   
    ''' </summary>
    ''' <param name="scName">
    ''' SalesModule:
    '''     SalesModule module.
    ''' </param>
    ''' <param name="UsrCtrl">
    ''' usrCtrlSalesInvoice:
    '''     SalesInvoice UserControl.
    ''' </param>
    ''' <param name="TPage">
    ''' XtraTabPage:
    '''     TabPage that serve as placing the UserControl
    ''' </param>
#End Region
    ''' <summary>
    ''' Works like the sales return method but also takes sqlfilter, which defaults to an empty
    ''' string. On reselect, the filter argument is not used, and new conversion info is assigned
    ''' and followed by InitConvertFromData so the open invoice screen reloads from it.
    ''' </summary>
    Public Sub CallSalesInvoiceToTabPage(ByVal scName As SalesModule, ByRef UsrCtrl As XtraFrmInvoiceNo, ByRef TPage As XtraTabPage, Optional ByVal ConvertFromINfo As SalesModuleConvertToInfo = Nothing, Optional ByVal sqlfilter As String = "")
        Dim Conf As String = String.Empty

        If UsrCtrl Is Nothing Then
            UsrCtrl = New XtraFrmInvoiceNo
            UsrCtrl.FromConvertToInfo = ConvertFromINfo

            Conf = "บันทึกขายพร้อมใบกำกับภาษี"

            TPage = New DevExpress.XtraTab.XtraTabPage
            XtraTabControlMain.TabPages.Add(TPage)
            TPage.Text = Conf
            With UsrCtrl
                .TopLevel = False
                .Parent = XtraTabControlMain.TabPages(XtraTabControlMain.TabPages.IndexOf(TPage))
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Dock = DockStyle.Fill
                ' The filter is set inside the With block after docking and just before Show, so
                ' it is already on the form when Show raises Load.
                .SQLFilter = sqlfilter
                .Show()
            End With
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(TPage)
        Else
            ' Pending changes in the open invoice's detail DataSet stop the method before any
            ' conversion info is applied.
            If Not CtrlFrmSalesInvoice.m_dsSalesInvoiceDetail Is Nothing Then
                If CtrlFrmSalesInvoice.m_dsSalesInvoiceDetail.HasChanges() Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, "นโปรดทำรายการปัจจุบันให้เสร็จสิ้นเสียก่อน", My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If
            If Not ConvertFromINfo Is Nothing Then
                'Set FromConverToInfo Property in Control SalesInvoice
                CtrlFrmSalesInvoice.FromConvertToInfo = ConvertFromINfo
                'Initiate Screen using FromConvertFromInfo PROPERTY as primary key.
                CtrlFrmSalesInvoice.InitConvertFromData()
            End If
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(TPage)

        End If

    End Sub
#Region "Describtion Call SalesDeliveryOrder To TabPage"
    ''' <summary>
    '''   Call Sales DeliveryOrder To TabPage.
    '''   This method will call Sales DeliveryOrder Form into specific TabPage.
    '''   Then we will pass SalesModule in Enum type and pass the TabPage that will use for placing the UseControl.
    '''   
    ''' </summary>
    ''' <param name="scName">
    ''' SalesModule:
    '''     SalesModule module.
    ''' </param>
    ''' <param name="UsrCtrl">
    ''' usrCtrlSalesDeliveryOrder:
    '''     SalesDeliveryOrder UserControl.
    ''' </param>
    ''' <param name="TPage">
    ''' XtraTabPage:
    '''     TabPage that serve as placing the UserControl
    ''' </param>
#End Region
    ''' <summary>
    ''' Same pattern as the invoice method, except that the filter and the conversion info are both
    ''' set right after construction, before the page exists. On reselect, unsaved detail changes
    ''' block the switch; otherwise new conversion info is assigned and the open screen reloads from
    ''' it.
    ''' </summary>
    Public Sub CallSalesDeliveryOrderToTabPage(ByVal scName As SalesModule, ByRef UsrCtrl As XtraFrmSalesDeliveryOrder, ByRef TPage As XtraTabPage, Optional ByVal ConvertFromINfo As SalesModuleConvertToInfo = Nothing, Optional ByVal sqlfilter As String = "")
        Dim Conf As String = String.Empty

        If UsrCtrl Is Nothing Then
            UsrCtrl = New XtraFrmSalesDeliveryOrder
            UsrCtrl.FromConvertToInfo = ConvertFromINfo
            UsrCtrl.SQLFilter = sqlfilter

            Conf = "ใบสั่งจำหน่าย"

            TPage = New DevExpress.XtraTab.XtraTabPage
            XtraTabControlMain.TabPages.Add(TPage)
            TPage.Text = Conf
            With UsrCtrl
                .TopLevel = False
                .Parent = XtraTabControlMain.TabPages(XtraTabControlMain.TabPages.IndexOf(TPage))
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Dock = DockStyle.Fill
                .Show()
            End With
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(TPage)
        Else
            If Not CtrlFrmSalesDeliveryOrder.m_dsSalesDeliveryOrderDetail Is Nothing Then
                If CtrlFrmSalesDeliveryOrder.m_dsSalesDeliveryOrderDetail.HasChanges() Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, "นโปรดทำรายการปัจจุบันให้เสร็จสิ้นเสียก่อน", My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If
            If Not ConvertFromINfo Is Nothing Then
                'Set FromConverToInfo Property in Control SalesDeliveryOrder
                CtrlFrmSalesDeliveryOrder.FromConvertToInfo = ConvertFromINfo
                ' Runs after the property has been assigned, so the reload sees the new conversion
                ' info rather than the info the form was opened with.
                CtrlFrmSalesDeliveryOrder.InitConvertFromData()
            End If
            XtraTabControlMain.SelectedTabPageIndex = XtraTabControlMain.TabPages.IndexOf(TPage)
        End If
    End Sub
#End Region

End Class

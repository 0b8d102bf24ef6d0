' The rest of what the main window's pieces name: the session (licence, connection, company) under
' their names, the company heading, the navigation layout file, the menu start pages, the utilities
' tree's node texts and the report types of the report tree.
Partial Public Class XtraFrmMain

#Region "Licence, connection, company"
    Private ReadOnly Property _License As Licensing.clsLicenseManager
        Get
            Return g_LicenseManager
        End Get
    End Property

    Private ReadOnly Property _AppLicenseManager As Licensing.clsLicenseManager
        Get
            Return g_LicenseManager
        End Get
    End Property

    ''' <summary>True while the licence in place is the trial.</summary>
    Private ReadOnly Property IsTrial As Boolean
        Get
            Return g_LicenseManager IsNot Nothing AndAlso g_LicenseManager.IsEvalution
        End Get
    End Property

    ''' <summary>True when the copy runs on the trial licence file of the free version.</summary>
    Private Function UseLicenseFile() As Boolean
        Return gFCversion
    End Function

    ''' <summary>The licence files' publisher and application folders.</summary>
    Private ReadOnly Property CstKey As String
        Get
            Return g_AppCompanyName
        End Get
    End Property

    Private ReadOnly Property PrKey As String
        Get
            Return g_AppProductName
        End Get
    End Property

    ''' <summary>The connection the company profile is read through.</summary>
    Private ReadOnly Property CurrentLicense As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    Private ReadOnly Property CompanyProfileID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    ' Columns of the company profile (LookupCompanyProfile) the heading shows.
    Private Const Organization_RegNo As String = "CompanyNo"
    Private Const Organization_Addr1 As String = "DisplayAddress"
    Private Const Organization_Addr2 As String = "TelNo"
    Private Const Organization_Addr3 As String = "FaxNo"
    Private Const Organization_GSTNo As String = "CompanyNo"

    ''' <summary>Shows the company and licence in the window's caption and the licence strip.</summary>
    Private Sub SetupOrganizationInfo(ByVal regNo As String, ByVal addr1 As String, ByVal addr2 As String, ByVal addr3 As String, ByVal gstNo As String, ByVal machineName As String, ByVal installedDate As Date)
        Me.Text = g_ProductEdition & " - " & gCompanyName & " (" & regNo & ") - " & machineName
        Me.lycctrlRemainDays.Text = If(installedDate = Nothing, String.Empty, Format(installedDate, g_DateFormat))
    End Sub

    ' The settings the order and picking screens read, loaded with the company.
    Private DisallowViewMaterialUOMOnExcelFormat As Boolean
    Private AllowedBringingOrderBySalesOrderToPickingList As Boolean

    ''' <summary>Language setting value of Thai.</summary>
    Private Const LanguageTh As String = "th-TH"

    ''' <summary>Prefix of the program's lines in the log.</summary>
    Private Const MyProccessWriteConstant As String = "[eStockCard] "

    Private Sub WriteProcessLog(ByVal message As String)
        SystemLogging.WriteLog(message)
    End Sub

    ''' <summary>Ends the program after the exit was confirmed: the connection is closed and every window closes.</summary>
    Private Sub SendEndApp()
        If g_DbConnection IsNot Nothing Then g_DbConnection.CloseDB()
        Application.ExitThread()
    End Sub
#End Region

#Region "Window"
    ''' <summary>Builds the navigation trees' nodes.</summary>
    Private Sub _SetupComponents()
        RebuildAllTree()
        ' The trees the localization names node by node take its shape (localizeMainFrm fills
        ' the texts the click handlers compare with): top nodes with this many children each.
        NodeShape(tvOperation, 6)
        ' Its one top node has no text, so it stays open: its entries are what the group shows.
        ' Opened inside an update, which lays the tree out once instead of scrolling its window
        ' (Mono waits there on the display, which another thread's open message box holds).
        tvOperation.BeginUpdate()
        tvOperation.Nodes(0).Expand()
        tvOperation.EndUpdate()
        NodeShape(tvRC, 7, 0, 0, 0, 0, 0, 3, 2)
        NodeShape(tvUtil, 0, 2, 3, 1)
        NodeShape(tvreport, 11, 1, 3, 4, 11, 2, 8, 5, 0)
        ' The nodes the click handlers name that the localization leaves out: the utilities under a
        ' further top node (no text, so kept open like tvOperation's), the PDA centre under the data
        ' node, and the item group's further lists. Like the trees' other nodes they carry no key.
        Dim util As TreeNode = tvUtil.Nodes.Add(String.Empty)
        For Each caption As String In {NodeText_LabelReprint, NodeText_StockEdit, String_FrmMain_tvUtil_nd_nd26_Text, NodeText_ImportInventoryFromExcel}
            util.Nodes.Add(caption)
        Next
        tvUtil.BeginUpdate()
        util.Expand()
        tvUtil.EndUpdate()
        tvUtil.Nodes(2).Nodes.Add(String_FrmMain_tvUtil_ndData_nd20_Text)
        For Each caption As String In {My.Resources.String_FrmMain_tvRC_ndItem_nd17_Text, My.Resources.String_FrmMain_tvRC_ndItem_nd21_Text,
                                       My.Resources.String_FrmMain_tvRC_ndItem_nd15_Text, My.Resources.String_FrmMain_tvRC_ndItem_nd13_Text, "Price Group Setup"}
            tvRC.Nodes(0).Nodes.Add(caption)
        Next
    End Sub

    ''' <summary>The navigation trees built again as the window's Load leaves them (after an activation or
    ''' an edition change): built, localized, and the report tree's report nodes kept.</summary>
    Public Sub RebuildNavigation()
        Dim reports As TreeNode() = tvreport.Nodes.Cast(Of TreeNode).ToArray()
        _SetupComponents()
        Call New clsChronosLocalization(Me, False).Localize()
        tvreport.Nodes.Clear()
        tvreport.Nodes.AddRange(reports)
    End Sub

    Private Shared Sub NodeShape(ByVal tree As TreeView, ByVal ParamArray children As Integer())
        tree.Nodes.Clear()
        For Each count As Integer In children
            Dim top As TreeNode = tree.Nodes.Add(String.Empty)
            For i As Integer = 1 To count
                top.Nodes.Add(String.Empty)
            Next
        Next
    End Sub

    ''' <summary>The report tree as the user last had it: its nodes in the default style, the groups open.</summary>
    Private Sub LoadFavouriteData(ByVal tree As TreeView)
        ResetTreeNode(tree)
        For Each node As TreeNode In tree.Nodes
            node.Expand()
        Next
    End Sub

    ''' <summary>This window, under the name the product registration handler uses.</summary>
    Private ReadOnly Property DevScreen As XtraFrmMain
        Get
            Return Me
        End Get
    End Property

    ''' <summary>This window, under the name the report tab helpers use.</summary>
    Private ReadOnly Property MDIMainScreen As XtraFrmMain
        Get
            Return Me
        End Get
    End Property

    ''' <summary>Shows the clicked sales node in the window's caption.</summary>
    Private Sub SetFrmCaption(ByVal node As TreeNode)
        Me.Text = g_ProductEdition & " - " & node.Text
    End Sub

    ''' <summary>Expands or collapses the clicked utilities node.</summary>
    Private Sub AddExpandCollapseSign(ByVal node As TreeNode)
        If node.Nodes.Count = 0 Then Exit Sub
        If node.IsExpanded Then node.Collapse() Else node.Expand()
    End Sub

    ''' <summary>The controls of a type within a control, searched through its children.</summary>
    Private Function FindControlsByType(ByVal found As List(Of Control), ByVal parent As Control, ByVal controlType As Type) As List(Of Control)
        For Each child As Control In parent.Controls
            If controlType.IsInstanceOfType(child) Then found.Add(child)
            FindControlsByType(found, child, controlType)
        Next
        Return found
    End Function

    ''' <summary>Called from the refresh timer's path: the empty-report message is only shown on a user's refresh.</summary>
    Private IsOnAutoRefreshTimer As Boolean

    ''' <summary>The max view of a report tab's grid and of the alert, month-end and stock-take reports.</summary>
    Private Sub ViewCtrl(ByVal ctrl As XtraUserctrlGC)
        doubleclick(ctrl)
    End Sub

    Private Sub MaxView_AlertDetail()
        ShowAlertDetailMaxView()
    End Sub

    Private Sub MaxMonthEnd_View()
        ShowMthEndMaxView()
    End Sub

    Private Sub MaxStockTake_View()
        ShowStkTakeMaxView()
    End Sub

    ''' <summary>The max view button applies to the report tabs (the report panel is shown for them).</summary>
    Private Sub UpdateMaxViewEnabled()
        Me.cmdMaxView.Enabled = Me.pnlReportControl.Visible
    End Sub

    ''' <summary>Print detail applies to the report tree's grids (their tab's Tag holds the report control).</summary>
    Private Sub UpdatePrintDetailEnabled(ByVal tab As DevExpress.XtraTab.XtraTabPage)
        Me.chkPrintDetail.Enabled = tab IsNot Nothing AndAlso TypeOf tab.Tag Is XtraUserctrlGC
    End Sub

    ''' <summary>After an activation: the skin, trees, edition and privileges are set again for the new licence.</summary>
    Public Sub ReloadAfterActivation()
        ReloadSkinOnMain()
        RebuildNavigation()
        SetupProductEdition()
        SetupMenuAccessLevelByUserManagerPrivileges()
    End Sub
#End Region

#Region "Menu start pages"
    ' The start page each navigation group opens, under the names the nav bar and the edition's
    ' tab rules call them.
    Private Operation As DevExpress.XtraTab.XtraTabPage
    Private Sales As DevExpress.XtraTab.XtraTabPage
    Private Purchasing As DevExpress.XtraTab.XtraTabPage

    Private Sub UserCtrlOperationMenu_ClickMenuGroup(ByRef c As XtraUserCtrlOperationMenu, ByRef e As DevExpress.XtraTab.XtraTabPage)
        CallOperationMenu(c, e)
    End Sub

    Private Sub UserCtrlSalesMenu_ClickMenuGroup(ByRef c As XtraUserCtrlSalesMenu, ByRef e As DevExpress.XtraTab.XtraTabPage)
        CallSalesMenu(c, e)
    End Sub

    Private Sub UserCtrlPurchaseMenu_ClickMenuGroup(ByRef c As XtraUserCtrlPurchaseMenu, ByRef e As DevExpress.XtraTab.XtraTabPage)
        CallPurchaseMenu(c, e)
    End Sub

    ' Captions of the start pages' tabs.
    Private Const STR_OPERATION_MODULES As String = "Operation"
    Private Const STR_SALES As String = "Sales"
    Private Const STR_PURCHASE As String = "Purchasing"

    ''' <summary>The package modules (editions) whose start pages the tab rules open.</summary>
    Private NotInheritable Class Policy
        Public Const PO As String = "PO"
        Public Const OM As String = "OM"
        Public Const RT As String = "RT"
    End Class
#End Region

#Region "Management screens"
    ''' <summary>
    ''' Opens a master file's list (customers, items, packing, transaction types, suppliers, units,
    ''' company profile) in the generic viewer on its own tab, or brings its tab forward.
    ''' </summary>
    Private Sub CallManagementScreen(ByVal docType As String, ByRef viewer As XtraUserCtrlGeneralViewer, ByRef tab As DevExpress.XtraTab.XtraTabPage)
        Select Case docType
            Case Global.DocType.Customer
                LoadUserCtrlGeneralViewer(Screens.Customer, viewer, tab)
            Case Global.DocType.Supplier
                LoadUserCtrlGeneralViewer(Screens.SupplierMaint, viewer, tab)
            Case Global.DocType.UOM
                LoadUserCtrlGeneralViewer(Screens.UOMMaint, viewer, tab)
            Case Global.DocType.Packing
                LoadUserCtrlGeneralViewer(Screens.PackingMaint, viewer, tab)
            Case Else
                If viewer Is Nothing OrElse viewer.IsDisposed Then
                    viewer = New XtraUserCtrlGeneralViewer
                    viewer.TableName = docType
                    viewer.Dock = DockStyle.Fill
                    tab = New DevExpress.XtraTab.XtraTabPage
                    tab.Text = docType
                    tab.Controls.Add(viewer)
                    Me.XtraTabControlMain.TabPages.Add(tab)
                End If
                viewer.InitScreen()
                Me.XtraTabControlMain.SelectedTabPage = tab
        End Select
    End Sub

    ''' <summary>The screen the price list is opened from.</summary>
    Private NotInheritable Class FromFormName
        Public Const FrmMain As String = "FrmMain"
    End Class

    ''' <summary>Names of the program's data the navigation links open: price lists, label design mode, the help file.</summary>
    Private NotInheritable Class SystemDataName
        Public Const PP As String = "PP"
        Public Const SP As String = "SP"
        Public Const LABEL_DESIGN_DATA As String = "New"
        Public Const EBOOK As String = "eStockCard.chm"
    End Class

    ''' <summary>The skin in use, applied again after a registration.</summary>
    Private NotInheritable Class SkinSetting
        Public Shared ReadOnly Current As New SkinSetting
        Public Sub RefreshSkin()
            DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle(g_strSkinName)
        End Sub
    End Class
#End Region

#Region "Navigation layout file"
    ''' <summary>The user's application data folder the navigation layout goes under.</summary>
    Private ReadOnly Property m_UserPath As String
        Get
            Return Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        End Get
    End Property

    Private NotInheritable Class Settings
        Public Const ProgramFolder As String = "\eStockCard\"
    End Class
#End Region

#Region "Utilities tree"
    ' Captions of the utilities tree's nodes the tree's click handler tells apart.
    Private Const NodeText_LabelReprint As String = "Label Reprint"
    Private Const NodeText_StockEdit As String = "Stock Edit"
    Private Const NodeText_ImportInventoryFromExcel As String = "Import Inventory from Excel"
    Private Const String_FrmMain_tvUtil_nd_nd26_Text As String = "Migrate Data from v2.16 to v3"
    Private Const String_FrmMain_tvUtil_ndData_nd20_Text As String = "PDA Center"
    Private Const String_XtraFrmLabelReprint_Text As String = "Label Reprint"
    Private Const Msg_ImportINV_Err As String = "Msg_ImportINV_Err"
    Private Const Msg_Title_MigrateDatafromV216toV3 As String = "Msg_Title_MigrateDatafromV216toV3"

    ' The label designer opened from the utilities tree: a new label over the label summary's columns.
    Private Const LabelDesignerTableMode As String = "New"
    Private Const LabelSummaryColumn1 As String = "LABEL_NAME"
    Private Const LabelSummaryColumn2 As String = "LABEL_DESC"
    Private Const LabelSummaryColumn3 As String = "OPERATION"
    Private Const LabelSummaryColumn4 As String = "LAST_MODIFIED"

    ''' <summary>The licence gate of the utilities the edition may lock.</summary>
    Private NotInheritable Class HQADODB
        Public Shared Function GetInstance() As CPMProductEditionLock
            Return New CPMProductEditionLock
        End Function
    End Class

    ''' <summary>The session as the utilities tree reads it: the edition's locks and the connection.</summary>
    Private NotInheritable Class clsCurrentApplicationSession
        Public Shared ReadOnly Property CurrentLicenseInfo As ProductEditionLimitControl
            Get
                Return g_ProductArray
            End Get
        End Property

        Public Shared ReadOnly Property CurrentCS As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
    End Class

    ''' <summary>The edition the v2.16 migration runs for.</summary>
    Private NotInheritable Class ApplicationConfig
        Public Shared ReadOnly Property IsExpressEdtion As Boolean
            Get
                Return My.Settings.package_module = Common.ACTIVATE_PACK_CODE_EXPRESS
            End Get
        End Property
    End Class
#End Region

#Region "Report tree"
    ' Report types the report tab tells apart (each its own name, as clsReports names its types).
    Private Const REPORT_ACCOUNT_ACCPAY_ONLINE As String = "REPORT_ACCOUNT_ACCPAY_ONLINE"
    Private Const REPORT_ACCOUNT_ACCRECE_ONLINE As String = "REPORT_ACCOUNT_ACCRECE_ONLINE"
    Private Const REPORT_PICKORDER_RPT_1 As String = "REPORT_PICKORDER_RPT_1"
    Private Const REPORT_PICKORDER_RPT_2 As String = "REPORT_PICKORDER_RPT_2"
    Private Const REPORT_PICKORDER_RPT_3 As String = "REPORT_PICKORDER_RPT_3"
    Private Const REPORT_PO_STATUSxDATE_CONDITION As String = "REPORT_PO_STATUSxDATE_CONDITION"
    Private Const REPORT_PROPOSAL_STATUSxDATE_CONDITION As String = "REPORT_PROPOSAL_STATUSxDATE_CONDITION"
    Private Const REPORT_PURCHASE_SUMMARY As String = "REPORT_PURCHASE_SUMMARY"
    Private Const REPORT_SALE_INVOICE As String = "REPORT_SALE_INVOICE"
    Private Const REPORT_SALE_ORDER As String = "REPORT_SALE_ORDER"
    Private Const REPORT_SALE_RETURN As String = "REPORT_SALE_RETURN"
    Private Const REPORT_SYS_SCHEDULER As String = "REPORT_SYS_SCHEDULER"

    ''' <summary>Report types of the alert detail report.</summary>
    Private NotInheritable Class DECREPTYPE
        Public Const AL001 As String = "AL001"
    End Class

    ''' <summary>The report tree's groups and the report opened first for each.</summary>
    Private NotInheritable Class mdHelper
        Public NotInheritable Class MODULES
            Public Const INVENTORY As String = "INVENTORY"
            Public Const CATEGORY_STOCK As String = "CATEGORY_STOCK"
            Public Const SALES_MANAGE As String = "SALES_MANAGE"
        End Class
    End Class
#End Region

End Class

''' <summary>
''' The report tree's node ids. Stand-in of a string decoder: it decodes nothing and returns the
''' id's number as text.
''' </summary>
Public NotInheritable Class EStockCardXmlInterface
    Public Enum ENu5NGA1f5Qkzx2o
        RC_ID
        RC_ID_D
    End Enum

    Public Shared Function V1VjBBHE9jponQ1mOW(ByVal id As ENu5NGA1f5Qkzx2o) As String
        Return CInt(id).ToString()
    End Function
End Class

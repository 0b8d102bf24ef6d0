' Trims the main form's navigation to what the installation and the signed-in user may use. Module
' checks go through CsLib.IsModuleCodeAvailable. SetupModuleAccessLevel runs the operation,
' setting and tools passes in that order, and each pass deletes tree nodes from tvRC or tvUtil for
' every module code that the check rejects. Privilege checks go through
' CsPrivilege.IsPrivilegesCodeAllowed and act on a menu user control passed in by the caller,
' disabling its command buttons one by one; the operation screen also hands the matching tab page
' to CloseTabPage. Nothing here restores a node or re-enables a button, so each routine only ever
' narrows what is shown.
Imports System.IO
Imports DevExpress
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Card
Imports System.Reflection

#Region "Module Usage"
Imports Chronos.KS21DLL.clsLoginLogout
Imports Chronos.KS21DLL.clsActivateKS21
Imports System.Data.SqlClient
Imports DevExpress.XtraReports.UI
Imports Chronos.KS21DLL.clsCrypto
Imports DevExpress.XtraNavBar
Imports Chronos.KS21DLL.modEnum
Imports System.Threading.Thread

Imports Chronos
Imports Chronos.KS21DLL.modSysAdmin
Imports Chronos.KS21DLL
Imports Chronos.KS21DLL.modGeneric
Imports Chronos.KS21DLL.modFunction
Imports Chronos.KS21DLL.clsStockEnquiryPlus
#End Region

Partial Public Class XtraFrmMain
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Module Function"

    ''' <summary>
    ''' Each block pairs a module code with a node key path in tvRC, and both are fetched by passing
    ''' a number to Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6. The end-of-line tags are
    ''' therefore the only readable label for what each block removes. The blocks are independent of
    ''' one another: a missing module removes only its own node, and any number of blocks can fire
    ''' in one call.
    ''' </summary>
    Protected Sub SetupModuleAccessLevelByModuleForSetting()
        'Inventory Control Module
        If Not CsLib.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710302)) Then
            ' Removing a top-level node drops that whole branch, children included, instead of a
            ' single child entry as most blocks below do.
            Me.tvRC.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710314)).Remove() 'Domain Setting(Warehouse)
        End If

        'Sales Control Module 
        If Not CsLib.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710326)) Then
            ' Two-level lookup: the first key picks a top-level node and the second picks a child
            ' under it. Only that child is removed, and the parent stays even if this leaves it
            ' with no children.
            Me.tvRC.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710338)).Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710354)).Remove() 'Operation Configuration
        End If

        'Accounting Module
        If Not CsLib.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710366)) Then
            Me.tvRC.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710378)).Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710394)).Remove() 'Data Sync
        End If

        'Restaurant Module
        If Not CsLib.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710406)) Then
            Me.tvRC.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710418)).Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710434)).Remove() 'Restaurant Setup
        End If

        'CreditControl
        If Not CsLib.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710446)) Then
            Me.tvRC.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710458)).Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710474)).Remove() 'Trigger
        End If

        'Admin level
        If Not CsLib.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710486)) Then
            ' The admin check and the one after it test separate module codes, so the GST and VMI
            ' entries are removed independently of each other.
            Me.tvRC.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710498)).Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710514)).Remove() 'GST Setting
        End If

        If Not CsLib.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710526)) Then
            Me.tvRC.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710538)).Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710554)).Remove() 'VMI Setting
        End If

        ''PDA
        If Not CsLib.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710566)) Then
            ' PDA has two checks with their own codes: this one removes a child node, and the next
            ' removes a whole top-level node.
            Me.tvRC.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710578)).Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710594)).Remove() 'PDA Setting
        End If

        If Not CsLib.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710606)) Then
            ' Top-level removal, like the warehouse block at the start, so the whole branch and
            ' everything beneath it goes.
            Me.tvRC.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710618)).Remove() 'Denso Data File Setting
        End If

        ''PODigital
        If Not CsLib.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710630)) Then
            Me.tvRC.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710642)).Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710660)).Remove() 'POD Setting
        End If

        ' This block and the next sit under the PODigital heading but test their own codes, so
        ' each entry depends only on its own check and not on the POD setting above.
        If Not CsLib.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710672)) Then
            Me.tvRC.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710684)).Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710702)).Remove() 'Einvoice Setting
        End If

        If Not CsLib.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710714)) Then
            Me.tvRC.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710726)).Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710740)).Remove() 'Serial Tracking
        End If

        'Multi-Currency
        If Not CsLib.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710752)) Then
            ' This line has no end tag; the Multi-Currency heading above is the only label for the
            ' child node it removes.
            Me.tvRC.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710764)).Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710778)).Remove()
        End If

        'E-Commerce
        If Not CsLib.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710790)) Then
            Me.tvRC.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710802)).Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710816)).Remove() 'E-Commerce
        End If

        ''ServiceJob
        If Not CsLib.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710828)) Then
            ' From here to the end of this pass, each block removes a top-level node, so a missing
            ' module takes away its whole settings branch rather than one entry.
            Me.tvRC.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710840)).Remove() 'Service Job Setting
        End If

        'Staff incentive
        If Not CsLib.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710852)) Then
            Me.tvRC.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710864)).Remove() 'Staff incentive
        End If

        'Project Module
        If Not CsLib.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710876)) Then
            Me.tvRC.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710888)).Remove() 'Site management
        End If

        'Leaving system
        If Not CsLib.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710902)) Then
            Me.tvRC.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710914)).Remove() 'Staff Leaving 
        End If

        'Rental
        If Not CsLib.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710942)) Then
            Me.tvRC.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710954)).Remove() 'Rental
        End If

        'DayOff
        If Not CsLib.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710978)) Then
            Me.tvRC.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710990)).Remove() 'DayOff
        End If

        'AdvancePayment
        If Not CsLib.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711016)) Then
            Me.tvRC.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711028)).Remove() 'AdvancePayment
        End If
        ' The last check has neither a heading nor an end tag; the node it removes is identified
        ' only by the key passed in.
        If Not CsLib.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711056)) Then
            Me.tvRC.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711068)).Remove()
        End If

    End Sub

    ''' <summary>
    ''' Same pattern as the settings pass but on tvUtil. Every block here removes one child under a
    ''' top-level node and never a whole branch, so the top-level utility groups always stay in the
    ''' tree.
    ''' </summary>
    Protected Sub SetupModuleAccessLevelByModuleForTools()
        'Inventory Control Module
        If Not CsLib.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711106)) Then
            ' When the module is available nothing in the tree is touched and the entry stays as
            ' built.
            Me.tvUtil.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711118)).Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711140)).Remove() 'Mass / Barcodeit
        End If

        'Sales Control Module 
        If Not CsLib.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711152)) Then
            Me.tvUtil.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711164)).Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711186)).Remove() 'POS - Real Time Data Transfer
        End If

        'Accounting Module
        If Not CsLib.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711198)) Then
            Me.tvUtil.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711210)).Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711226)).Remove() 'Accounting
        End If

        'Restaurant Module
        If Not CsLib.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711238)) Then
            Me.tvUtil.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711250)).Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711266)).Remove() 'Folder
        End If

        'Credit Module
        If Not CsLib.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711278)) Then
            Me.tvUtil.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711290)).Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711306)).Remove() 'Credit
        End If

        'Admin Module
        If Not CsLib.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711318)) Then
            Me.tvUtil.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711330)).Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711344)).Remove() 'Data Synchronize Utility
        End If

        'PDA Module
        If Not CsLib.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711392)) Then
            Me.tvUtil.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711404)).Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711426)).Remove() 'Real Time Upload System
        End If

        'Service Job Module
        If Not CsLib.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711450)) Then
            Me.tvUtil.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711462)).Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711494)).Remove() 'Job Upload
        End If

        'Project module
        If Not CsLib.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711526)) Then
            Me.tvUtil.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711538)).Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711570)).Remove() 'Site Detail
        End If

        ' No heading; like the other blocks, it removes one child of a top-level utility node when
        ' its code is unavailable.
        If Not CsLib.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711610)) Then
            Me.tvUtil.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711622)).Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711656)).Remove() 'Bit Messaging
        End If
    End Sub

    ''' <summary>
    ''' Runs the three module passes in a fixed order. The settings and tools passes work on
    ''' different trees (tvRC and tvUtil), so swapping those two would not change what remains in
    ''' either tree.
    ''' </summary>
    Private Sub SetupModuleAccessLevel()
        Call SetupModuleAccessLevelByModuleForOperation()
        Call SetupModuleAccessLevelByModuleForSetting()
        Call SetupModuleAccessLevelByModuleForTools()
    End Sub

    'Function/Sub: SetupMenuPrivilegesForSalesMainScreen
    'Purposes: Setup menu access enable/disable based on user's privileges for Sales main screen
    'Input: XtraUserControlSalesMenu, FrmMain (Main screen)
    'Output: Root node with availability of children node based on passport of DataSet
    Public Sub SetupMenuPrivilegesForSalesMainScreen(ByRef UserCtrl As XtraUserCtrlSalesMenu)
        ' Starts from the buttons' current Enabled state and only ever turns buttons off. A button
        ' disabled by an earlier call therefore stays disabled even if a later call on the same
        ' control runs for a user who is allowed.
        With UserCtrl
            'sales operation
            If CsPrivilege.IsPrivilegesCodeAllowed(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711682)) = False Then
                .cmdSalesQuote.Enabled = False
            End If

            ' Sales order, picking, packing, shipping, delivery order and invoice are gated
            ' separately, so a user can be allowed later steps of the chain without the earlier
            ' ones.
            If CsPrivilege.IsPrivilegesCodeAllowed(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711694)) = False Then
                .cmdSO.Enabled = False
            End If

            If CsPrivilege.IsPrivilegesCodeAllowed(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711706)) = False Then
                .cmdPicking.Enabled = False
            End If

            If CsPrivilege.IsPrivilegesCodeAllowed(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711718)) = False Then
                .cmdPacking.Enabled = False
            End If

            If CsPrivilege.IsPrivilegesCodeAllowed(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711730)) = False Then
                .cmdShip.Enabled = False
            End If

            If CsPrivilege.IsPrivilegesCodeAllowed(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711742)) = False Then
                .cmdDO.Enabled = False
            End If

            If CsPrivilege.IsPrivilegesCodeAllowed(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711754)) = False Then
                .cmdInv.Enabled = False
            End If

            If CsPrivilege.IsPrivilegesCodeAllowed(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711766)) = False Then
                .cmdSalesReturn.Enabled = False
            End If

            If CsPrivilege.IsPrivilegesCodeAllowed(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711778)) = False Then
                .cmdCashSales.Enabled = False
            End If

            ' Receive payment is the last of ten checks. The routine returns with anywhere from
            ' none to all ten buttons disabled, depending on how many codes were refused.
            If CsPrivilege.IsPrivilegesCodeAllowed(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711790)) = False Then
                .cmdReceivePay.Enabled = False
            End If
        End With
    End Sub

    'Function/Sub: SetupReportLinkAccessForSalesMainScreen
    'Purposes: Setup access right for each report in main menu
    'Input: XtraUserControlSalesMenu
    'Output: report will be only allows for user that given access right
    'Edited Date: 20/6/2012
    Protected Sub SetupReportLinkAccessForSalesMainScreen(ByRef UserCtrl As XtraUserCtrlSalesMenu)
        With TryCast(UserCtrl, XtraUserCtrlSalesMenu)

        End With
    End Sub

    'Function/Sub: SetupMenuPrivilegesForPurchaseMainScreen
    'Purposes: Setup menu access enable/disable based on user's privileges for Purchase main screen
    'Input: XtraUserControlPurchaseMenu, FrmMain (Main screen)
    'Output: Root node with availability of children node based on passport of DataSet
    Public Sub SetupMenuPrivilegesForPurchaseMainScreen(ByRef UserCtrl As XtraUserCtrlPurchaseMenu)
        ' Same rule as the sales screen, applied to five purchase buttons: a denied code disables
        ' its button, and an allowed one leaves it unchanged.
        With UserCtrl
            If CsPrivilege.IsPrivilegesCodeAllowed(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711802)) = False Then
                .cmdPO.Enabled = False
            End If

            ' Goods receive is checked independently of purchase order; no check here makes one
            ' button's state depend on another's.
            If CsPrivilege.IsPrivilegesCodeAllowed(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711814)) = False Then
                .cmdGoodsReceive.Enabled = False
            End If

            If CsPrivilege.IsPrivilegesCodeAllowed(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711826)) = False Then
                .cmdPurchasePayment.Enabled = False
            End If

            If CsPrivilege.IsPrivilegesCodeAllowed(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711838)) = False Then
                .cmdPurchaseBill.Enabled = False
            End If

            If CsPrivilege.IsPrivilegesCodeAllowed(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711850)) = False Then
                .cmdGoodsReturn.Enabled = False
            End If
        End With
    End Sub

    'Function/Sub: SetupReportLinkAccessForPurchaseMainScreen
    'Purposes: Setup access right for each report in main menu
    'Input: XtraUserControlPurchaseMenu
    'Output: report will be only allows for user that given access right
    'Edited Date: 20/6/2012
    Protected Sub SetupReportLinkAccessForPurchaseMainScreen(ByRef UserCtrl As XtraUserCtrlPurchaseMenu)
        With TryCast(UserCtrl, XtraUserCtrlPurchaseMenu)

        End With
    End Sub


    'Function/Sub: SetupMenuPrivilegesForOperationMainScreen
    'Purposes: Setup menu access enable/disable based on user's privileges for Operation main screen
    'Input: XtraUserControlOperationMenu, FrmMain (Main screen)
    'Output: Root node with availability of children node based on passport of DataSet
    Public Sub SetupMenuPrivilegesForOperationMainScreen(ByRef UserCtrl As XtraUserCtrlOperationMenu)
        ' Six operation functions, each gated by one code. A denial both disables the menu button
        ' and passes the matching tab page to CloseTabPage, so the main form's tab is handled in
        ' the same step as the button.
        With UserCtrl
            If CsPrivilege.IsPrivilegesCodeAllowed(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711862)) = False Then
                .cmdIN.Enabled = False
                Call CloseTabPage(TpIN)
            End If

            If CsPrivilege.IsPrivilegesCodeAllowed(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711874)) = False Then
                .cmdOUT.Enabled = False
                Call CloseTabPage(TpOUT)
            End If

            If CsPrivilege.IsPrivilegesCodeAllowed(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711886)) = False Then
                .cmdLock.Enabled = False
                Call CloseTabPage(TpLock)
            End If

            If CsPrivilege.IsPrivilegesCodeAllowed(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711898)) = False Then
                .cmdUnlock.Enabled = False
                Call CloseTabPage(TpUnlock)
            End If

            If CsPrivilege.IsPrivilegesCodeAllowed(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711910)) = False Then
                .cmdCycleCount.Enabled = False
                ' The cycle count button pairs with TpStockTake rather than a tab of matching
                ' name; keep these button-to-tab pairings in step if either side is renamed.
                Call CloseTabPage(TpStockTake)
            End If

            If CsPrivilege.IsPrivilegesCodeAllowed(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3711922)) = False Then
                .cmdStockTrans.Enabled = False
                ' TpStockTansfer is the tab's name as declared, and it pairs with cmdStockTrans.
                Call CloseTabPage(TpStockTansfer)
            End If
        End With
    End Sub

    'Function/Sub: SetupReportLinkAccessForOperationMainScreen
    'Purposes: Setup access right for each report in main menu
    'Input: XtraUserControlOperationMenu
    'Output: report will be only allows for user that given access right
    'Edited Date: 20/6/2012
    Public Sub SetupReportLinkAccessForOperationMainScreen(ByRef UserCtrl As XtraUserCtrlOperationMenu)
        With TryCast(UserCtrl, XtraUserCtrlOperationMenu)

        End With
    End Sub
#End Region

End Class

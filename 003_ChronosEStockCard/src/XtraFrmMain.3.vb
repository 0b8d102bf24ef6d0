Imports System.ComponentModel
Imports System.Drawing
Imports System.Data.SqlClient
Imports System.Data.SqlDbType

Imports DevExpress
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraTab
Imports System.Resources
Imports DevExpress.XtraBars
Imports Chronos.EStockCard.Licensing

Partial Public Class XtraFrmMain
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Respective Selected Picture"

#Region "General Maintenance Category Picture Button Selected"
#End Region

#End Region

    'Stock Transaction Tab Pages - Move From Menu Maintenance

    Private backgroundThread As clsXtraFrmMainThread = Nothing

    Private HLsDie2Fy4 As String = ""

    'Items/Stock Transaction
    Private csk As New XtraUserctrlGC  'GC
    Private hQeDg44oIN As New XtraUserctrlAlertDetails  'Alert Details
    Private tQFD38IyTb As New XtraUserCtrlMonthEnd  'Month End
    Private no5DGUPcZ5 As New XtraUserctrlStkTake  'Stock Take

    'Reporting
    Private dBGDBMTGOn As XtraRptBin = Nothing
    Private O8VDeuejlc As XtraRptStockAging = Nothing

    'Doc Type
    Private reconnectDialog As XtraFrmReconnect = Nothing
    Private frmCustomReportDesigner As CustomReport.XtraFrmMain = Nothing
    Private ePpDN8bdGs As XtraUserctrlInsufficientStk = Nothing

#Region "Operation Alert Message Viewer"

#End Region

    ''' <summary>
    ''' The report type starts empty rather than Nothing, so string comparisons on it need no null
    ''' check.
    ''' </summary>
    Private m_strReportType As String = ""

#Region "Declare what are the report form available"

    Private hVcDroD568 As String = ""
    Private KnoDy4ZF8m As String = ""
    Private EwlDwHEYea As String = ""
    Private csn As String = ""
    Private cso As String = ""
    Private C3rDRUsxPr As String = ""
    Private eweDCTuoae As String = ""
    Private uuPDVGvw9U As String = ""
    Private UcqDbKVh5m As String = ""
    Private OLADO1wvHo As String = ""
    Private csp As String = ""
    Private wFtDHXl3nx As String = ""
    Private sH0Dqa9jY8 As String = ""
    Private Ly1DhELOSJ As String = ""
    Private csq As String = ""
    Private FVFDkABerS As String = ""
    Private C5NDcEd5Vt As String = ""
    Private csr As String = ""
    Private j7RDTv2Lpd As String = ""
    Private IgVDxUDThB As String = ""
    Private Q7ND9KEu6l As String = ""
    Private sYJDSq9Xxq As String = ""
    Private JdCDoQGju0 As String = ""
    Private css As String = ""
    Private FdZDQnKfsc As String = ""
    Private oFaDPwPN3r As String = ""
    Private ElyDdEUNHA As String = ""
    Private iXODfdeuS0 As String = ""
    Private BhKD5Bs7pt As String = ""
    Private SWTDsnFWlU As String = ""
    Private Y7ZD0GPlo0 As String = ""
    Private eGwDlKst3e As String = ""
    Private rFWDKmnOEK As String = ""
    Private tcED26L5lR As String = ""
    Private BYRD6GHkQp As String = ""
    Private cst As String = ""
    Private PY0DvPjRVI As String = ""
    Private Q9VDzNoUu1 As String = ""
    Private csu As String = ""
    Private pSuApeQ92n As String = ""
    Private csv As String = ""
    Private JJNADnkvnN As String = ""
    Private M6xAAPD7VQ As String = ""
    Private fygAZo5AYK As String = ""
    Private e2qA7YCxrM As String = ""
    Private vgpAnY4FJt As String = ""
    Private ri0AtsDui1 As String = ""
    Private Vp9AjeFvEo As String = ""
    Private csw As String = ""
    Private rZZALUwAQt As String = ""
    Private fHkAUJOb7w As String = ""
    Private namAIfZYfg As String = ""
    Private hFsAivXoOV As String = ""
    Private O3fA1SWe75 As String = ""
    Private sDtAg21WsP As String = ""
    Private BnvA3ZypYn As String = ""
    Private kDoAGLT03K As String = ""
    Private csx As String = ""
    Private LovAeJFcNy As String = ""
    Private gvMAFUec3R As String = ""
    Private werAXLIQwp As String = ""
    Private csy As String = ""
    Private jCmAreqdp9 As String = ""
    Private csz As String = ""
    Private y3lAw1yKgi As String = ""
    Private cta As String = ""
    Private lcmAEhAduQ As String = ""
    Private d5uARthKdC As String = ""
    Private ipPACQuOie As String = ""
    Private uvvAVnRMnO As String = ""
    Private ctb As String = ""
    Private vEgAOcdUUm As String = ""
    Private QY4AWOowMs As String = ""
    Private YMLAHN4Dvg As String = ""
    Private v2hAqL7nVv As String = ""
    Private ctc As String = ""
    Private ZMrAYSm4Pf As String = ""
    Private bpbAkoHxA5 As String = ""
    Private AZUAc6rIqE As String = ""
    Private W0gA8sROmI As String = ""
    Private ctd As String = ""
    Private cte As String = ""
    Private fyfA9oQiq0 As String = ""
    Private ctf As String = ""
    Private m81Aoi0aeD As String = ""
    Private iGMAJb83jg As String = ""
#End Region

    ''' <summary>
    ''' Every report control below starts as Nothing. A control is only present once something
    ''' assigns it.
    ''' </summary>
    Private ctg As XtraReportControl = Nothing 'DevExpress Report Control for showing report
    Private J7oAP5iOYw As XtraReportControl = Nothing
    Private hFeAd5KShw As XtraReportControl = Nothing
    Private YHqAfoUuyX As XtraReportControl = Nothing
    Private cth As XtraReportControlPO = Nothing
    Private cti As XtraReportControlDO = Nothing
    Private ctrlMonthEndReport As XtraUserCtrlMonthEnd = Nothing
    Private ybmAl2UYTF As XtraReportControlDN = Nothing
    Private knsAKKIMnX As XtraReportControlSO = Nothing
    Private qmyA2YUwa4 As XtraReportControlPL = Nothing
    Private k4MA6RUay9 As XtraReportControlSI = Nothing
    Private wSTAuXTmqe As XtraReportControlDO = Nothing
    Private KmDAv2gj3n As XtraReportControlCN = Nothing
    Private wOPAzQTK3i As XtraReportControlPY = Nothing
    Private ctrlStockTakeReport As XtraUserctrlStkTake = Nothing
    Private vjZZp36JBb As XtraReportControlPI = Nothing
    Private ctj As XtraReportControlOperation = Nothing
    Private NTJZD8gfYr As XtraReportControlStock = Nothing
    Private Ho3ZAEW6AG As XtraReportControlSOQ = Nothing
    Private yhuZZNpwm0 As XtraReportControlSingleMsg = Nothing
    Private rQkZ7sASOV As XtraReportControlRSN = Nothing
    Private W2dZnM3kWR As XtraReportControlPicking = Nothing
    Private baTZtaceEJ As XtraReportControlPackList = Nothing
    Private EhGZjrrIYN As XtraReportControlGRN = Nothing
    Private uhgZawvHjg As XtraReportControlSalesOrderBalance = Nothing
    Private ctk As XtraReportControlStockTransfer = Nothing
    Private ctl As XtraReportControlStockReserve = Nothing
    Private SWrZI1JolR As XtraReportControlStockTaking = Nothing
    Private NW8ZiHCrVh As XtraReportControlReorder = Nothing
    Private rttZ1qwtRo As XtraReportControlInsufficientStk = Nothing
    Private Mv5ZgtmyF6 As XtraReportControlItemReserve = Nothing
    Private wWYZ31HKPA As XtraReportControlPackingModule = Nothing
    Private qslZGmVIM4 As XtraReportControlPackingSlip = Nothing
    Private QEdZB2jMLV As XtraReportControlPrinformaInvoice = Nothing
    Private ctm As XtraReportControlSalesInvoice = Nothing
    Private hbPZFVgSRU As XtraReportControlSalesReturn = Nothing
    Private excZXLGLby As XtraRptStatementOfAccount = Nothing

    Private lIiZN9o8x9 As XtraReportControlSalesItem = Nothing
    Private QNxZro3uqw As XtraReportControlSalesCustomer = Nothing
    Private QCQZyg3DoO As XtraReportControlSalesProject = Nothing
    Private VN1ZwSFiOo As XtraReportControlSalesExec = Nothing

    Private OgWZMft4iG As XtraReportControlPurchaseItem = Nothing
    Private hnfZEe2nnI As XtraReportControlPurchaseSupplier = Nothing
    Private uTGZRk0NQO As XtraReportControlPurchaseProject = Nothing
    Private lqHZCdP2Fr As XtraReportControlPurchaseEmp = Nothing

    Private lHHZVC1xi9 As XtraReportControlStkCard = Nothing

    Private a4MZb6hKdY As XtraReportControlStkValueMovement = Nothing
    Private jRTZO3VQOA As XtraReportControlFastMoving = Nothing
    Private LeLZW6NgAA As XtraReportControlSlowMoving = Nothing
    Private bwHZHfi3lI As XtraReportControlNonMoving = Nothing

    Private ctn As XtraReportControlAgingItemStockLocation = Nothing
    Private cto As XtraReportControlStockReconciliation = Nothing

    'Purchase Reporting
    Private BRTZY2MDqZ As XtraReportControlPurchaseBill = Nothing
    Private DXYZk2bsnR As XtraReportControlPurchasePayment = Nothing
    Private Y4uZcZZ5bX As XtraReportControlPurchaseExcessShort = Nothing
    Private u1QZ8V04GI As XtraReportControlPurchaseProductivity = Nothing
    Private tEVZTb5sMh As XtraReportControlStockReconciliationV3 = Nothing  'Stock Reconciliation VER3
    Private SsuZxwj078 As XtraReportControlGoodsReceived = Nothing
    Private ctp As XtraReportControlPurchaseMovement = Nothing
    Private m2fZS0hAQf As XtraReportControlSalesQtyByPeriod = Nothing
    Private ctq As Object = Nothing

    'Gobal Variables for Searching 
    Private UdKZJGkYLC As XtraReportControlSalesByProduct = Nothing
    Private HVKZQ8kvnH As XtraReportControlSalesByCustomer = Nothing
    Private ELnZPrMUdG As XtraReportControlSalesBySales = Nothing
    Private cdKZdfiv23 As XtraReportControlSalesByProject = Nothing

    Private QS1ZfHmbVD As XtraReportControlSalesSummary = Nothing

    Private tQLZ5iZevp As XtraReportControlSalesAnalysisCustomer = Nothing
    Private wTPZsaaf0e As XtraReportControlSalesAnalysisProduct = Nothing
    Private f8WZ02M8E8 As XtraReportControlSalesAnalysisProject = Nothing
    Private ctr As Object = Nothing

    Private OY1ZKDKTi6 As XtraReportControlSalesDetailByProduct = Nothing
    Private MevZ2CB6tV As XtraReportControlSalesDetailByCustomer = Nothing
    Private cts As Object = Nothing

    Private JN2Zu5VNrG As XtraReportControlSalesMovement = Nothing
    Private wvXZvyeZyx As XtraReportControlSalesForecast = Nothing
    Private ctt As Object = Nothing
    Private ctu As Object = Nothing

    Private D1g7pNGm7T As XtraReportControlPurchaseSummary = Nothing
    Private j7574ssHXl As XtraReportControlPurchaseDetailSupplier = Nothing
    Private tpMonthEndReport As DevExpress.XtraTab.XtraTabPage = Nothing

    Private Oe47AsxfZY As XtraReportControlPurchaseAnalysisProduct = Nothing
    Private jne7ZhPLdA As XtraReportControlPurchaseAnalysisSupplier = Nothing
    Private qxJ77rhZT4 As XtraReportControlPurchaseAnalysisProject = Nothing

    Private oXw7nfbjoB As XtraReportControlPurchaseMovement_BI = Nothing  'Purchase Movement Bi
    Private ctv As Object = Nothing

    Private Pc17jQ8FiU As XtraReportControlAgingPayable = Nothing
    Private ctw As Object = Nothing
    Private kcu7Lu51cs As XtraReportControlAgingReceivable = Nothing

    Private pe37UT7QBt As XtraReportControlGoodsReceivedByDate = Nothing  'Goods Received By Date
    Private eCJ7I7rXy7 As XtraReportControlGoodsReceivedByPurchased = Nothing 'Goods Received By Purchased
    Private ctx As Object = Nothing

    Private OpO71jrqPg As XtraReportControlAgingItemStockByItemLocCutOff = Nothing 'ageing item stock by item location
    Private OGh7gF8jxO As XtraReportControlAgingReceivableByMonthEnd = Nothing 'AgingSalesReceivableByMonthEnd
    Private UXV73ZuU6l As XtraReportControlSalesByCustomerDetail = Nothing
    Private wMC7GC496I As XtraRptOutstandingDoByPeriod = Nothing  'OutstandingDoByPeriod
    Private cty As Object = Nothing
    Private h3C7ecXxgk As XtraReportControlAgingItemStock = Nothing
    Private ctz As Object = Nothing
    Private cua As Object = Nothing
    Private thQ7NVx5MH As XtraReportControlCustomerSalesMovement = Nothing
    Private NRe7r3134v As XtraReportControlProjectSalesMovement = Nothing
    Private cub As Object = Nothing

    Private SOX7w45RTP As XtraReportControlRpBySalesExec = Nothing
    Private TYh7MTOyus As XtraReportControlRpBySalesExecAnalysis = Nothing

    Private tBa7EtsRBL As XtraReportControlExcessShort = Nothing
    Private ODr7R41UKR As XtraReportControlAgingItemStockBI = Nothing
    Private BGn7CsKycs As XtraReportControlSalesCustomerReturnMovement = Nothing
    Private A5J7VeAhQr As XtraReportControlSalesProjectReturnMovement = Nothing
    Private Zxk7b0rgnu As XtraReportControlPurchaseSupplierReturnMovement = Nothing
    Private p2G7OjSri0 As XtraReportControlPurchaseProjectReturnMovement = Nothing
    Private yKV7WivV7U As XtraReportControlStockReconciliationV2 = Nothing 'Stock Reconciliation V2
    Private cuc As XtraReportControlOutofBalanceSummary = Nothing
    Private TMN7qbxuf4 As XtraReportControlOutofBalanceDetail = Nothing
    Private cud As Object = Nothing
    Private olG7YGNOu9 As XtraReportControlOutofBalanceRecords = Nothing
    Private wNf7kEPqMW As XtraRptOutstandingRsByPeriod = Nothing
    Private yBK7ceMH0Z As XtraReportControlCustomerActivity = Nothing
    Private eOI78V4N6Z As XtraReportControlCustomerSalesHistory = Nothing
    Private w057TBfWgc As XtraReportControlSupplierActivity = Nothing
    Private j8B7xQjnDo As XtraReportControlSupplierPurchaseHistory = Nothing
    Private vRk79WdDHe As XtraReportControlQuotation = Nothing
    Private GBx7SwINnc As XtraReportControlCustomerQuotation = Nothing
    Private pJs7oC9bgv As XtraReportControlCustomerQuotation_HG = Nothing
    Private VsU7JqDZpE As XtraReportControlCustomerOrder = Nothing
    Private KFG7Q0f1eB As XtraReportControlInternalSO = Nothing
    Private cue As Object = Nothing
    Private U5H7dmlQau As XtraReportControlPL = Nothing
    Private scc7fWBeKl As XtraReportControlSOA = Nothing
    Private yGo75l95Wi As XtraRptAgingPayable = Nothing
    Private jiX7s7bnsk As XtraReportControlSupplierQuotation = Nothing
    Private VQM70WvP7s As XtraReportControlInternalPo = Nothing
    Private RhD7lmYTR8 As XtraReportControlGoodsIn = Nothing
    Private tpAlertDetailReport As DevExpress.XtraTab.XtraTabPage = Nothing
    Private t0r72U44Qb As XtraReportControlPurchasePayment = Nothing
    Private tpStockTakeReport As DevExpress.XtraTab.XtraTabPage = Nothing

#Region "Custom Report"

    'Declare Custom Report object
    Private eqM7uXkCCn As XtraReportControlLabelCustomDO = Nothing
    Private A8M7v3KmZY As XtraReportControlSalesInvoiceDN = Nothing
    Private J417zN9L4R As XtraReportControlSalesInvoiceDNCN = Nothing
    Private M4CnmJhm4v As DevExpress.XtraReports.UI.XtraReport = Nothing
    Private beonpSmA4K As XtraReportControlDNExtra = Nothing
    Private tXen42UcgG As XtraReportControlI_Zenvovik = Nothing
    Private VkVnDJcByo As XtraReportControlLabelLetterFormat = Nothing
    Private ElinAuoXko As XtraReportControlLabelQuameNo_HH = Nothing

    Private ycqnZ5589q As XtraReportControlSlowMovingBi = Nothing
    Private mNtn7Z5gbs As XtraReportControlNonMovingBi = Nothing

    Private cuf As XtraReportControlSalesInvoicePIC = Nothing

    Private K7tntWlKQW As XtraReportControlPoBalanceABI_GS = Nothing
    Private ABAnjXPPoU As DevExpress.XtraReports.UI.XtraReport = Nothing
    Private cug As XtraReportControlStockCardTeldarel_BI_ReportV4 = Nothing

    Private jJenLBa4ud As XtraReportControlLabelLAW_HH = Nothing
    Private mV0nU0PEvl As XtraReportControlLabelSymevan_HH = Nothing
    Private crLnIles0N As XtraReportControlLabelWelnoTix = Nothing
    Private PZ1ninTFCP As XtraReportControlPackListBraretixBi = Nothing ' Pack List Phase II
    Private dm2n173919 As XtraReportControlLaporanInvoiceHrByBulan_EX = Nothing
    Private cuh As XtraReportControlSalesInvoice_Raltalor = Nothing
    Private iLXn3SOf2c As XtraReportControlPurchaseMovement_BiRaltaLor = Nothing
    Private cui As XtraReportControlPurchaseMovement_BiVelnelor = Nothing
    Private nCGnBRk3P8 As XtraReportControlLabelDALDANEX_GE1000MaximumView = Nothing
    Private EwWneeKVsg As XtraReportControlLabelDALDANEX_GE1000 = Nothing
    Private erdnFoBuiZ As XtraReportControlLabelDALDANEX_HH = Nothing
    Private Y61nX7i6HH As XtraReportControlLabelDALDANEX_GE1000_Telberex = Nothing
    Private SHLnN6cl6U As XtraReportControlLabelDALDANEX_HH_Telberex = Nothing
    Private YJSnr7POym As XtraReportControlLabelDALDANEX_GE1000_Raltadex = Nothing
    Private WGZnyqCcBR As XtraReportControlLabelDALDANEX_Zendavan = Nothing

    Private KSlnwCBIA5 As XtraReportControlPackListHD = Nothing
    Private d3PnMDuj8a As XtraReportControlSalesInvoiceHD_Veldetor = Nothing
    Private vFVnEC9ae4 As XtraReportControlSalesInvoiceHD_QuameNo = Nothing
    Private dlWnRhjwUe As XtraReportControlSalesInvoiceHD_CalbeNix = Nothing
    Private EYCnCjhBQ5 As XtraReportControlSalesInvoiceHD_Melvivik = Nothing

    Private LtHnVH5Pp0 As XtraReportControlPackListInvR_Sim = Nothing

    Private cStnbykaZQ As XtraReportControlLabelALVEDOR_Valreno_HH = Nothing
    Private MmDnOg1HCm As XtraReportControlLabelALVEDOR_Valreno_10X14_HH = Nothing

    Private kJ4nW5p5pR As XtraReportControlLabelTorbeVel_Valreno_HH = Nothing
    Private n5CnH9ZTRn As XtraReportControlLabelTorbeVel_Valreno_10X14_HH = Nothing
    Private hm1nqLHefO As XtraReportControlLabelBravenix_Valreno_HH = Nothing
    Private EgsnhclREm As XtraReportControlLabelBravenix_Valreno_21X21PalletPiece_HH = Nothing

    Private cuj As XtraReportControlContainerList = Nothing        'For Container List Report
    Private AWonkFrjHw As XtraReportControlDnMimevik = Nothing     'For DN 3Ply/copies Report
    Private VsSncqq1QY As XtraReportControlInvoiceMimevik = Nothing          'For Invoice 2Ply/copies Report
    Private cuk As XtraReportControlLabelMimevik_Maxview_33X21_HH = Nothing  'For 33mm x 21mm ( Maxview )
    Private cul As XtraReportControlLabelMimevik_Maxview_24X21_HH = Nothing  'For 24mm x 21mm ( Maxview )
    Private W9ynxyD70e As XtraReportControlLabelPalletCalriTra_Maxview_A4 = Nothing
    Private Qtyn9x9T8q As XtraReportControlLabelCustom_TelmelorA4 = Nothing         'Custom Label A4 Size
    Private qPtnScWLG7 As XtraReportControlPurchaseOrderCustom = Nothing         'Purchase Order Custom
    Private cum As XtraReportControlPackingListBraretixPGrh_PDF = Nothing
    Private rqlnJP1iTR As Object = Nothing
    Private iLynQsE434 As XtraReportControlBarcodeChronos_Maze = Nothing

    Private cun As XtraReportControlPackingList_ALI = Nothing
    Private ICAndT95yU As XtraReportControlPackingList_ALI_SIN = Nothing        'Packing List with Total

    Private lWUnfv8ifk As XtraReportControlAnnualStkTakingExp = Nothing ' Export report by annual stock taking

#End Region

#Region "Document Type"

    Private tpOperationMenu As DevExpress.XtraTab.XtraTabPage = Nothing
    Private tpSalesMenu As DevExpress.XtraTab.XtraTabPage = Nothing
    Private tpPurchaseMenu As DevExpress.XtraTab.XtraTabPage = Nothing

#End Region

    ''' <summary>
    ''' WithEvents covers both names declared on this line, so grid and view can both have Handles
    ''' methods. Each view is built with its grid already passed in, so the pairs are bound before
    ''' the constructor body runs.
    ''' </summary>
    Private WithEvents grid As New DevExpress.XtraGrid.GridControl, view As New DevExpress.XtraGrid.Views.Grid.GridView(grid)
    Private WithEvents gridInv As New DevExpress.XtraGrid.GridControl, gridItemReserve As New DevExpress.XtraGrid.GridControl, gridShelfLife As New DevExpress.XtraGrid.GridControl
    ''' <summary>
    ''' viewInv, viewItemReserve and viewShelfLife are created with their grids at field
    ''' initialisation, like view above.
    ''' </summary>
    Private viewInv As New DevExpress.XtraGrid.Views.Grid.GridView(gridInv)
    Private viewItemReserve As New DevExpress.XtraGrid.Views.Grid.GridView(gridItemReserve)
    Private viewShelfLife As New DevExpress.XtraGrid.Views.Grid.GridView(gridShelfLife)

    'Main Windows Control
    Private TapCtrl As New TabControl

    ''' <summary>
    ''' These controls are created with the form, and WithEvents lets their events be handled from
    ''' the moment the form exists.
    ''' </summary>
    Private WithEvents UserCtrlMthEnd As New XtraUserCtrlMthEndMaxView
    Private WithEvents UserCtrlStkTakeMaxView As New XtraUserCtrlStkTakeMaxView

    Sub New()

      ' This call is required by the Windows Form Designer.
      InitializeComponent()
      ' The list is created after InitializeComponent, so it is still Nothing during that call. It
      ' starts empty.
      Me.ListUserCtrlCount = New List(Of XtraUserCtrlImageButton)

      ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Unlicensed entries are removed from tvOperation for good, and this method never adds them
    ''' back. It must run after the tree has its nodes. Running it again will not restore an entry
    ''' whose module later becomes available.
    ''' </summary>
    Protected Sub SetupModuleAccessLevelByModuleForOperation()

      If Not f.Z1t4dLcctf.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710066)) Then
        Me.tvOperation.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710078)).Remove()
      End If

      If Not f.Z1t4dLcctf.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710104)) Then
        Me.tvOperation.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710116)).Remove()
      End If

      If Not f.Z1t4dLcctf.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710146)) Then
        Me.tvOperation.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710158)).Remove()
      End If

      If Not f.Z1t4dLcctf.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710188)) Then
        Me.tvOperation.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710200)).Remove()
      End If

      If Not f.Z1t4dLcctf.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710226)) Then
        ' Only this entry is checked for Nothing before Remove. Removal is skipped when the lookup
        ' finds no node.
        If Not Me.tvOperation.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710238)) Is Nothing Then
          Me.tvOperation.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710270)).Remove()
        End If
      End If

    End Sub

    ''' <summary>
    ''' When fc is False, the handler warns first, then transfers every licence not already
    ''' transferred and shows the uninstall codes. It then deletes the package module file and
    ''' quits. When fc is True, nothing is changed and only an information message is shown.
    ''' </summary>
    Private Sub DeActivateMenuItem(ByVal c As Object, ByVal e As NavBarLinkEventArgs) Handles nvDeactivate.LinkClicked

      If Not f.fc Then

        Dim message As String = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3708576)
        Dim licenseTransferred As Boolean = False
        Dim i As Integer = 0

        ' The loop stops at the first transferred licence, because only whether any exists matters
        ' for the wording. With LicenseCount 0 it does not run, and the first message is kept.
        For i = 0 To f.Z1t4dLcctf.LicenseCount - 1

          If f.Z1t4dLcctf.IsLicenseTransferred(f.Z1t4dLcctf.InstalledID(i)) Then

            licenseTransferred = True
            Exit For

          End If

        Next

        If licenseTransferred = True Then

          message = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3708752)

        End If

        ' Button2 is Cancel, so pressing Enter does not start the deactivation. Only an explicit
        ' OK does.
        Dim dialogRes As System.Windows.Forms.DialogResult = XtraMessageBox.Show(LookAndFeel, message & Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3708980), My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

        If dialogRes = Windows.Forms.DialogResult.OK Then

          Me.Cursor = Cursors.WaitCursor

          Dim updateLicenseSuccess As Boolean = True

          Dim uninstallCodesDialog As frmSecondLife = New frmSecondLife

          For i = 0 To f.Z1t4dLcctf.LicenseCount - 1

            ' Licences that are already transferred are skipped, so the dialog only gets codes for
            ' licences transferred in this run. The check uses InstalledID(i), but
            ' GetUninstallCode below is given the position i itself.
            If f.Z1t4dLcctf.IsLicenseTransferred(f.Z1t4dLcctf.InstalledID(i)) = False Then

              ' The first licence whose UpdateTransferFile returns False ends the handler.
              ' Licences handled earlier in this loop stay updated, because nothing here rolls
              ' them back. The package module file is kept and the program does not exit.
              If f.Z1t4dLcctf.UpdateTransferFile(f.Z1t4dLcctf.InstalledID(i).ToString()) Then

                ' Each code is followed by the same separator text, so the box holds one entry per
                ' licence handled. If every licence was already transferred, the box stays empty,
                ' but the dialog is still shown and the program still exits.
                uninstallCodesDialog.txtUninstallCode.Text &= f.Z1t4dLcctf.GetUninstallCode(i) & Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3709034)

              Else

                ' The cursor is reset here because the Exit Sub below skips the reset that follows
                ' the loop.
                Me.Cursor = Cursors.Default
                XtraMessageBox.Show(LookAndFeel, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3709042), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub

              End If

            End If

          Next

          If Not updateLicenseSuccess Then

            uninstallCodesDialog.lblImportantNotes.Text = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3709082)
            uninstallCodesDialog.lblImportantNotes.Text &= Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3709218)
            uninstallCodesDialog.lblImportantNotes.Text &= Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3709412)
            uninstallCodesDialog.lblImportantNotes.Text &= Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3709610)

          End If

          uninstallCodesDialog.WindowState = FormWindowState.Normal

          uninstallCodesDialog.StartPosition = FormStartPosition.CenterScreen
          uninstallCodesDialog.BringToFront()
          uninstallCodesDialog.Activate()
          ' ShowDialog blocks until the user closes the dialog. The package file deletion and the
          ' exit below therefore wait until the codes have been seen.
          uninstallCodesDialog.ShowDialog()
          ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
          uninstallCodesDialog.Dispose()
          uninstallCodesDialog = Nothing

          ' This runs only after every untransferred licence was updated, because the failure
          ' branch leaves the handler before reaching it.
          Licensing.Activation.DeletePackageModuleFile()

          Me.Cursor = Cursors.Default

          XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_GENERAL_EXIT_PROGRAM, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
          ' Application.Exit asks every open form to close in turn. It returns to this handler
          ' rather than ending the process on the spot, so nothing should follow it here.
          System.Windows.Forms.Application.Exit()

        End If

      Else

        XtraMessageBox.Show(LookAndFeel, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3709740), My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

      End If

    End Sub

    Private Sub UpgradeProductMenuItem(ByVal c As Object, ByVal e As NavBarLinkEventArgs) Handles nvUpgradeProduct.LinkClicked

      Try
        ' A string passed to Process.Start opens through the shell, so any file or address it
        ' names goes to its associated program. Any exception is swallowed, so a failure shows the
        ' user nothing.
        System.Diagnostics.Process.Start(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3709860))
      Catch ex As Exception

      End Try

    End Sub

    Private Sub CheckUpdateMenuItem(ByVal c As Object, ByVal e As NavBarLinkEventArgs) Handles nvCheckForUpdate.LinkClicked

      Try

        ' String.Replace swaps every occurrence in StartupPath. If the search text is not in the
        ' path, the path is used unchanged.
        Dim gc_strEstockCardFile As String = System.Windows.Forms.Application.StartupPath.Replace(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3709916), Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3709974))

        Dim oProcessStartInfo = New System.Diagnostics.ProcessStartInfo

        oProcessStartInfo.FileName = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3709992)
        ' With the default UseShellExecute of True in .NET Framework, WorkingDirectory is also
        ' where a FileName without a folder is looked for. This path therefore decides which
        ' executable starts.
        oProcessStartInfo.WorkingDirectory = gc_strEstockCardFile
        ' The updater is started and not waited on, so this window stays open while it runs. A
        ' failure to start it is reported to the user.
        System.Diagnostics.Process.Start(oProcessStartInfo)

      Catch ex As Exception

        XtraMessageBox.Show(LookAndFeel, ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

      End Try

    End Sub

    Private Sub LnkHelpClick(ByVal c As Object, ByVal e As NavBarLinkEventArgs) Handles nvTutorial.LinkClicked

      ' Me is passed as the parent of the help window.
      System.Windows.Forms.Help.ShowHelp(Me, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710032))

    End Sub

  End Class

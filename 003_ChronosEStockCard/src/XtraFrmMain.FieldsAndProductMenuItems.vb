' Declares the main window's fields and handles the product links on its navigation bar. Field
' initializers create some embedded user controls, the grids with their bound views, and the
' month-end and stock-take max-view controls when the form is built. The many report controls, tab
' pages and forms start as Nothing, and the string fields start empty. The constructor runs the
' designer setup and then creates the image-button list.
' SetupModuleAccessLevelByModuleForOperation prunes the operation tree by module availability. The
' four link handlers gather uninstall codes and exit, start external targets, or show help.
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

    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so it can be compared or concatenated before
    ''' anything assigns it.
    ''' </summary>
    Private HLsDie2Fy4 As String = ""

    'Items/Stock Transaction
    Private csk As New XtraUserctrlGC  'GC
    ''' <summary>
    ''' Unlike the report fields further down, these user controls are created by their field
    ''' initializers, which run before the body of Sub New, so they already exist when
    ''' InitializeComponent is called.
    ''' </summary>
    Private hQeDg44oIN As New XtraUserctrlAlertDetails  'Alert Details
    Private tQFD38IyTb As New XtraUserCtrlMonthEnd  'Month End
    Private no5DGUPcZ5 As New XtraUserctrlStkTake  'Stock Take

    'Reporting
    Private rptBin As XtraRptBin = Nothing
    ''' <summary>
    ''' rptBin and rptStockAging use XtraRpt types, which are a different family from the
    ''' XtraReportControl fields below.
    ''' </summary>
    Private rptStockAging As XtraRptStockAging = Nothing

    'Doc Type
    Private reconnectDialog As XtraFrmReconnect = Nothing
    ''' <summary>
    ''' The CustomReport qualifier is needed because an unqualified XtraFrmMain inside this class
    ''' would name the class itself, since the enclosing type is found before imported types.
    ''' </summary>
    Private frmCustomReportDesigner As CustomReport.XtraFrmMain = Nothing
    ''' <summary>
    ''' This user-control field is separate from rptInsufficientStk further down, which has the
    ''' report-control type, so assigning one leaves the other Nothing.
    ''' </summary>
    Private ctrlInsufficientStk As XtraUserctrlInsufficientStk = Nothing

#Region "Operation Alert Message Viewer"

#End Region

    Private m_strReportType As String = ""

#Region "Declare what are the report form available"

    ''' <summary>
    ''' Every field in this block is a plain string initialised to empty, so equality tests and
    ''' String.IsNullOrEmpty give the same answer on them before any assignment.
    ''' </summary>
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

    Private ctg As XtraReportControl = Nothing 'DevExpress Report Control for showing report
    ''' <summary>
    ''' J7oAP5iOYw, hFeAd5KShw and YHqAfoUuyX share ctg's type, so each can hold its own
    ''' XtraReportControl instance independently of ctg.
    ''' </summary>
    Private J7oAP5iOYw As XtraReportControl = Nothing
    Private hFeAd5KShw As XtraReportControl = Nothing
    Private YHqAfoUuyX As XtraReportControl = Nothing
    ''' <summary>
    ''' Every report field from here on starts as Nothing. Code that reads one must test for Nothing
    ''' or create the control first, or member access throws NullReferenceException.
    ''' </summary>
    Private rptPO As XtraReportControlPO = Nothing
    Private cti As XtraReportControlDO = Nothing
    ''' <summary>
    ''' This field has the same type as the eagerly created tQFD38IyTb above, but it is a separate
    ''' reference that starts as Nothing. The two point to one control only if code assigns one to
    ''' the other.
    ''' </summary>
    Private ctrlMonthEndReport As XtraUserCtrlMonthEnd = Nothing
    Private rptDN As XtraReportControlDN = Nothing
    Private rptSO As XtraReportControlSO = Nothing
    ''' <summary>
    ''' qmyA2YUwa4 and U5H7dmlQau further down are both XtraReportControlPL fields, and they are
    ''' independent references that each start as Nothing.
    ''' </summary>
    Private qmyA2YUwa4 As XtraReportControlPL = Nothing
    Private rptSI As XtraReportControlSI = Nothing
    ''' <summary>
    ''' wSTAuXTmqe has the same XtraReportControlDO type as cti, again as an independent reference.
    ''' </summary>
    Private wSTAuXTmqe As XtraReportControlDO = Nothing
    Private rptCN As XtraReportControlCN = Nothing
    Private rptPY As XtraReportControlPY = Nothing
    ''' <summary>
    ''' This field has the same type as the eagerly created no5DGUPcZ5, but it is a separate
    ''' reference that starts as Nothing.
    ''' </summary>
    Private ctrlStockTakeReport As XtraUserctrlStkTake = Nothing
    Private rptPI As XtraReportControlPI = Nothing
    Private rptOperation As XtraReportControlOperation = Nothing
    Private rptStock As XtraReportControlStock = Nothing
    Private rptSOQ As XtraReportControlSOQ = Nothing
    Private rptSingleMsg As XtraReportControlSingleMsg = Nothing
    Private rptRSN As XtraReportControlRSN = Nothing
    Private rptPicking As XtraReportControlPicking = Nothing
    Private baTZtaceEJ As XtraReportControlPackList = Nothing
    Private rptGRN As XtraReportControlGRN = Nothing
    Private rptSalesOrderBalance As XtraReportControlSalesOrderBalance = Nothing
    Private rptStockTransfer As XtraReportControlStockTransfer = Nothing
    Private rptStockReserve As XtraReportControlStockReserve = Nothing
    Private rptStockTaking As XtraReportControlStockTaking = Nothing
    Private rptReorder As XtraReportControlReorder = Nothing
    Private rptInsufficientStk As XtraReportControlInsufficientStk = Nothing
    Private rptItemReserve As XtraReportControlItemReserve = Nothing
    Private rptPackingModule As XtraReportControlPackingModule = Nothing
    Private rptPackingSlip As XtraReportControlPackingSlip = Nothing
    Private rptPrinformaInvoice As XtraReportControlPrinformaInvoice = Nothing
    Private rptSalesInvoice As XtraReportControlSalesInvoice = Nothing
    Private rptSalesReturn As XtraReportControlSalesReturn = Nothing
    Private rptStatementOfAccount As XtraRptStatementOfAccount = Nothing

    Private rptSalesItem As XtraReportControlSalesItem = Nothing
    Private rptSalesCustomer As XtraReportControlSalesCustomer = Nothing
    Private rptSalesProject As XtraReportControlSalesProject = Nothing
    Private rptSalesExec As XtraReportControlSalesExec = Nothing

    Private rptPurchaseItem As XtraReportControlPurchaseItem = Nothing
    Private rptPurchaseSupplier As XtraReportControlPurchaseSupplier = Nothing
    Private rptPurchaseProject As XtraReportControlPurchaseProject = Nothing
    Private rptPurchaseEmp As XtraReportControlPurchaseEmp = Nothing

    Private rptStkCard As XtraReportControlStkCard = Nothing

    Private rptStkValueMovement As XtraReportControlStkValueMovement = Nothing
    Private rptFastMoving As XtraReportControlFastMoving = Nothing
    Private rptSlowMoving As XtraReportControlSlowMoving = Nothing
    Private rptNonMoving As XtraReportControlNonMoving = Nothing

    Private rptAgingItemStockLocation As XtraReportControlAgingItemStockLocation = Nothing
    Private rptStockReconciliation As XtraReportControlStockReconciliation = Nothing

    'Purchase Reporting
    Private rptPurchaseBill As XtraReportControlPurchaseBill = Nothing
    ''' <summary>
    ''' DXYZk2bsnR and t0r72U44Qb further down share the XtraReportControlPurchasePayment type but
    ''' are separate references.
    ''' </summary>
    Private DXYZk2bsnR As XtraReportControlPurchasePayment = Nothing
    Private rptPurchaseExcessShort As XtraReportControlPurchaseExcessShort = Nothing
    Private rptPurchaseProductivity As XtraReportControlPurchaseProductivity = Nothing
    Private rptStockReconciliationV3 As XtraReportControlStockReconciliationV3 = Nothing  'Stock Reconciliation VER3
    Private rptGoodsReceived As XtraReportControlGoodsReceived = Nothing
    Private rptPurchaseMovement As XtraReportControlPurchaseMovement = Nothing
    Private rptSalesQtyByPeriod As XtraReportControlSalesQtyByPeriod = Nothing
    ''' <summary>
    ''' ctq and the other fields declared As Object below are late-bound. Calls made through them
    ''' compile only with Option Strict Off, and a missing member fails at run time rather than at
    ''' compile time.
    ''' </summary>
    Private ctq As Object = Nothing

    'Gobal Variables for Searching 
    Private rptSalesByProduct As XtraReportControlSalesByProduct = Nothing
    Private rptSalesByCustomer As XtraReportControlSalesByCustomer = Nothing
    Private rptSalesBySales As XtraReportControlSalesBySales = Nothing
    Private rptSalesByProject As XtraReportControlSalesByProject = Nothing

    Private rptSalesSummary As XtraReportControlSalesSummary = Nothing

    Private rptSalesAnalysisCustomer As XtraReportControlSalesAnalysisCustomer = Nothing
    Private rptSalesAnalysisProduct As XtraReportControlSalesAnalysisProduct = Nothing
    Private rptSalesAnalysisProject As XtraReportControlSalesAnalysisProject = Nothing
    Private ctr As Object = Nothing

    Private rptSalesDetailByProduct As XtraReportControlSalesDetailByProduct = Nothing
    Private rptSalesDetailByCustomer As XtraReportControlSalesDetailByCustomer = Nothing
    Private cts As Object = Nothing

    Private rptSalesMovement As XtraReportControlSalesMovement = Nothing
    Private rptSalesForecast As XtraReportControlSalesForecast = Nothing
    Private ctt As Object = Nothing
    Private ctu As Object = Nothing

    Private rptPurchaseSummary As XtraReportControlPurchaseSummary = Nothing
    Private rptPurchaseDetailSupplier As XtraReportControlPurchaseDetailSupplier = Nothing
    ''' <summary>
    ''' This field holds a tab page rather than a report control, and like the report fields it
    ''' starts as Nothing.
    ''' </summary>
    Private tpMonthEndReport As DevExpress.XtraTab.XtraTabPage = Nothing

    Private rptPurchaseAnalysisProduct As XtraReportControlPurchaseAnalysisProduct = Nothing
    Private rptPurchaseAnalysisSupplier As XtraReportControlPurchaseAnalysisSupplier = Nothing
    Private rptPurchaseAnalysisProject As XtraReportControlPurchaseAnalysisProject = Nothing

    Private rptPurchaseMovement_BI As XtraReportControlPurchaseMovement_BI = Nothing  'Purchase Movement Bi
    Private ctv As Object = Nothing

    ''' <summary>
    ''' Pc17jQ8FiU uses XtraReportControlAgingPayable, while yGo75l95Wi further down uses the
    ''' different type XtraRptAgingPayable.
    ''' </summary>
    Private Pc17jQ8FiU As XtraReportControlAgingPayable = Nothing
    Private ctw As Object = Nothing
    Private rptAgingReceivable As XtraReportControlAgingReceivable = Nothing

    Private rptGoodsReceivedByDate As XtraReportControlGoodsReceivedByDate = Nothing  'Goods Received By Date
    Private rptGoodsReceivedByPurchased As XtraReportControlGoodsReceivedByPurchased = Nothing 'Goods Received By Purchased
    Private ctx As Object = Nothing

    Private rptAgingItemStockByItemLocCutOff As XtraReportControlAgingItemStockByItemLocCutOff = Nothing 'ageing item stock by item location
    Private rptAgingReceivableByMonthEnd As XtraReportControlAgingReceivableByMonthEnd = Nothing 'AgingSalesReceivableByMonthEnd
    Private rptSalesByCustomerDetail As XtraReportControlSalesByCustomerDetail = Nothing
    Private rptOutstandingDoByPeriod As XtraRptOutstandingDoByPeriod = Nothing  'OutstandingDoByPeriod
    Private cty As Object = Nothing
    Private rptAgingItemStock As XtraReportControlAgingItemStock = Nothing
    Private ctz As Object = Nothing
    Private cua As Object = Nothing
    Private rptCustomerSalesMovement As XtraReportControlCustomerSalesMovement = Nothing
    Private rptProjectSalesMovement As XtraReportControlProjectSalesMovement = Nothing
    Private cub As Object = Nothing

    Private rptRpBySalesExec As XtraReportControlRpBySalesExec = Nothing
    Private rptRpBySalesExecAnalysis As XtraReportControlRpBySalesExecAnalysis = Nothing

    Private rptExcessShort As XtraReportControlExcessShort = Nothing
    Private rptAgingItemStockBI As XtraReportControlAgingItemStockBI = Nothing
    Private rptSalesCustomerReturnMovement As XtraReportControlSalesCustomerReturnMovement = Nothing
    Private rptSalesProjectReturnMovement As XtraReportControlSalesProjectReturnMovement = Nothing
    Private rptPurchaseSupplierReturnMovement As XtraReportControlPurchaseSupplierReturnMovement = Nothing
    Private rptPurchaseProjectReturnMovement As XtraReportControlPurchaseProjectReturnMovement = Nothing
    Private rptStockReconciliationV2 As XtraReportControlStockReconciliationV2 = Nothing 'Stock Reconciliation V2
    Private rptOutofBalanceSummary As XtraReportControlOutofBalanceSummary = Nothing
    Private rptOutofBalanceDetail As XtraReportControlOutofBalanceDetail = Nothing
    Private cud As Object = Nothing
    Private rptOutofBalanceRecords As XtraReportControlOutofBalanceRecords = Nothing
    Private rptOutstandingRsByPeriod As XtraRptOutstandingRsByPeriod = Nothing
    Private rptCustomerActivity As XtraReportControlCustomerActivity = Nothing
    Private rptCustomerSalesHistory As XtraReportControlCustomerSalesHistory = Nothing
    Private rptSupplierActivity As XtraReportControlSupplierActivity = Nothing
    Private rptSupplierPurchaseHistory As XtraReportControlSupplierPurchaseHistory = Nothing
    Private rptQuotation As XtraReportControlQuotation = Nothing
    Private rptCustomerQuotation As XtraReportControlCustomerQuotation = Nothing
    Private rptCustomerQuotation_HG As XtraReportControlCustomerQuotation_HG = Nothing
    Private rptCustomerOrder As XtraReportControlCustomerOrder = Nothing
    Private rptInternalSO As XtraReportControlInternalSO = Nothing
    Private cue As Object = Nothing
    Private U5H7dmlQau As XtraReportControlPL = Nothing
    Private rptSOA As XtraReportControlSOA = Nothing
    Private yGo75l95Wi As XtraRptAgingPayable = Nothing
    Private rptSupplierQuotation As XtraReportControlSupplierQuotation = Nothing
    Private rptInternalPo As XtraReportControlInternalPo = Nothing
    Private rptGoodsIn As XtraReportControlGoodsIn = Nothing
    ''' <summary>
    ''' tpAlertDetailReport and tpStockTakeReport, like tpMonthEndReport, hold tab pages rather than
    ''' report controls and start as Nothing.
    ''' </summary>
    Private tpAlertDetailReport As DevExpress.XtraTab.XtraTabPage = Nothing
    Private t0r72U44Qb As XtraReportControlPurchasePayment = Nothing
    Private tpStockTakeReport As DevExpress.XtraTab.XtraTabPage = Nothing

#Region "Custom Report"

    'Declare Custom Report object
    Private rptLabelCustomDO As XtraReportControlLabelCustomDO = Nothing
    Private rptSalesInvoiceDN As XtraReportControlSalesInvoiceDN = Nothing
    Private rptSalesInvoiceDNCN As XtraReportControlSalesInvoiceDNCN = Nothing
    ''' <summary>
    ''' This field is typed as the base DevExpress XtraReport, so M4CnmJhm4v and ABAnjXPPoU can hold
    ''' any report derived from it, unlike the fields with specific control types.
    ''' </summary>
    Private M4CnmJhm4v As DevExpress.XtraReports.UI.XtraReport = Nothing
    Private rptDNExtra As XtraReportControlDNExtra = Nothing
    Private rptI_Zenvovik As XtraReportControlI_Zenvovik = Nothing
    Private rptLabelLetterFormat As XtraReportControlLabelLetterFormat = Nothing
    Private rptLabelQuameNo_HH As XtraReportControlLabelQuameNo_HH = Nothing

    Private rptSlowMovingBi As XtraReportControlSlowMovingBi = Nothing
    Private rptNonMovingBi As XtraReportControlNonMovingBi = Nothing

    Private rptSalesInvoicePIC As XtraReportControlSalesInvoicePIC = Nothing

    Private rptPoBalanceABI_GS As XtraReportControlPoBalanceABI_GS = Nothing
    Private ABAnjXPPoU As DevExpress.XtraReports.UI.XtraReport = Nothing
    Private rptStockCardTeldarel_BI_ReportV4 As XtraReportControlStockCardTeldarel_BI_ReportV4 = Nothing

    Private rptLabelLAW_HH As XtraReportControlLabelLAW_HH = Nothing
    Private rptLabelSymevan_HH As XtraReportControlLabelSymevan_HH = Nothing
    Private rptLabelWelnoTix As XtraReportControlLabelWelnoTix = Nothing
    Private rptPackListBraretixBi As XtraReportControlPackListBraretixBi = Nothing ' Pack List Phase II
    Private rptLaporanInvoiceHrByBulan_EX As XtraReportControlLaporanInvoiceHrByBulan_EX = Nothing
    Private rptSalesInvoice_Raltalor As XtraReportControlSalesInvoice_Raltalor = Nothing
    Private rptPurchaseMovement_BiRaltaLor As XtraReportControlPurchaseMovement_BiRaltaLor = Nothing
    Private rptPurchaseMovement_BiVelnelor As XtraReportControlPurchaseMovement_BiVelnelor = Nothing
    Private rptLabelDALDANEX_GE1000MaximumView As XtraReportControlLabelDALDANEX_GE1000MaximumView = Nothing
    Private rptLabelDALDANEX_GE1000 As XtraReportControlLabelDALDANEX_GE1000 = Nothing
    Private rptLabelDALDANEX_HH As XtraReportControlLabelDALDANEX_HH = Nothing
    Private rptLabelDALDANEX_GE1000_Telberex As XtraReportControlLabelDALDANEX_GE1000_Telberex = Nothing
    Private rptLabelDALDANEX_HH_Telberex As XtraReportControlLabelDALDANEX_HH_Telberex = Nothing
    Private rptLabelDALDANEX_GE1000_Raltadex As XtraReportControlLabelDALDANEX_GE1000_Raltadex = Nothing
    Private rptLabelDALDANEX_Zendavan As XtraReportControlLabelDALDANEX_Zendavan = Nothing

    Private rptPackListHD As XtraReportControlPackListHD = Nothing
    Private rptSalesInvoiceHD_Veldetor As XtraReportControlSalesInvoiceHD_Veldetor = Nothing
    Private rptSalesInvoiceHD_QuameNo As XtraReportControlSalesInvoiceHD_QuameNo = Nothing
    Private rptSalesInvoiceHD_CalbeNix As XtraReportControlSalesInvoiceHD_CalbeNix = Nothing
    Private rptSalesInvoiceHD_Melvivik As XtraReportControlSalesInvoiceHD_Melvivik = Nothing

    Private rptPackListInvR_Sim As XtraReportControlPackListInvR_Sim = Nothing

    Private rptLabelALVEDOR_Valreno_HH As XtraReportControlLabelALVEDOR_Valreno_HH = Nothing
    Private rptLabelALVEDOR_Valreno_10X14_HH As XtraReportControlLabelALVEDOR_Valreno_10X14_HH = Nothing

    Private rptLabelTorbeVel_Valreno_HH As XtraReportControlLabelTorbeVel_Valreno_HH = Nothing
    Private rptLabelTorbeVel_Valreno_10X14_HH As XtraReportControlLabelTorbeVel_Valreno_10X14_HH = Nothing
    Private rptLabelBravenix_Valreno_HH As XtraReportControlLabelBravenix_Valreno_HH = Nothing
    Private rptLabelBravenix_Valreno_21X21PalletPiece_HH As XtraReportControlLabelBravenix_Valreno_21X21PalletPiece_HH = Nothing

    Private rptContainerList As XtraReportControlContainerList = Nothing        'For Container List Report
    Private rptDnMimevik As XtraReportControlDnMimevik = Nothing     'For DN 3Ply/copies Report
    Private rptInvoiceMimevik As XtraReportControlInvoiceMimevik = Nothing          'For Invoice 2Ply/copies Report
    Private rptLabelMimevik_Maxview_33X21_HH As XtraReportControlLabelMimevik_Maxview_33X21_HH = Nothing  'For 33mm x 21mm ( Maxview )
    Private rptLabelMimevik_Maxview_24X21_HH As XtraReportControlLabelMimevik_Maxview_24X21_HH = Nothing  'For 24mm x 21mm ( Maxview )
    Private rptLabelPalletCalriTra_Maxview_A4 As XtraReportControlLabelPalletCalriTra_Maxview_A4 = Nothing
    Private rptLabelCustom_TelmelorA4 As XtraReportControlLabelCustom_TelmelorA4 = Nothing         'Custom Label A4 Size
    Private rptPurchaseOrderCustom As XtraReportControlPurchaseOrderCustom = Nothing         'Purchase Order Custom
    Private rptPackingListBraretixPGrh_PDF As XtraReportControlPackingListBraretixPGrh_PDF = Nothing
    Private rqlnJP1iTR As Object = Nothing
    Private rptBarcodeChronos_Maze As XtraReportControlBarcodeChronos_Maze = Nothing

    Private rptPackingList_ALI As XtraReportControlPackingList_ALI = Nothing
    Private rptPackingList_ALI_SIN As XtraReportControlPackingList_ALI_SIN = Nothing        'Packing List with Total

    Private rptAnnualStkTakingExp As XtraReportControlAnnualStkTakingExp = Nothing ' Export report by annual stock taking

#End Region

#Region "Document Type"

    ''' <summary>
    ''' The three menu tab pages start as Nothing, so code that shows or selects one must assign it
    ''' first.
    ''' </summary>
    Private tpOperationMenu As DevExpress.XtraTab.XtraTabPage = Nothing
    Private tpSalesMenu As DevExpress.XtraTab.XtraTabPage = Nothing
    Private tpPurchaseMenu As DevExpress.XtraTab.XtraTabPage = Nothing

#End Region

    ''' <summary>
    ''' The WithEvents modifier applies to both declarators on this line. The view is built on grid,
    ''' which works only because initializers run left to right and grid is already created when
    ''' GridView(grid) runs.
    ''' </summary>
    Private WithEvents grid As New DevExpress.XtraGrid.GridControl, view As New DevExpress.XtraGrid.Views.Grid.GridView(grid)
    ''' <summary>
    ''' All three grids on this line are WithEvents and are created before the views below, which
    ''' each take one of them as the owning grid.
    ''' </summary>
    Private WithEvents gridInv As New DevExpress.XtraGrid.GridControl, gridItemReserve As New DevExpress.XtraGrid.GridControl, gridShelfLife As New DevExpress.XtraGrid.GridControl
    ''' <summary>
    ''' Each view is built on a grid declared on the previous line. Moving these declarations above
    ''' that line would pass Nothing to the GridView constructor, because initializers run in
    ''' textual order.
    ''' </summary>
    Private viewInv As New DevExpress.XtraGrid.Views.Grid.GridView(gridInv)
    Private viewItemReserve As New DevExpress.XtraGrid.Views.Grid.GridView(gridItemReserve)
    Private viewShelfLife As New DevExpress.XtraGrid.Views.Grid.GridView(gridShelfLife)

    'Main Windows Control
    Private TapCtrl As New TabControl

    ''' <summary>
    ''' These controls are created in field initializers so their events can be handled through
    ''' Handles clauses as soon as the form exists. Assigning a new control to either field rewires
    ''' those handlers to it.
    ''' </summary>
    Private WithEvents UserCtrlMthEnd As New XtraUserCtrlMthEndMaxView
    Private WithEvents UserCtrlStkTakeMaxView As New XtraUserCtrlStkTakeMaxView

    ''' <summary>
    ''' The field initializers for the grids, views and user controls have already run when this
    ''' body starts, so those objects exist during InitializeComponent.
    ''' </summary>
    Sub New()

      ' This call is required by the Windows Form Designer.
      InitializeComponent()
      ' A new empty list is assigned after the designer setup, so each form instance starts with
      ' no image buttons recorded in ListUserCtrlCount.
      Me.ListUserCtrlCount = New List(Of XtraUserCtrlImageButton)

      ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Removes nodes from tvOperation for modules where f.Z1t4dLcctf.IsModuleCodeAvailable returns
    ''' False. Each of the five blocks pairs one module code with one node key, and an available
    ''' module leaves its node in place. Removal is not undone here, so calling this again does not
    ''' restore a node that was removed earlier.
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

      ' The last block differs from the first four because it removes a node only after the lookup
      ' on the next line returns something other than Nothing, so an absent entry under that key
      ' skips the removal.
      If Not f.Z1t4dLcctf.IsModuleCodeAvailable(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710226)) Then
        If Not Me.tvOperation.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710238)) Is Nothing Then
          Me.tvOperation.Nodes(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710270)).Remove()
        End If
      End If

    End Sub

    ''' <summary>
    ''' Does its work only when f.fc is False; otherwise it just shows an information message. After
    ''' confirmation, it calls UpdateTransferFile for each licence not reported as transferred and
    ''' collects its uninstall code into a frmSecondLife dialog. It then shows the codes, deletes
    ''' the package module file and exits the application.
    ''' </summary>
    Private Sub DeActivateMenuItem(ByVal c As Object, ByVal e As NavBarLinkEventArgs) Handles nvDeactivate.LinkClicked

      If Not f.fc Then

        Dim message As String = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3708576)
        Dim licenseTransferred As Boolean = False
        Dim i As Integer = 0

        ' This first loop only chooses the warning text. One licence reporting as transferred is
        ' enough, so Exit For stops the scan there. Example: with LicenseCount 3 and only index 1
        ' transferred, indexes 0 and 1 are checked and the alternate text is used.
        For i = 0 To f.Z1t4dLcctf.LicenseCount - 1

          If f.Z1t4dLcctf.IsLicenseTransferred(f.Z1t4dLcctf.InstalledID(i)) Then

            licenseTransferred = True
            Exit For

          End If

        Next

        If licenseTransferred = True Then

          message = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3708752)

        End If

        ' Cancel is the default button (Button2), so pressing Enter dismisses the box without
        ' going further. Any result other than OK, including closing the box, leaves every licence
        ' untouched.
        Dim dialogRes As System.Windows.Forms.DialogResult = XtraMessageBox.Show(LookAndFeel, message & Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3708980), My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

        If dialogRes = Windows.Forms.DialogResult.OK Then

          ' The wait cursor stays until the licence loop finishes. It is reset explicitly on the
          ' failure path because Exit Sub skips the later reset.
          Me.Cursor = Cursors.WaitCursor

          Dim updateLicenseSuccess As Boolean = True

          ' The dialog is created before the loop so each uninstall code can be appended to its
          ' text box as licences are processed, and it is shown only after the loop completes.
          Dim uninstallCodesDialog As frmSecondLife = New frmSecondLife

          ' Licences already transferred are skipped and add no code. UpdateTransferFile receives
          ' the installed ID as text, while GetUninstallCode receives the loop index i. Example:
          ' LicenseCount 3 with index 1 transferred processes indexes 0 and 2, leaving two codes
          ' in the text box, each followed by the same separator string.
          For i = 0 To f.Z1t4dLcctf.LicenseCount - 1

            If f.Z1t4dLcctf.IsLicenseTransferred(f.Z1t4dLcctf.InstalledID(i)) = False Then

              If f.Z1t4dLcctf.UpdateTransferFile(f.Z1t4dLcctf.InstalledID(i).ToString()) Then

                uninstallCodesDialog.txtUninstallCode.Text &= f.Z1t4dLcctf.GetUninstallCode(i) & Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3709034)

              Else

                ' On this path the method returns before ShowDialog, so codes appended for earlier
                ' licences are never displayed, although UpdateTransferFile has already been
                ' called for those licences.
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

          ' Window state and centring are set before ShowDialog, since StartPosition is applied
          ' when the form is first shown.
          uninstallCodesDialog.WindowState = FormWindowState.Normal

          uninstallCodesDialog.StartPosition = FormStartPosition.CenterScreen
          uninstallCodesDialog.BringToFront()
          uninstallCodesDialog.Activate()
          ' ShowDialog blocks until the user closes the dialog, so the package file is not deleted
          ' while the codes are still on screen.
          uninstallCodesDialog.ShowDialog()
          ' A form shown with ShowDialog is hidden rather than disposed when closed, so it is
          ' disposed explicitly here.
          uninstallCodesDialog.Dispose()
          uninstallCodesDialog = Nothing

          ' This line is reached only after every remaining licence was updated and the codes were
          ' shown; the failure path above returns before it.
          Licensing.Activation.DeletePackageModuleFile()

          Me.Cursor = Cursors.Default

          XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_GENERAL_EXIT_PROGRAM, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
          ' Application.Exit closes every open form once the user acknowledges the message, and
          ' nothing after it runs in this handler.
          System.Windows.Forms.Application.Exit()

        End If

      Else

        ' This branch is reached when f.fc is True, and no licence call is made on it.
        XtraMessageBox.Show(LookAndFeel, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3709740), My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

      End If

    End Sub

    ''' <summary>
    ''' Starts the returned string as a process through the shell. Any exception is caught and
    ''' discarded, so a failed start shows the user no message, unlike CheckUpdateMenuItem.
    ''' </summary>
    Private Sub UpgradeProductMenuItem(ByVal c As Object, ByVal e As NavBarLinkEventArgs) Handles nvUpgradeProduct.LinkClicked

      Try
        System.Diagnostics.Process.Start(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3709860))
      Catch ex As Exception

      End Try

    End Sub

    ''' <summary>
    ''' Starts a separate program whose working directory is derived from the application's startup
    ''' path, and reports a failure to start it with the exception text.
    ''' </summary>
    Private Sub CheckUpdateMenuItem(ByVal c As Object, ByVal e As NavBarLinkEventArgs) Handles nvCheckForUpdate.LinkClicked

      Try

        ' String.Replace swaps every case-sensitive occurrence of the first string with the
        ' second. If the first string does not occur in StartupPath, the path is used unchanged as
        ' the working directory.
        Dim gc_strEstockCardFile As String = System.Windows.Forms.Application.StartupPath.Replace(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3709916), Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3709974))

        Dim oProcessStartInfo = New System.Diagnostics.ProcessStartInfo

        ' FileName and WorkingDirectory are set separately, so relative file access by the started
        ' program resolves against the adjusted directory rather than this application's current
        ' directory.
        oProcessStartInfo.FileName = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3709992)
        oProcessStartInfo.WorkingDirectory = gc_strEstockCardFile
        ' The updater is started and not waited on, so this window stays open while it runs. A
        ' failure to start it is reported to the user.
        System.Diagnostics.Process.Start(oProcessStartInfo)

      Catch ex As Exception

        ' Only the exception message is shown, and the handler then returns normally with the form
        ' still open.
        XtraMessageBox.Show(LookAndFeel, ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

      End Try

    End Sub

    ''' <summary>
    ''' Opens the help target named by the returned string with this form as parent. There is no Try
    ''' block, so an exception from ShowHelp escapes the click handler.
    ''' </summary>
    Private Sub LnkHelpClick(ByVal c As Object, ByVal e As NavBarLinkEventArgs) Handles nvTutorial.LinkClicked

      System.Windows.Forms.Help.ShowHelp(Me, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(3710032))

    End Sub

  End Class

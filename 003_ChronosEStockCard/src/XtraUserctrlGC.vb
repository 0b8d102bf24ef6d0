' Designer half of a user control for browsing reports. It declares the child controls and a large
' set of private filter and report-state fields, and InitializeComponent builds the screen. A
' split container holds a navigation bar with a report tree on the left. On the right it holds a
' fixed-position filter layout at the top, a result grid in the middle and a remark label at the
' bottom. InitializeComponent creates the control fields, so they are Nothing until it runs; it
' suspends layout while building and subscribes the Load handler as its last step, and Dispose
' later releases the components container.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field moves its Handles-bound handlers when it is assigned: setting it to a
    ''' new object detaches them from the old one and attaches them to the new one, and setting it
    ''' to Nothing detaches them. Fields in this block are assigned by the designer, which may
    ''' rewrite this file.
    ''' </summary>
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    ''' <summary>
    ''' Set as DockManager1.Controller in InitializeComponent, so the dock manager takes its
    ''' appearance settings from this controller; DockManager1.Form is set to this control itself.
    ''' </summary>
    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController
    ''' <summary>
    ''' Fills Panel1 of SplitContainerControl1, whose SplitterPosition of 200 gives that left panel
    ''' 200 of the control's 1100 pixels of width.
    ''' </summary>
    Friend WithEvents NavBarControl As DevExpress.XtraNavBar.NavBarControl
    ''' <summary>
    ''' Uses the ControlContainer group style, so it shows the controls inside
    ''' NavBarGrpContainerReport instead of link items; it is also the active, expanded group, so
    ''' the tree is visible from the start.
    ''' </summary>
    Friend WithEvents NavBarGroupReport As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarGrpContainerReport As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents lyReportMain As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents tvreport As System.Windows.Forms.TreeView
    ''' <summary>
    ''' Docked Top in Panel2. Panel2's children are added as gc, lyFilter, lblRemark, and Windows
    ''' Forms docks from the last-added child backwards. So lblRemark takes the bottom edge,
    ''' lyFilter the top 190 pixels, and gc, docked Fill, gets what remains; reordering those Add
    ''' calls changes which control gives up space.
    ''' </summary>
    Friend WithEvents lyFilter As DevExpress.XtraLayout.LayoutControl
    ''' <summary>
    ''' Filter items sit in 30-pixel rows at fixed points. The third row runs
    ''' 160+160+60+60+60+160+60+160 = 880, exactly lyFilter's width, so widening any item there
    ''' leaves no room in that row. The fourth row, where cbPayment sits at x=320, ends at 700.
    ''' </summary>
    Friend WithEvents cbPayment As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents cboStatus As DevExpress.XtraEditors.GridLookUpEdit
    ''' <summary>
    ''' Assigned as gc.MainView, so it is the view that shows gc's rows; gvDetails is registered in
    ''' gc.ViewCollection beside it, and both point back to gc through GridControl.
    ''' </summary>
    Friend WithEvents gv As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' Constructed with Me.components, so it is added to that container and disposed along with it.
    ''' </summary>
    Friend WithEvents imgReport As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Added to gc.RepositoryItems, as is RepButtonEdit, so both are available as in-place editors
    ''' for columns of gc's views.
    ''' </summary>
    Friend WithEvents RepRichTextEdit As DevExpress.XtraEditors.Repository.RepositoryItemRichTextEdit

    ''' <summary>
    ''' Fields from here down are declared with Dim at class level, so they are Private to this
    ''' class except where marked Public. Strings start as Nothing rather than an empty string,
    ''' Booleans start as False, so code reading them before they are set must allow for Nothing.
    ''' </summary>
    Dim myReportLibrary As clsReports
    Dim strDefaultFocus As String
    Dim strPassFocus As String
    Dim bolRefreshCbo As Boolean
    Dim bolFromRefresh As Boolean
    Dim bolLoad As Boolean
    ''' <summary>
    ''' Despite the dt prefix this holds a whole DataSet, not a single DataTable, so it must be read
    ''' through its Tables collection.
    ''' </summary>
    Dim dtReportDefinition As System.Data.DataSet
    Dim m_strReportKeyID As String
    Dim m_strReportVariation As String
    Dim m_strReportCategory As String
    ''' <summary>
    ''' A Date field starts at Date.MinValue, January 1 of year 1, until it is assigned, not at
    ''' today's date, so a range built before assignment spans from year 1.
    ''' </summary>
    Dim dtStartDate As Date
    ''' <summary>
    ''' Like dtStartDate it starts at Date.MinValue, so while neither is set the two compare equal
    ''' and a test such as dtEndDate &lt; dtStartDate is False.
    ''' </summary>
    Dim dtEndDate As Date
    Dim m_strReportCode As String
    Dim m_strQuickReportName As String
    Dim bolCheckDatesParameters As Boolean
    ''' <summary>
    ''' m_strStartCreatedBy here and strStartCreatedBy further down are two separate fields; setting
    ''' one does not change the other.
    ''' </summary>
    Dim m_strStartCreatedBy As String
    ''' <summary>
    ''' There is no unprefixed strEndCreatedBy; only the m_-prefixed pair has both a start and an
    ''' end field.
    ''' </summary>
    Dim m_strEndCreatedBy As String
    Dim m_strReportFilter As String
    ''' <summary>
    ''' These two views are declared without WithEvents, so a Handles clause cannot target them; any
    ''' event on them has to be wired with AddHandler and removed again with RemoveHandler.
    ''' </summary>
    Dim gvLookupArea As DevExpress.XtraGrid.Views.Grid.GridView
    Dim gridLookupItem As DevExpress.XtraGrid.Views.Grid.GridView
    Dim strcboArea As String
    Dim strcboLct As String
    Dim strcboLctFilter As String
    Dim strcboItem As String
    Dim strcboCommon As String
    Dim strcboEventCode As String
    Dim strcboSuppCust As String
    Dim strcboSerialNo As String
    Dim strcboTxnNo As String
    Dim strcboUnitCost As String
    ''' <summary>
    ''' Each filter field exists in several numbered copies, for example strcboArea, strcboArea1 and
    ''' strcboArea2; they are independent variables, and only strcboLct1 has no matching copy ending
    ''' in 2.
    ''' </summary>
    Dim strcboArea1 As String
    Dim strcboLct1 As String
    Dim strcboLctFilter1 As String
    Dim strcboItem1 As String
    Dim strcboCommon1 As String
    ''' <summary>
    ''' strcboEventCode1 also has no copy ending in 2, and strcboStatus and strcboPayment have
    ''' copies ending in 2 but none ending in 1.
    ''' </summary>
    Dim strcboEventCode1 As String
    Dim strcboSuppCust1 As String
    Dim strcboSerialNo1 As String
    Dim strcboTxnNo1 As String
    Dim strcboUnitCost1 As String
    Dim strGroupKeyID As String
    Dim strCategoryKeyID As String
    Dim strStartCreatedBy As String
    Dim strcboStatus As String
    Dim strcboArea2 As String
    Dim strcboLctFilter2 As String
    Dim strcboItem2 As String
    Dim strcboCommon2 As String
    Dim strcboSuppCust2 As String
    Dim strcboSerialNo2 As String
    Dim strcboTxnNo2 As String
    Dim strcboAlertCode As String
    Dim strcboAlertCode1 As String
    Dim strcboAlertCode2 As String
    ''' <summary>
    ''' No strcboReportGrouping or strcboReportGrouping1 exists beside this field; the unnumbered
    ''' grouping value is strReportGrouping.
    ''' </summary>
    Dim strcboReportGrouping2 As String
    Dim strcboPayment As String
    Dim strcboUnitCost2 As String
    Dim strcboStatus2 As String
    Dim strcboPayment2 As String
    Dim strReportGrouping As String
    ''' <summary>
    ''' strFilterValue1 through strFilterValue97 are 97 separate fields, not an array, so they
    ''' cannot be looped over by index, and each stays Nothing until it is set individually.
    ''' </summary>
    Dim strFilterValue1 As String
    Dim strFilterValue2 As String
    Dim strFilterValue3 As String
    Dim strFilterValue4 As String
    Dim strFilterValue5 As String
    Dim strFilterValue6 As String
    Dim strFilterValue7 As String
    Dim strFilterValue8 As String
    Dim strFilterValue9 As String
    Dim strFilterValue10 As String
    Dim strFilterValue11 As String
    Dim strFilterValue12 As String
    Dim strFilterValue13 As String
    Dim strFilterValue14 As String
    Dim strFilterValue15 As String
    Dim strFilterValue16 As String
    Dim strFilterValue17 As String
    Dim strFilterValue18 As String
    Dim strFilterValue19 As String
    Dim strFilterValue20 As String
    Dim strFilterValue21 As String
    Dim strFilterValue22 As String
    Dim strFilterValue23 As String
    Dim strFilterValue24 As String
    Dim strFilterValue25 As String
    Dim strFilterValue26 As String
    Dim strFilterValue27 As String
    Dim strFilterValue28 As String
    Dim strFilterValue29 As String
    Dim strFilterValue30 As String
    Dim strFilterValue31 As String
    Dim strFilterValue32 As String
    Dim strFilterValue33 As String
    Dim strFilterValue34 As String
    Dim strFilterValue35 As String
    Dim strFilterValue36 As String
    Dim strFilterValue37 As String
    Dim strFilterValue38 As String
    Dim strFilterValue39 As String
    Dim strFilterValue40 As String
    Dim strFilterValue41 As String
    Dim strFilterValue42 As String
    Dim strFilterValue43 As String
    Dim strFilterValue44 As String
    Dim strFilterValue45 As String
    Dim strFilterValue46 As String
    Dim strFilterValue47 As String
    Dim strFilterValue48 As String
    Dim strFilterValue49 As String
    Dim strFilterValue50 As String
    Dim strFilterValue51 As String
    Dim strFilterValue52 As String
    Dim strFilterValue53 As String
    Dim strFilterValue54 As String
    Dim strFilterValue55 As String
    Dim strFilterValue56 As String
    Dim strFilterValue57 As String
    Dim strFilterValue58 As String
    Dim strFilterValue59 As String
    Dim strFilterValue60 As String
    Dim strFilterValue61 As String
    Dim strFilterValue62 As String
    Dim strFilterValue63 As String
    Dim strFilterValue64 As String
    Dim strFilterValue65 As String
    Dim strFilterValue66 As String
    Dim strFilterValue67 As String
    Dim strFilterValue68 As String
    Dim strFilterValue69 As String
    Dim strFilterValue70 As String
    Dim strFilterValue71 As String
    Dim strFilterValue72 As String
    Dim strFilterValue73 As String
    Dim strFilterValue74 As String
    Dim strFilterValue75 As String
    Dim strFilterValue76 As String
    Dim strFilterValue77 As String
    Dim strFilterValue78 As String
    Dim strFilterValue79 As String
    Dim strFilterValue80 As String
    Dim strFilterValue81 As String
    Dim strFilterValue82 As String
    Dim strFilterValue83 As String
    Dim strFilterValue84 As String
    Dim strFilterValue85 As String
    Dim strFilterValue86 As String
    Dim strFilterValue87 As String
    Dim strFilterValue88 As String
    Dim strFilterValue89 As String
    Dim strFilterValue90 As String
    Dim strFilterValue91 As String
    Dim strFilterValue92 As String
    Dim strFilterValue93 As String
    Dim strFilterValue94 As String
    Dim strFilterValue95 As String
    Dim strFilterValue96 As String
    Dim strFilterValue97 As String
    ''' <summary>
    ''' Starts as False when the control is created.
    ''' </summary>
    Dim blnDeactivate As Boolean

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Nothing check is needed because the container is only created once a component that
        ' needs it is added; calling Dispose on it unguarded would throw. Components are released
        ' only when disposing is True, so the finalizer path never touches managed objects that
        ' may already be collected.
        If disposing AndAlso components IsNot Nothing Then
            ' Disposing the container disposes each component added to it; imgReport is the one
            ' InitializeComponent constructs with Me.components.
            components.Dispose()
        End If
        ' The base call runs in every case, after the container is released, so the control's own
        ' handle and children are freed even when there is no container or disposing is False.
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lycLct = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycCommon = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycAlertEvent = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemFilter = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycSerialNoFilter = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycLctFilter = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycArea = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycAreaFilter = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycGrouping = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycUnitCost = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycStatus = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycPayment = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycFind = New DevExpress.XtraLayout.LayoutControlItem
        Me.lblRemark = New DevExpress.XtraEditors.LabelControl
        Me.RepButtonEdit = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.gvDetails = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl
        Me.gc = New DevExpress.XtraGrid.GridControl
        Me.cbRange = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.cmdSuppFilter = New DevExpress.XtraEditors.SimpleButton
        Me.cmdAreaFilter = New DevExpress.XtraEditors.SimpleButton
        Me.cboArea = New DevExpress.XtraEditors.GridLookUpEdit
        Me.cmdTxnNoFilter = New DevExpress.XtraEditors.SimpleButton
        Me.cboEventCode = New DevExpress.XtraEditors.GridLookUpEdit
        Me.cmdLctFilter = New DevExpress.XtraEditors.SimpleButton
        Me.cboCommon = New DevExpress.XtraEditors.GridLookUpEdit
        Me.cmdSrNoFilter = New DevExpress.XtraEditors.SimpleButton
        Me.cboTxnNo = New DevExpress.XtraEditors.GridLookUpEdit
        Me.radGroup = New DevExpress.XtraEditors.RadioGroup
        Me.cboLctCode = New DevExpress.XtraEditors.GridLookUpEdit
        Me.cboSerialNo = New DevExpress.XtraEditors.GridLookUpEdit
        Me.cboSuppCust = New DevExpress.XtraEditors.GridLookUpEdit
        Me.txtDay = New DevExpress.XtraEditors.TextEdit
        Me.monthEdit = New DevExpress.XtraScheduler.UI.MonthEdit
        Me.ItemLookupEdit = New DevExpress.XtraEditors.GridLookUpEdit
        Me.updEndDate = New DevExpress.XtraEditors.DateEdit
        Me.updStartDate = New DevExpress.XtraEditors.DateEdit
        Me.cmdItemFilter = New DevExpress.XtraEditors.SimpleButton
        Me.cboUnitCost = New DevExpress.XtraEditors.GridLookUpEdit
        Me.cmdFind = New DevExpress.XtraEditors.SimpleButton
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.lycRange = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycStartDate = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycEndDate = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycExpiryDay = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycDays = New DevExpress.XtraLayout.EmptySpaceItem
        Me.lycMonth = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycTxnNo = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycSuppCust = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycTxnNoFilter = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycSuppCustFilter = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemCode = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycSerialNo = New DevExpress.XtraLayout.LayoutControlItem
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController
        Me.NavBarControl = New DevExpress.XtraNavBar.NavBarControl
        Me.NavBarGroupReport = New DevExpress.XtraNavBar.NavBarGroup
        Me.NavBarGrpContainerReport = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.tvreport = New System.Windows.Forms.TreeView
        Me.lyFilter = New DevExpress.XtraLayout.LayoutControl
        Me.cbPayment = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.cboStatus = New DevExpress.XtraEditors.GridLookUpEdit
        Me.gv = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.imgReport = New System.Windows.Forms.ImageList(Me.components)
        Me.RepRichTextEdit = New DevExpress.XtraEditors.Repository.RepositoryItemRichTextEdit
        Me.SuspendLayout()
        '
        'SplitContainerControl1: report tree (left), filter and result (right)
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.NavBarControl)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.gc)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.lyFilter)
        Me.SplitContainerControl1.SplitterPosition = 200
        '
        'NavBarControl
        '
        Me.NavBarControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavBarControl.Name = "NavBarControl"
        Me.NavBarControl.Groups.Add(Me.NavBarGroupReport)
        Me.NavBarControl.ActiveGroup = Me.NavBarGroupReport
        Me.NavBarControl.Controls.Add(Me.NavBarGrpContainerReport)
        Me.NavBarGroupReport.Caption = "Report"
        Me.NavBarGroupReport.Expanded = True
        Me.NavBarGroupReport.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.NavBarGroupReport.ControlContainer = Me.NavBarGrpContainerReport
        Me.NavBarGroupReport.Name = "NavBarGroupReport"
        Me.NavBarGrpContainerReport.Controls.Add(Me.tvreport)
        Me.NavBarGrpContainerReport.Name = "NavBarGrpContainerReport"
        Me.tvreport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvreport.ImageList = Me.imgReport
        Me.tvreport.Name = "tvreport"
        Me.tvreport.ShowNodeToolTips = True
        '
        'lyFilter: the report's filter fields; the code shows the ones each report takes
        '
        Me.lyFilter.Controls.Add(Me.cbRange)
        Me.lyFilter.Controls.Add(Me.updStartDate)
        Me.lyFilter.Controls.Add(Me.updEndDate)
        Me.lyFilter.Controls.Add(Me.monthEdit)
        Me.lyFilter.Controls.Add(Me.cboTxnNo)
        Me.lyFilter.Controls.Add(Me.cboSuppCust)
        Me.lyFilter.Controls.Add(Me.cmdTxnNoFilter)
        Me.lyFilter.Controls.Add(Me.cmdSuppFilter)
        Me.lyFilter.Controls.Add(Me.ItemLookupEdit)
        Me.lyFilter.Controls.Add(Me.cboSerialNo)
        Me.lyFilter.Controls.Add(Me.cboLctCode)
        Me.lyFilter.Controls.Add(Me.cboCommon)
        Me.lyFilter.Controls.Add(Me.cboEventCode)
        Me.lyFilter.Controls.Add(Me.cmdItemFilter)
        Me.lyFilter.Controls.Add(Me.cmdSrNoFilter)
        Me.lyFilter.Controls.Add(Me.cmdLctFilter)
        Me.lyFilter.Controls.Add(Me.cboArea)
        Me.lyFilter.Controls.Add(Me.cmdAreaFilter)
        Me.lyFilter.Controls.Add(Me.radGroup)
        Me.lyFilter.Controls.Add(Me.cboUnitCost)
        Me.lyFilter.Controls.Add(Me.cboStatus)
        Me.lyFilter.Controls.Add(Me.cbPayment)
        Me.lyFilter.Controls.Add(Me.cmdFind)
        Me.lyFilter.Controls.Add(Me.txtDay)
        Me.lyFilter.Dock = System.Windows.Forms.DockStyle.Top
        Me.lyFilter.Name = "lyFilter"
        Me.lyFilter.Root = Me.LayoutControlGroup1
        Me.lyFilter.Size = New System.Drawing.Size(880, 190)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lycRange, Me.lycStartDate, Me.lycEndDate, Me.lycMonth, Me.lycTxnNo, Me.lycSuppCust, Me.lycTxnNoFilter, Me.lycSuppCustFilter, Me.lycItemCode, Me.lycSerialNo, Me.lycLct, Me.lycCommon, Me.lycAlertEvent, Me.lycItemFilter, Me.lycSerialNoFilter, Me.lycLctFilter, Me.lycArea, Me.lycAreaFilter, Me.lycGrouping, Me.lycUnitCost, Me.lycStatus, Me.lycPayment, Me.lycFind, Me.lycExpiryDay})
        Me.cbRange.Name = "cbRange"
        Me.lycRange.Control = Me.cbRange
        Me.lycRange.Name = "lycRange"
        Me.lycRange.Text = "Range"
        Me.lycRange.Location = New System.Drawing.Point(0, 0)
        Me.lycRange.Size = New System.Drawing.Size(160, 30)
        Me.updStartDate.Name = "updStartDate"
        Me.lycStartDate.Control = Me.updStartDate
        Me.lycStartDate.Name = "lycStartDate"
        Me.lycStartDate.Text = "From"
        Me.lycStartDate.Location = New System.Drawing.Point(160, 0)
        Me.lycStartDate.Size = New System.Drawing.Size(160, 30)
        Me.updEndDate.Name = "updEndDate"
        Me.lycEndDate.Control = Me.updEndDate
        Me.lycEndDate.Name = "lycEndDate"
        Me.lycEndDate.Text = "To"
        Me.lycEndDate.Location = New System.Drawing.Point(320, 0)
        Me.lycEndDate.Size = New System.Drawing.Size(160, 30)
        Me.monthEdit.Name = "monthEdit"
        Me.lycMonth.Control = Me.monthEdit
        Me.lycMonth.Name = "lycMonth"
        Me.lycMonth.Text = "Month"
        Me.lycMonth.Location = New System.Drawing.Point(480, 0)
        Me.lycMonth.Size = New System.Drawing.Size(160, 30)
        Me.cboTxnNo.Name = "cboTxnNo"
        Me.lycTxnNo.Control = Me.cboTxnNo
        Me.lycTxnNo.Name = "lycTxnNo"
        Me.lycTxnNo.Text = "Txn No"
        Me.lycTxnNo.Location = New System.Drawing.Point(640, 0)
        Me.lycTxnNo.Size = New System.Drawing.Size(160, 30)
        Me.cboSuppCust.Name = "cboSuppCust"
        Me.lycSuppCust.Control = Me.cboSuppCust
        Me.lycSuppCust.Name = "lycSuppCust"
        Me.lycSuppCust.Text = "Supplier/Customer"
        Me.lycSuppCust.Location = New System.Drawing.Point(0, 30)
        Me.lycSuppCust.Size = New System.Drawing.Size(160, 30)
        Me.cmdTxnNoFilter.Name = "cmdTxnNoFilter"
        Me.cmdTxnNoFilter.Text = "..."
        Me.lycTxnNoFilter.Control = Me.cmdTxnNoFilter
        Me.lycTxnNoFilter.Name = "lycTxnNoFilter"
        Me.lycTxnNoFilter.TextVisible = False
        Me.lycTxnNoFilter.Location = New System.Drawing.Point(160, 30)
        Me.lycTxnNoFilter.Size = New System.Drawing.Size(60, 30)
        Me.cmdSuppFilter.Name = "cmdSuppFilter"
        Me.cmdSuppFilter.Text = "..."
        Me.lycSuppCustFilter.Control = Me.cmdSuppFilter
        Me.lycSuppCustFilter.Name = "lycSuppCustFilter"
        Me.lycSuppCustFilter.TextVisible = False
        Me.lycSuppCustFilter.Location = New System.Drawing.Point(220, 30)
        Me.lycSuppCustFilter.Size = New System.Drawing.Size(60, 30)
        Me.ItemLookupEdit.Name = "ItemLookupEdit"
        Me.lycItemCode.Control = Me.ItemLookupEdit
        Me.lycItemCode.Name = "lycItemCode"
        Me.lycItemCode.Text = "Item Code"
        Me.lycItemCode.Location = New System.Drawing.Point(280, 30)
        Me.lycItemCode.Size = New System.Drawing.Size(160, 30)
        Me.cboSerialNo.Name = "cboSerialNo"
        Me.lycSerialNo.Control = Me.cboSerialNo
        Me.lycSerialNo.Name = "lycSerialNo"
        Me.lycSerialNo.Text = "Serial No"
        Me.lycSerialNo.Location = New System.Drawing.Point(440, 30)
        Me.lycSerialNo.Size = New System.Drawing.Size(160, 30)
        Me.cboLctCode.Name = "cboLctCode"
        Me.lycLct.Control = Me.cboLctCode
        Me.lycLct.Name = "lycLct"
        Me.lycLct.Text = "Location"
        Me.lycLct.Location = New System.Drawing.Point(600, 30)
        Me.lycLct.Size = New System.Drawing.Size(160, 30)
        Me.cboCommon.Name = "cboCommon"
        Me.lycCommon.Control = Me.cboCommon
        Me.lycCommon.Name = "lycCommon"
        Me.lycCommon.TextVisible = False
        Me.lycCommon.Location = New System.Drawing.Point(0, 60)
        Me.lycCommon.Size = New System.Drawing.Size(160, 30)
        Me.cboEventCode.Name = "cboEventCode"
        Me.lycAlertEvent.Control = Me.cboEventCode
        Me.lycAlertEvent.Name = "lycAlertEvent"
        Me.lycAlertEvent.Text = "Alert Event"
        Me.lycAlertEvent.Location = New System.Drawing.Point(160, 60)
        Me.lycAlertEvent.Size = New System.Drawing.Size(160, 30)
        Me.cmdItemFilter.Name = "cmdItemFilter"
        Me.cmdItemFilter.Text = "..."
        Me.lycItemFilter.Control = Me.cmdItemFilter
        Me.lycItemFilter.Name = "lycItemFilter"
        Me.lycItemFilter.TextVisible = False
        Me.lycItemFilter.Location = New System.Drawing.Point(320, 60)
        Me.lycItemFilter.Size = New System.Drawing.Size(60, 30)
        Me.cmdSrNoFilter.Name = "cmdSrNoFilter"
        Me.cmdSrNoFilter.Text = "..."
        Me.lycSerialNoFilter.Control = Me.cmdSrNoFilter
        Me.lycSerialNoFilter.Name = "lycSerialNoFilter"
        Me.lycSerialNoFilter.TextVisible = False
        Me.lycSerialNoFilter.Location = New System.Drawing.Point(380, 60)
        Me.lycSerialNoFilter.Size = New System.Drawing.Size(60, 30)
        Me.cmdLctFilter.Name = "cmdLctFilter"
        Me.cmdLctFilter.Text = "..."
        Me.lycLctFilter.Control = Me.cmdLctFilter
        Me.lycLctFilter.Name = "lycLctFilter"
        Me.lycLctFilter.TextVisible = False
        Me.lycLctFilter.Location = New System.Drawing.Point(440, 60)
        Me.lycLctFilter.Size = New System.Drawing.Size(60, 30)
        Me.cboArea.Name = "cboArea"
        Me.lycArea.Control = Me.cboArea
        Me.lycArea.Name = "lycArea"
        Me.lycArea.Text = "Area"
        Me.lycArea.Location = New System.Drawing.Point(500, 60)
        Me.lycArea.Size = New System.Drawing.Size(160, 30)
        Me.cmdAreaFilter.Name = "cmdAreaFilter"
        Me.cmdAreaFilter.Text = "..."
        Me.lycAreaFilter.Control = Me.cmdAreaFilter
        Me.lycAreaFilter.Name = "lycAreaFilter"
        Me.lycAreaFilter.TextVisible = False
        Me.lycAreaFilter.Location = New System.Drawing.Point(660, 60)
        Me.lycAreaFilter.Size = New System.Drawing.Size(60, 30)
        Me.radGroup.Name = "radGroup"
        Me.lycGrouping.Control = Me.radGroup
        Me.lycGrouping.Name = "lycGrouping"
        Me.lycGrouping.Text = "Group By"
        Me.lycGrouping.Location = New System.Drawing.Point(720, 60)
        Me.lycGrouping.Size = New System.Drawing.Size(160, 30)
        Me.cboUnitCost.Name = "cboUnitCost"
        Me.lycUnitCost.Control = Me.cboUnitCost
        Me.lycUnitCost.Name = "lycUnitCost"
        Me.lycUnitCost.Text = "Unit Cost"
        Me.lycUnitCost.Location = New System.Drawing.Point(0, 90)
        Me.lycUnitCost.Size = New System.Drawing.Size(160, 30)
        Me.cboStatus.Name = "cboStatus"
        Me.lycStatus.Control = Me.cboStatus
        Me.lycStatus.Name = "lycStatus"
        Me.lycStatus.Text = "Status"
        Me.lycStatus.Location = New System.Drawing.Point(160, 90)
        Me.lycStatus.Size = New System.Drawing.Size(160, 30)
        Me.cbPayment.Name = "cbPayment"
        Me.lycPayment.Control = Me.cbPayment
        Me.lycPayment.Name = "lycPayment"
        Me.lycPayment.Text = "Payment"
        Me.lycPayment.Location = New System.Drawing.Point(320, 90)
        Me.lycPayment.Size = New System.Drawing.Size(160, 30)
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Text = "Find"
        Me.lycFind.Control = Me.cmdFind
        Me.lycFind.Name = "lycFind"
        Me.lycFind.TextVisible = False
        Me.lycFind.Location = New System.Drawing.Point(480, 90)
        Me.lycFind.Size = New System.Drawing.Size(60, 30)
        Me.txtDay.Name = "txtDay"
        Me.lycExpiryDay.Control = Me.txtDay
        Me.lycExpiryDay.Name = "lycExpiryDay"
        Me.lycExpiryDay.Text = "Days"
        Me.lycExpiryDay.Location = New System.Drawing.Point(540, 90)
        Me.lycExpiryDay.Size = New System.Drawing.Size(160, 30)
        '
        'gc: the report's result
        '
        Me.gc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gc.MainView = Me.gv
        Me.gc.Name = "gc"
        Me.gv.GridControl = Me.gc
        Me.gv.Name = "gv"
        Me.gc.ViewCollection.Add(Me.gvDetails)
        Me.gvDetails.GridControl = Me.gc
        Me.gvDetails.Name = "gvDetails"
        Me.gc.RepositoryItems.Add(Me.RepButtonEdit)
        Me.DockManager1.Controller = Me.BarAndDockingController1
        Me.DockManager1.Form = Me
        '
        'XtraUserctrlGC
        '
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Name = "XtraUserctrlGC"
        Me.Size = New System.Drawing.Size(1100, 600)
        Me.gc.RepositoryItems.Add(Me.RepRichTextEdit)
        Me.lblRemark.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblRemark.Name = "lblRemark"
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.lblRemark)
        Me.ResumeLayout(False)
        AddHandler Me.Load, AddressOf XtraUserctrlGC_Load
    End Sub

End Class

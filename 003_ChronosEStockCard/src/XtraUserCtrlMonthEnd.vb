' Designer-built layout for a DevExpress user control: a split container whose left panel holds a
' nav bar group hosting a tree view, and whose right panel holds a top-docked layout of filter
' editors and buttons above a banded grid. Panel2 adds the grid before the filter layout, so the
' filter docks to the top first and the grid fills the remaining space. InitializeComponent
' creates the component container and the layout's controls, and suspends layout while it sets
' docking, positions and captions. It then resumes layout and attaches the Load handler. The
' private fields hold report state shared by the other partial files of this class, and Dispose
' releases the container before the base control.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraUserCtrlMonthEnd
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in any partial file of this class attach to these items.
    ''' Each field is Nothing until it is assigned, and reassigning it moves the attached handlers
    ''' to the new object.
    ''' </summary>
    Friend WithEvents NvLabelListing As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvLabelDesigner As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NvAlertViewer As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NvImport As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvDataArchive As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvHelp As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvUpgradeProduct As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvProductRegister As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvCheckForUpdate As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvExport As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvAboutDialog As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvTutorial As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarItem1 As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarItem2 As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarItem3 As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvQuickStart As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents nvDeactivate As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents SplitterControl1 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents BandedGridColumn4 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn

    ''' <summary>
    ''' Dim at class level makes this Private. It is still shared by every partial file of
    ''' XtraUserCtrlMonthEnd, but no other class can see it.
    ''' </summary>
    Dim m_clsReports As clsReports

    ''' <summary>
    ''' These String fields start as Nothing, not an empty string. VB's = operator treats Nothing as
    ''' equal to "", but members such as .Length or .Trim() throw on Nothing. Guard with
    ''' String.IsNullOrEmpty before calling them.
    ''' </summary>
    Dim m_CurrentReportCriteria As String
    ''' <summary>
    ''' Like the fields around it, this is a plain String that starts as Nothing; its value depends
    ''' entirely on whatever assigns it elsewhere in the class.
    ''' </summary>
    Dim m_sSearchSQL As String
    Dim m_strTbAlias As String
    Dim m_strHdrTable As String
    ''' <summary>
    ''' Nothing until the control assigns a DataSet. Reading its Tables collection before then
    ''' throws NullReferenceException.
    ''' </summary>
    Dim m_conReports As DataSet
    Dim m_sDocNo As String
    ''' <summary>
    ''' Declared as String, so any arithmetic on it needs an explicit numeric conversion. A
    ''' conversion fails when the value is empty or not a number.
    ''' </summary>
    Dim m_Qty As String
    Dim m_sTxnNo As String
    Dim m_sLCode As String

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when no designer component needed a container, so it must be
        ' checked before disposing. disposing is False on the finalizer path, where other managed
        ' objects may already be finalized and must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            ' Disposes each component registered in the container created at the top of
            ' InitializeComponent. Child controls in Me.Controls are disposed by the base call
            ' instead, not here.
            components.Dispose()
        End If
        ' Runs on every path, including when components is Nothing or disposing is False, so the
        ' base control always releases its own resources. Keep it last so the container is emptied
        ' before the base class tears down the control.
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.monthEdit = New DevExpress.XtraScheduler.UI.MonthEdit
        Me.cboItemCode = New DevExpress.XtraEditors.GridLookUpEdit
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
        Me.gc = New DevExpress.XtraGrid.GridControl
        Me.gv = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController
        Me.NavBarControl = New DevExpress.XtraNavBar.NavBarControl
        Me.NavBarGroupReport = New DevExpress.XtraNavBar.NavBarGroup
        Me.NavBarGrpContainerReport = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl
        Me.tvreport = New System.Windows.Forms.TreeView
        Me.lyFilter = New DevExpress.XtraLayout.LayoutControl
        Me.cbPayment = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.cboStatus = New DevExpress.XtraEditors.GridLookUpEdit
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
        Me.lyFilter.Controls.Add(Me.cboItemCode)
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
        Me.cboItemCode.Name = "cboItemCode"
        Me.lycItemCode.Control = Me.cboItemCode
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
        Me.DockManager1.Controller = Me.BarAndDockingController1
        Me.DockManager1.Form = Me
        '
        'XtraUserCtrlMonthEnd
        '
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Name = "XtraUserCtrlMonthEnd"
        Me.Size = New System.Drawing.Size(1100, 600)
        Me.ResumeLayout(False)
        AddHandler Me.Load, AddressOf XtraUserCtrlReconRpt_Load
    End Sub

End Class

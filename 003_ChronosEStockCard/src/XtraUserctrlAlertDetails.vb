' Lays out a DevExpress user control. A split container holds a report tree inside a nav bar group
' on the left. On the right, a one-row filter (range, from and to dates, alert event, Find) is
' docked above a tab control whose Inventory, Shelf Life and Item Reserve pages each hold a grid.
' InitializeComponent creates the controls and suspends layout while it wires parents, sizes and
' captions. It then resumes layout and attaches the Load handler last. Dispose releases the
' component container before the base control.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraUserctrlAlertDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' InitializeComponent assigns this container first so that imgReport, built with it, belongs
    ''' to it and is released through Dispose.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Holds the From date editor at x 180, right after the 180-wide range item in the filter row.
    ''' </summary>
    Friend WithEvents lycStartDate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycEndDate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycExpiryDay As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycDays As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents lycMonth As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycTxnNo As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycSuppCust As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycTxnNoFilter As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycSuppCustFilter As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycItemCode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycSerialNo As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycLct As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycCommon As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' Hosts cboEventCode, a grid lookup whose drop-down list is drawn by GridLookUpEdit1View.
    ''' </summary>
    Friend WithEvents lycAlertEvent As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycItemFilter As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycSerialNoFilter As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycLctFilter As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycArea As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycAreaFilter As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycGrouping As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycUnitCost As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycStatus As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycPayment As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    ''' <summary>
    ''' Sits at x 680 with width 80, so the five filter items end at 760, the width given to
    ''' lyFilter. Its caption is hidden so only the button shows.
    ''' </summary>
    Friend WithEvents lycFind As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SplitterControl1 As DevExpress.XtraEditors.SplitterControl
    ''' <summary>
    ''' Supplies the images for tvreport's nodes.
    ''' </summary>
    Friend WithEvents imgReport As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Bound to this control as its Form and styled through BarAndDockingController1.
    ''' </summary>
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController
    ''' <summary>
    ''' These fields are not in the components container, so the Dispose override below leaves them
    ''' alone. Anything here that needs releasing must be released elsewhere.
    ''' </summary>
    Private Report As clsReports
    Private strConnectionString As String
    Private strServerConnect As String
    Public m_strReportType As String
    Private strServerName As String
    Private strDBSelect As String
    Private strUsrId As String
    Private UserCtrlGC1 As XtraUserctrlGC

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components field stays Nothing unless the designer added a component that needs a
        ' container, hence the check. When disposing is False (the finalizer path), other managed
        ' objects must not be touched, so the container is skipped.
        If disposing AndAlso components IsNot Nothing Then
            ' This also disposes imgReport, which the designer registered in this container.
            components.Dispose()
        End If
        ' MyBase.Dispose runs whether or not disposing is True, so the base control's cleanup
        ' happens on both the explicit and the finalizer path. It comes after the container so the
        ' components are released before the control itself.
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl
        Me.NavBarControl = New DevExpress.XtraNavBar.NavBarControl
        Me.NavBarGroupReport = New DevExpress.XtraNavBar.NavBarGroup
        Me.NavBarGrpContainerReport = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.tvreport = New System.Windows.Forms.TreeView
        Me.imgReport = New System.Windows.Forms.ImageList(Me.components)
        Me.lyFilter = New DevExpress.XtraLayout.LayoutControl
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.cbRange = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.updStartDate = New DevExpress.XtraEditors.DateEdit
        Me.updEndDate = New DevExpress.XtraEditors.DateEdit
        Me.cboEventCode = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.cmdFind = New DevExpress.XtraEditors.SimpleButton
        Me.lycRange = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycStartDate = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycEndDate = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycAlertEvent = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycFind = New DevExpress.XtraLayout.LayoutControlItem
        Me.tc = New DevExpress.XtraTab.XtraTabControl
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage
        Me.gcInv = New DevExpress.XtraGrid.GridControl
        Me.gvInv = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage
        Me.gcShelfLife = New DevExpress.XtraGrid.GridControl
        Me.gvShelfLife = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.XtraTabPage3 = New DevExpress.XtraTab.XtraTabPage
        Me.gcItemReserve = New DevExpress.XtraGrid.GridControl
        Me.gvItemReserve = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController
        Me.SuspendLayout()
        '
        'SplitContainerControl1: report tree (left), filter and result tabs (right)
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.NavBarControl)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.tc)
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
        'lyFilter: period, dates, alert event and Find in one row
        '
        Me.lyFilter.Controls.Add(Me.cbRange)
        Me.lyFilter.Controls.Add(Me.updStartDate)
        Me.lyFilter.Controls.Add(Me.updEndDate)
        Me.lyFilter.Controls.Add(Me.cboEventCode)
        Me.lyFilter.Controls.Add(Me.cmdFind)
        Me.lyFilter.Dock = System.Windows.Forms.DockStyle.Top
        Me.lyFilter.Name = "lyFilter"
        Me.lyFilter.Root = Me.LayoutControlGroup1
        Me.lyFilter.Size = New System.Drawing.Size(760, 40)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lycRange, Me.lycStartDate, Me.lycEndDate, Me.lycAlertEvent, Me.lycFind})
        Me.cbRange.Name = "cbRange"
        Me.updStartDate.Name = "updStartDate"
        Me.updEndDate.Name = "updEndDate"
        Me.cboEventCode.Name = "cboEventCode"
        Me.cboEventCode.Properties.View = Me.GridLookUpEdit1View
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Text = "Find"
        Me.lycRange.Control = Me.cbRange
        Me.lycRange.Name = "lycRange"
        Me.lycRange.Text = "Range"
        Me.lycRange.Location = New System.Drawing.Point(0, 0)
        Me.lycRange.Size = New System.Drawing.Size(180, 30)
        Me.lycStartDate.Control = Me.updStartDate
        Me.lycStartDate.Name = "lycStartDate"
        Me.lycStartDate.Text = "From"
        Me.lycStartDate.Location = New System.Drawing.Point(180, 0)
        Me.lycStartDate.Size = New System.Drawing.Size(150, 30)
        Me.lycEndDate.Control = Me.updEndDate
        Me.lycEndDate.Name = "lycEndDate"
        Me.lycEndDate.Text = "To"
        Me.lycEndDate.Location = New System.Drawing.Point(330, 0)
        Me.lycEndDate.Size = New System.Drawing.Size(150, 30)
        Me.lycAlertEvent.Control = Me.cboEventCode
        Me.lycAlertEvent.Name = "lycAlertEvent"
        Me.lycAlertEvent.Text = "Alert Event"
        Me.lycAlertEvent.Location = New System.Drawing.Point(480, 0)
        Me.lycAlertEvent.Size = New System.Drawing.Size(200, 30)
        Me.lycFind.Control = Me.cmdFind
        Me.lycFind.Name = "lycFind"
        Me.lycFind.TextVisible = False
        Me.lycFind.Location = New System.Drawing.Point(680, 0)
        Me.lycFind.Size = New System.Drawing.Size(80, 30)
        '
        'tc: inventory, shelf life and item reserve alerts
        '
        Me.tc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tc.Name = "tc"
        Me.tc.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage2, Me.XtraTabPage3})
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Text = "Inventory"
        Me.XtraTabPage1.Controls.Add(Me.gcInv)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Text = "Shelf Life"
        Me.XtraTabPage2.Controls.Add(Me.gcShelfLife)
        Me.XtraTabPage3.Name = "XtraTabPage3"
        Me.XtraTabPage3.Text = "Item Reserve"
        Me.XtraTabPage3.Controls.Add(Me.gcItemReserve)
        Me.gcInv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcInv.MainView = Me.gvInv
        Me.gcInv.Name = "gcInv"
        Me.gvInv.GridControl = Me.gcInv
        Me.gvInv.Name = "gvInv"
        Me.gcShelfLife.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcShelfLife.MainView = Me.gvShelfLife
        Me.gcShelfLife.Name = "gcShelfLife"
        Me.gvShelfLife.GridControl = Me.gcShelfLife
        Me.gvShelfLife.Name = "gvShelfLife"
        Me.gcItemReserve.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcItemReserve.MainView = Me.gvItemReserve
        Me.gcItemReserve.Name = "gcItemReserve"
        Me.gvItemReserve.GridControl = Me.gcItemReserve
        Me.gvItemReserve.Name = "gvItemReserve"
        '
        'DockManager1
        '
        Me.DockManager1.Controller = Me.BarAndDockingController1
        Me.DockManager1.Form = Me
        '
        'XtraUserctrlAlertDetails
        '
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Name = "XtraUserctrlAlertDetails"
        Me.Size = New System.Drawing.Size(980, 560)
        Me.ResumeLayout(False)
        AddHandler Me.Load, AddressOf XtraUserctrlOrderDetails_Load
    End Sub

End Class

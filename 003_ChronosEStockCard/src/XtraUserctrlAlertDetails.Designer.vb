Partial Class XtraUserctrlAlertDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents tc As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcInv As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvInv As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents XtraTabPage2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcShelfLife As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvShelfLife As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents XtraTabPage3 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcItemReserve As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvItemReserve As DevExpress.XtraGrid.Views.Grid.GridView
    Public Sub New(ByVal strMasterwhereclause As String, ByVal strDetailwhereclause As String, ByVal strReportType As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_strMasterwhereclause = strMasterwhereclause
        m_strDetailwhereclause = strDetailwhereclause
        m_strReportType = strReportType
    End Sub
    Public Sub New(ByVal ReportType As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_strReportType = ReportType
    End Sub
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Friend WithEvents NavBarControl As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents NavBarGroupReport As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarGrpContainerReport As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents lyReportMain As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents tvreport As System.Windows.Forms.TreeView
    Friend WithEvents lyFilter As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents cbPayment As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents cboStatus As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents cbRange As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents cmdSuppFilter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAreaFilter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cboArea As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmdTxnNoFilter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cboEventCode As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents cmdLctFilter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cboCommon As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents cmdSrNoFilter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cboTxnNo As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents radGroup As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents cboLctCode As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents cboSerialNo As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents cboSuppCust As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents txtDay As DevExpress.XtraEditors.TextEdit
    Friend WithEvents monthEdit As DevExpress.XtraScheduler.UI.MonthEdit
    Friend WithEvents cboItemCode As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents updEndDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents updStartDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents cmdItemFilter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cboUnitCost As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents cmdFind As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lygfilter As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lycRange As DevExpress.XtraLayout.LayoutControlItem
End Class

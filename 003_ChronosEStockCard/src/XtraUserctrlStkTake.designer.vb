Partial Class XtraUserctrlStkTake
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents gc As DevExpress.XtraGrid.GridControl
    Friend WithEvents gv As DevExpress.XtraGrid.Views.BandedGrid.BandedGridView

    Friend WithEvents GridBand1 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents BandedGridColumn1 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn2 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn3 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn4 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents RepButtonEdit As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents gvDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents BandedGridColumn5 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn6 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn7 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn8 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn9 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn10 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn11 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn12 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn13 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn14 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn15 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn17 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn16 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents Remark As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GridBand2 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents GridBand3 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents GridBand4 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Public Sub New(ByVal strMasterwhereclause As String, ByVal strDetailwhereclause As String, ByVal strReportType As String)
            MyBase.New()
            InitializeComponent()
            msMasterWhereClause = strMasterwhereclause
            msDetailWhereClause = strDetailwhereclause
            msReportType = strReportType
        End Sub
        Public Sub New(ByVal strReportType As String)
            MyBase.New()
            InitializeComponent()
            msReportType = strReportType
        End Sub
        Public Sub New()
            MyBase.New()
            InitializeComponent()
        End Sub

    Friend WithEvents BandedGridColumn18 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController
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
End Class

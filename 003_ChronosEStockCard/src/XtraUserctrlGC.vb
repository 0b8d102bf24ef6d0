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
    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents NavBarControl As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents NavBarGroupReport As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarGrpContainerReport As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents lyReportMain As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents tvreport As System.Windows.Forms.TreeView
    Friend WithEvents lyFilter As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents cbPayment As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents cboStatus As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents gv As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents imgReport As System.Windows.Forms.ImageList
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
    Dim dtEndDate As Date
    Dim m_strReportCode As String
    Dim m_strQuickReportName As String
    Dim bolCheckDatesParameters As Boolean
    ''' <summary>
    ''' m_strStartCreatedBy here and strStartCreatedBy further down are two separate fields; setting
    ''' one does not change the other.
    ''' </summary>
    Dim m_strStartCreatedBy As String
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
            components.Dispose()
        End If
        ' The base call runs in every case, after the container is released, so the control's own
        ' handle and children are freed even when there is no container or disposing is False.
        MyBase.Dispose(disposing)
    End Sub

End Class

' Names the report screen reads: the program's connection, company, user and number formats under
' the names this screen's pieces give them (one field each in Globals), its grid-layout helpers
' (kept per user and company in UserLayoutFile) and the keys and texts its pieces name.
Partial Public Class XtraUserCtrlMonthEnd

    Private ReadOnly Property gConn As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    ''' <summary>Keeps the user's layout of this report grid (UserLayoutFile).</summary>
    Private Sub SaveGridView(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Save(view, CStr(key), userID, company)
    End Sub

#Region "Names of other pieces"
    ''' <summary>Privilege codes and report groups; each holds its own name.</summary>
    Private Enum enumPrivilegesCode
        PRV_INV_MEND_V
        PRV_INV_MEND_BALSUM_R
        PRV_INV_MEND_BALDET_ITEM_R
        PRV_INV_MEND_BALDET_LOC_R
        PRV_INV_MEND_AGEQTY_R
        PRV_INV_MEND_AGECOST_R
        PRV_INV_MEND_HOLDSUM_R
        PRV_INV_MEND_INVMENDSUM_R
        PRV_INV_MEND_DAILY_INV_R
        PRV_INV_MEND_SC_R
        PRV_INV_MEND_INMOV_R
        PRV_INV_MEND_GDSMRODET_R
        PRV_INV_MEND_SLIFESUM_R
        PRV_INV_MEND_STOTRSF_R
        PRV_INV_MEND_STOTRSFDET_R
        PRV_INV_MEND_CYCSUM_R
        PRV_INV_MEND_CCITEM_R
        PRV_INV_MEND_CCTXN_R
        PRV_INV_MEND_LOCEMPTY_V
        PRV_INV_MEND_LOCQTY_V
    End Enum
#End Region

#Region "Month-end report"
    ''' <summary>The report type the main window passes for the month-end tab.</summary>
    Private Const RPT_ITEM_BAL_VICTOR As String = "Month End Report"
    ''' <summary>The report type the main window hands to the print preview for this tab.</summary>
    Public Const Type_Monthly As String = RPT_ITEM_BAL_VICTOR

    ''' <summary>The report type under the name the constructors give it (the one field sReportType).</summary>
    Private Property msReportType As String
        Get
            Return sReportType
        End Get
        Set(ByVal value As String)
            sReportType = value
        End Set
    End Property

    Private msMasterWhereClause As String = String.Empty
    Private msDetailWhereClause As String = String.Empty
    Private msReferenceDate As String = String.Empty
    ''' <summary>Items chosen through the item search, each as SQL text, joined by ','; the item box clears it.</summary>
    Private CommonFields As String = String.Empty
    ''' <summary>Item conditions of the report's two queries and the first day of the chosen month.</summary>
    Private strSQL As String = String.Empty
    Private strSQL1 As String = String.Empty
    Private strDate As String = String.Empty
    ''' <summary>Set when the run already told the user why nothing shows.</summary>
    Private gDoNoRecord As Boolean

    ''' <summary>The program's texts.</summary>
    Private ReadOnly Property rm As System.Resources.ResourceManager
        Get
            Return My.Resources.ResourceManager
        End Get
    End Property

    ''' <summary>Name of the month-end report in the layout keys.</summary>
    Private NotInheritable Class MI
        Public Const Name As String = "MonthEnd"
    End Class

    ''' <summary>Keeps the layout of a grid of the report (main or detail level) for this user.</summary>
    Private Sub SaveMasterDetailView(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Save(view, CStr(key), userID, company)
    End Sub

    ''' <summary>The report can run only while the company database answers.</summary>
    Private Function CheckConnectPrimaryDatabase() As Boolean
        If Globals.g_DbConnection Is Nothing Then Return False
        Try
            Globals.g_DbConnection.OpenDB()
            Globals.g_DbConnection.CloseDB()
            Return True
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>The report tree of the tab: the month-end report.</summary>
    Private Sub CustomizeDefaultTreeView(ByVal strView As String)
        tvreport.Nodes.Clear()
        tvreport.Nodes.Add(My.Resources.String_FrmMain_tvReport_Node0_nd31_Text).ToolTipText = My.Resources.String_FrmMain_tvReport_Node0_nd31_Text
    End Sub

    ''' <summary>The tab's own report was chosen in the tree: it runs again.</summary>
    Private Sub GetDateRangeClick(ByVal sender As Object, ByVal e As EventArgs)
        cmdFind_Click(sender, e)
    End Sub
#End Region

End Class

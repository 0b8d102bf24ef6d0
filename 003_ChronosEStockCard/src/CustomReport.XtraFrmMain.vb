Imports System.Data.SqlClient

' The custom report centre (CustomReport.XtraFrmMain), opened from the main window with the company
' database's connection, its name and the user: a window of tabs whose first tab lists the custom
' reports the user saved from the report designer (RPT_SAV_TB); a tab's close button closes it.
Namespace CustomReport

    ''' <summary>The program folders the custom report centre keeps its files in, and the edition.</summary>
    Public NotInheritable Class General
        Public Shared PackageModule As String = String.Empty
        Public Shared g_AllUserApplicationData As String = String.Empty
        Public Shared g_ApplicationData As String = String.Empty
    End Class

    Public Class XtraFrmMain
        Inherits DevExpress.XtraEditors.XtraForm

        Friend WithEvents XtraTabControlMain As DevExpress.XtraTab.XtraTabControl
        Friend WithEvents TpReports As DevExpress.XtraTab.XtraTabPage
        Friend WithEvents gcReports As DevExpress.XtraGrid.GridControl
        Friend WithEvents gvReports As DevExpress.XtraGrid.Views.Grid.GridView

        Private ReadOnly _connectionString As String
        Private ReadOnly _databaseName As String
        Private ReadOnly _userID As String
        Private ReadOnly _userName As String

        Public Sub New(ByVal connectionString As String, ByVal databaseName As String, ByVal userID As String, ByVal userName As String)
            _connectionString = connectionString
            _databaseName = databaseName
            _userID = userID
            _userName = userName
            InitializeComponent()
        End Sub

        Private Sub InitializeComponent()
            Me.XtraTabControlMain = New DevExpress.XtraTab.XtraTabControl
            Me.TpReports = New DevExpress.XtraTab.XtraTabPage
            Me.gcReports = New DevExpress.XtraGrid.GridControl
            Me.gvReports = New DevExpress.XtraGrid.Views.Grid.GridView(Me.gcReports)
            Me.gcReports.MainView = Me.gvReports
            Me.gcReports.Dock = DockStyle.Fill
            Me.gvReports.OptionsBehavior.Editable = False
            Me.TpReports.Text = "Custom Reports"
            Me.TpReports.Controls.Add(Me.gcReports)
            Me.XtraTabControlMain.ClosePageButtonShowMode = DevExpress.XtraTab.ClosePageButtonShowMode.InAllTabPageHeaders
            Me.XtraTabControlMain.Dock = DockStyle.Fill
            Me.XtraTabControlMain.TabPages.Add(Me.TpReports)
            Me.Controls.Add(Me.XtraTabControlMain)
            Me.ClientSize = New Size(800, 500)
            Me.Name = "XtraFrmMain"
            Me.Text = "Custom Report"
        End Sub

        ''' <summary>Lists the user's saved custom reports of this database.</summary>
        Private Sub XtraFrmMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
            Me.Text = "Custom Report - " & _databaseName & " - " & _userName
            Dim dt As New DataTable("RPT_SAV_TB")
            Try
                Using cn As New SqlConnection(_connectionString)
                    Using da As New SqlDataAdapter("SELECT REPORT_ID, REPORT_TITLE, FOLDER, CREATE_DATE FROM RPT_SAV_TB WHERE USER_ID = @USER_ID AND ACTIVE = '*' ORDER BY REPORT_TITLE", cn)
                        da.SelectCommand.Parameters.AddWithValue("@USER_ID", If(_userID, ""))
                        da.Fill(dt)
                    End Using
                End Using
            Catch ex As SqlException
                DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            gcReports.DataSource = dt
        End Sub

        ''' <summary>Closes the tab whose close button was pressed; the report list stays.</summary>
        Public Sub XtraTabControlMain_CloseButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles XtraTabControlMain.CloseButtonClick
            Dim args = TryCast(e, DevExpress.XtraTab.ViewInfo.ClosePageButtonEventArgs)
            Dim page = If(args Is Nothing, Nothing, TryCast(args.Page, DevExpress.XtraTab.XtraTabPage))
            If page IsNot Nothing AndAlso page IsNot TpReports Then
                XtraTabControlMain.TabPages.Remove(page)
                page.Dispose()
            End If
        End Sub

    End Class

End Namespace

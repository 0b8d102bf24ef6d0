Imports System.Data
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid               'add some Class 27/08/2013

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmAlertModule
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field below is Nothing
    ''' until it does, and any handler touching one earlier would throw.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when no designer component needed a container, so the check
        ' avoids a NullReferenceException. When disposing is False (the finalizer path), managed
        ' objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both paths, so the form's own handle and child controls are
        ' released even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtParameter As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lyEventParameter As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents lyEmpty As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents cmdDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lycDeleteItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblNote As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController

#Region " #M02_Member Veriable "

    ''' <summary>
    ''' Starts as Nothing, so code that uses cls must assign it first.
    ''' </summary>
    Private cls As clsAlertModule = Nothing
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so string calls on it do not throw before it
    ''' is set.
    ''' </summary>
    Dim P_XML_File As String = ""
    Dim iScreenModeId As Integer

    ''' <summary>
    ''' dsTemp starts as Nothing, while dsEvent and ds_ are created here. The latter two can be
    ''' filled or cleared at once, but dsTemp needs a Nothing check or an assignment before use.
    ''' </summary>
    Private dsTemp As DataSet = Nothing
    Private dsEvent As New DataSet
    Private ds_ As New DataSet
    Private mInitialAlertForm As Boolean = True
    Private user As String = ""

#End Region

#Region " Session, layout and helpers the screen reads "

    ''' <summary>The company database the alert events are kept in.</summary>
    Private ReadOnly Property gComCode As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>The company the events belong to (also the company of the kept layouts).</summary>
    Private ReadOnly Property gDBConnectionString As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    Private ReadOnly Property GlobalCoID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    ''' <summary>The connection and company the detail panel reads the focused event's rows with.</summary>
    Private ReadOnly Property SP As AlertSession
        Get
            Return New AlertSession
        End Get
    End Property

    Private NotInheritable Class AlertSession
        Public ReadOnly Property UserDBLicense As AlertSession
            Get
                Return Me
            End Get
        End Property
        Public ReadOnly Property ConnectionString As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        Public ReadOnly Property PublisherSetupConnectionString As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
    End Class

    ''' <summary>Entries and keys of the address book and the grids.</summary>
    Private NotInheritable Class AppMsg
        ''' <summary>The address book's first entry, which stands for every address listed.</summary>
        Public Const MSG0285 As String = "ALL"
        Public Const MSG0287 As String = "XtraFrmAlertModule.gvEmail"
        Public Const MSG0288 As String = "XtraFrmAlertModule.gvItem"
    End Class

    ''' <summary>Where an address book entry is split into address and user (XtraFrmAlertAdressBook.g_sDelimiter).</summary>
    Private Const GlobalSpacing As Char = "|"c

    ''' <summary>Display format of amounts and of the PROMOTEXPIRY threshold.</summary>
    Private Const gs_FORMAT_VALUE As String = "#,##0.00"
    Private Const LookupDataGridMaskFormat As String = "#,##0.00"

    ''' <summary>The text as a quoted literal for a DataTable filter.</summary>
    Private Function SqlQuote(ByVal value As Object) As String
        Return QuotedStr(value)
    End Function

    ''' <summary>Grid set-up after rows were added: the user's kept columns for the grid.</summary>
    Private NotInheritable Class ModLibrary
        Public Shared Sub SetGridProperty(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal companyID As Integer)
            UserLayoutFile.Restore(view, key, userID, companyID)
            view.BestFitColumns()
        End Sub
    End Class

    ''' <summary>
    ''' Every recipient row needs an e-mail address that is well formed; the first one that is not
    ''' is reported and focused.
    ''' </summary>
    Private Function ValidateEmailAddress() As Boolean
        For i As Integer = 0 To gvEmail.RowCount - 1
            Dim address As String = Common.GetString(gvEmail.GetRowCellValue(i, "EMAIL")).Trim
            Dim valid As Boolean = address <> String.Empty
            If valid Then
                Try
                    valid = (New System.Net.Mail.MailAddress(address).Address = address)
                Catch ex As FormatException
                    valid = False
                End Try
            End If
            If Not valid Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0051, My.Resources.Msg_Title_DATA_VALIDATION, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gvEmail.FocusedRowHandle = i
                gvEmail.Focus()
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Shows the focused event (nAlertID, sEventCode) in the detail panel, and keeps its items and
    ''' addresses as the lists the add buttons check for repeats.
    ''' </summary>
    Private Sub AlertDetail()
        StrEvent = sEventCode
        IntEventID = nAlertID
        ClearScreen()

        sDisplayedItemCodesDS = DsAlertItem
        AlertEmailMasterDataSet = New DataSet
        AlertEmailMasterDataSet.Tables.Add("EmailAddress")
        AlertEmailMasterDataSet.Tables(0).Columns.Add("EMAIL_ADDRESS")
        AlertEmailMasterDataSet.Tables(0).Columns.Add("NAME")
        If DsAlertParam IsNot Nothing AndAlso DsAlertParam.Tables.Count > 0 Then
            For Each row As DataRow In DsAlertParam.Tables(0).Rows
                AlertEmailMasterDataSet.Tables(0).Rows.Add(row("email"), row("userid"))
            Next
        End If
        _getParam = txtParameter.Text.Trim
        _ParamCheck = True
    End Sub

    ''' <summary>The Save button: saves the settings and keeps the saved parameter, so the close goes on when they were saved.</summary>
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        g_bNeedReloadAlert = False
        SaveAllSettings(sender, e)
        _ParamCheck = g_bNeedReloadAlert
        If _ParamCheck Then _getParam = txtParameter.Text.Trim
    End Sub

    Private Function LoadLayoutControlInfo(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal companyID As Integer) As Boolean
        Return UserLayoutFile.Restore(layout, Me.Name & "|" & layout.Name & key, userID, companyID)
    End Function

    Private Sub SaveLayoutControlInfo(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal companyID As Integer)
        UserLayoutFile.Save(layout, key & "|" & layout.Name, userID, companyID)
    End Sub

    Private Sub LoadDockPanelInfo(ByVal panel As DevExpress.XtraBars.Docking.DockPanel, ByVal key As String, ByVal userID As String, ByVal companyID As Integer)
        UserLayoutFile.Restore(panel, key & "|" & panel.Name, userID, companyID)
    End Sub

    Private Sub SaveDockPanelInfo(ByVal panel As DevExpress.XtraBars.Docking.DockPanel, ByVal key As String, ByVal userID As String, ByVal companyID As Integer)
        UserLayoutFile.Save(panel, key & "|" & panel.Name, userID, companyID)
    End Sub

    Private Sub LoadColumnsWidthOfGridView(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal companyID As Integer)
        UserLayoutFile.Restore(view, Me.Name & "|" & view.Name & key, userID, companyID)
    End Sub

    Private Sub SaveColumnsWidthOfGridView(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal companyID As Integer)
        UserLayoutFile.Save(view, key & "|" & view.Name, userID, companyID)
    End Sub

    ''' <summary>Applies the kept column widths once the grid holds its rows.</summary>
    Private Sub Load_Save_Grid_ColumnsWidth(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal companyID As Integer)
        UserLayoutFile.Restore(view, key & "|" & view.Name, userID, companyID)
    End Sub

#End Region

End Class

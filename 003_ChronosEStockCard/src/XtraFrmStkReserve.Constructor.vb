Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports System.Globalization
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrintingLinks
Imports eStockCardCustomReport

Partial Public Class XtraFrmStkReserve
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' One adapter and data set are kept for the form's whole lifetime.
    ''' </summary>
    Private da As New SqlClient.SqlDataAdapter
    Public ds As New DataSet
    ''' <summary>
    ''' id and reserveNo stay Nothing until assigned.
    ''' </summary>
    Private id As String = Nothing
    ''' <summary>
    ''' The filter fragments start empty rather than Nothing, so they can be appended to or compared
    ''' before any filter is set.
    ''' </summary>
    Private kwhere As String = ""
    Private kfilter As String = ""
    Private reserveNo As String = Nothing

    ''' <summary>
    ''' The culture must be set before any control is created, which is why it comes first here.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' Set the culture before InitializeComponent so that controls built there, such as the
        ' date edits, format dates and numbers for the configured language from the start. Only
        ' CurrentCulture changes, so resource lookup still follows CurrentUICulture. The change
        ' applies to the whole constructing thread, including forms opened on it later: the
        ' program's culture, which also carries the configured date pattern.
        System.Threading.Thread.CurrentThread.CurrentCulture = _
         g_USFormatInfo

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

End Class

' Holds the sales quotation form's state (datasets, screen mode, attachment table, conversion and
' search results) and its construction and disposal. Fields are set up when each instance is
' created; the constructor then builds the designer controls.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Controls
Imports System.Drawing.Drawing2D
Imports clsZENREFEN.DBConnStringBuilder
Imports eStockCardDefaultValue.clsDefaultValue
Imports clsZENREFEN.clsRandomStringGenerator
Imports eStockCardInventorySettings
Imports clsZENREFEN.clsZENREFENMigrationTools
Imports clsZENREFEN.EmailFunction


Partial Public Class XtraFrmSalesQuotation
    Inherits DevExpress.XtraEditors.XtraForm

    Private bnp As DataSet = Nothing
    ''' <summary>
    ''' Unlike the fields initialized to Nothing, this dataset exists from construction.
    ''' </summary>
    Private m_dsOpenQuote As New DataSet
    Private pbLrSfetFc As DataSet = Nothing
    Private kX5rRM9Was As DataSet = Nothing
    Private pIQreOok9K As DataSet = Nothing
    Dim qk8rET4kAi As New DataSet
    Private PBorko6SQC As DataSet = Nothing
    Private CAQru26VpQ As DataSet = Nothing
    Private Qj6roAZL60 As DataSet = Nothing
    Private N58ryREjHQ As Integer = 6
    Private RhorF6bsS4 As String = String.Empty
    Private Fi0rGN2POR As Integer = -1
    ''' <summary>
    ''' Both strings are computed once per form instance, at field initialization.
    ''' </summary>
    Dim bsNr7EQCL1 As String = New clsZENREFENInflator.ZENREFENInflator.MindStar(3192580).LPInflator
    Dim gqbr0ObTMZ As String = New clsZENREFENInflator.ZENREFENInflator.MindStar(3192588).LPInflator
    Dim m_AttachmentTable As New DataTable
    Dim m_ConvertInfo As New SalesModuleConvertToInfo
    Dim MPCrCfpw04 As New clsResultAdvancedSearchSales
    ''' <summary>
    ''' Starts as View until a caller assigns another mode.
    ''' </summary>
    Public m_ScreenMode As ScreenMode = ScreenMode.View
    Public m_CallFromReport As Boolean = False
    ''' <summary>
    ''' Receives m_logc during field initialization, before InitializeComponent runs.
    ''' </summary>
    Private undrKHm3sZ As New clsSalesQuotation(m_logc)
    Private fC8rV3ZwAk As DataSet = New DataSet
    Private ZSlr6GqlZM As DataSet = New DataSet
    Public txtCustom As ArrayList = New ArrayList
    Private NxmrqNkf73 As ArrayList = New ArrayList
    Private uP2r52IfkT As Integer = 1

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on explicit disposal; the base class is disposed
        ' on both paths.
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class

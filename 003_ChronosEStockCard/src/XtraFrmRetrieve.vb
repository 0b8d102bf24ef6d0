Imports System.Data.SqlClient
Imports Chronos.MigrationTools
Imports RodinPlusEdition.LibCPMControl
Imports DevExpress.XtraGrid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmRetrieve
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    'Table Retrieve
    Private dtRetrieve As New DataSet
    Private dtCustomerField As New DataSet
    Private dtCategory As New DataSet
    Private txr_auto As String = String.Empty
    ''' <summary>
    ''' Evaluated once per form instance, before the constructor body runs, so later changes to the
    ''' source value are not seen by this form.
    ''' </summary>
    Private key As String = Compatibility.ClsFucUtil.GetSimpleKeyCond
    ''' <summary>
    ''' Both results start as Nothing, so callers must check for Nothing before reading them.
    ''' </summary>
    Private m_RetrieveResult As AdvancedSearchResult = Nothing
    Private m_SearchResult As SearchOUTResult = Nothing
    Private m_dtArrayID As New ArrayList
    Private GridView As GridControl = Nothing
    Private dvRetrieve As DataView = Nothing
    Private dtWHouse As New DataSet

    'Linkage
    Private LinkageDescStockCard As New Hashtable
    Private LinkageDataAddInfo As New Hashtable
    ''' <summary>
    ''' Public and False by default, so other code can switch serial scan mode on before the form is
    ''' shown.
    ''' </summary>
    Public m_SerialScanMode As Boolean = False
    Private dtWHouseRepo As New DataSet

    Private uiLookupEdit As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit

    Private frmProgress As XtrafrmProgress = Nothing
    Private totalProgressValue As Double = 0
    Private cont As Integer = -1

    Private OutData As New DataSet
    Private dtAllStock As New DataSet

    ''' <summary>
    ''' The New initializers on the fields above run before this call, so those DataSets and
    ''' Hashtables already exist. The WithEvents controls stay Nothing until InitializeComponent
    ''' assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component list is disposed only on an explicit Dispose call, not during
        ' finalization. It stays Nothing when the form holds no components that need it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form must always release its own resources, even when the component list is
        ' Nothing.
        MyBase.Dispose(disposing)
    End Sub

End Class

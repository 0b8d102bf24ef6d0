' Holds the sales order form's working state in DataSets, lookup tables, helper objects and flags,
' along with its construction and disposal. The constructor only builds the designer controls. The
' fields start empty or at fixed defaults, and the form's other members fill them. Dispose frees
' the designer's components container before the base form is disposed.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns

Partial Public Class XtraFrmNewSalesOrder
    Inherits DevExpress.XtraEditors.XtraForm

#Region "DECLARATION"
    Dim m_dsUserPermission As DataSet = Nothing
    Dim m_dsSalesOrder As DataSet = Nothing
    'Array untuk menghapus data detail yang dipilih user
    Dim m_dsSOSEDel As DataSet = Nothing
    Dim m_dsSOSEDelAllOrder As DataSet = Nothing
    Dim m_dsTaxDetail As New DataSet

    Dim m_dsCurrency As DataSet = Nothing
    Dim m_dsBuiltInCurrency As DataSet = Nothing
    Dim m_dsTerm As DataSet = Nothing

    Dim m_intNextTransactionNumber As Integer = 6
    Dim m_strOldSONumber As String = String.Empty

    '09 Oct 09 - Tambah variabel utk Temp SO Number yang sudah permanent oleh system di temp table
    Dim m_intTempSONumber As Integer = -1

    Dim m_UrlLocWhs As String = ""

    Dim m_strCurrentSOStatus As String = ""

    Dim m_dtItemMaster As New DataTable

    Dim m_objConvertToInfo As New SalesModuleConvertToInfo
    Dim m_clsResultAdvancedSearchSales As clsResultAdvancedSearchSales = New clsResultAdvancedSearchSales
    ''' <summary>
    ''' Stays View until a caller sets it.
    ''' </summary>
    Public m_ScreenMode As ScreenMode = ScreenMode.View

    Public m_CallFromReport As Boolean = False

    ''' <summary>
    ''' Built during field initialization from m_clsGeneralSetting, so that value must already be
    ''' set when the form is created.
    ''' </summary>
    Dim m_clsNewSalesOrder As New clsNewSalesOrder(m_clsGeneralSetting)

    Dim m_dsSearch As New DataSet
    Dim m_dsSearchDeleted As New DataSet

    Public txtCustom As New ArrayList
    Dim m_arlCustomField As New ArrayList

#End Region

#Region "INTERFACE"

#End Region

#Region "PUBLIC VARIABLE"

#End Region

#Region "PRIVATE VARIABLE"
    Dim m_strDBCurrencyCode As String = String.Empty

    'tambahan 20170303
    Dim m_FlagEditPrice As Integer = 1
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when the designer added none. The disposing check leaves managed
        ' objects alone when called from a finalizer.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class

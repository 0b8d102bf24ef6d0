' Holds the form-level state of a cash sales order window: the datasets, tables, flags and
' counters its other members share, plus a helper object bound to the global database connection.
' The constructor builds the designer controls. Dispose releases the component container before
' handing disposal on to the base form.
Imports DevExpress.XtraEditors
Imports eStockCardCustomReport
Imports System.Data
Imports DevExpress.XtraBars
Imports eStockCardCustomReport.clsCustomParameterSOKK

Partial Public Class XtraFrmCashSalesOrder
    Inherits DevExpress.XtraEditors.XtraForm
    Private userDef As DataSet = Nothing
    Private m_ds As DataSet = Nothing
    Private m_dsStockIn As DataSet = Nothing
    Private m_dsCreditSalesOrderStockOutItemBalQty As DataSet = Nothing
    Private m_dsGenerateUserTextId As New DataSet
    Private m_dsServerFile As DataSet = Nothing
    Private m_dsGst As DataSet = Nothing
    Private m_dsAllItem As DataSet = Nothing
    Private m_ActivateRowNo As Integer = 6
    Private sb_Tag As String = String.Empty
    Private sb_WarehouseTag As Integer = -1
    Private DbHistory As String = ""
    Private DbOrg As String = ""
    Private m_dtCustomer As New DataTable
    Private SalesConvertToInfo As New SalesModuleConvertToInfo
    Private SearchSalesInfo As New clsResultAdvancedSearchSales
    ''' <summary>
    ''' Public, so code outside the form can read or change it, and it starts as View.
    ''' </summary>
    Public m_ScreenMode As ScreenMode = ScreenMode.View
    Public m_CallFromReport As Boolean = False
    Private m_dsDefaultPersonal As New DataSet
    Private m_dsstockitem As New DataSet
    ''' <summary>
    ''' Field initializers run when the form is constructed, so GlobalModule.SystemInfo must already
    ''' hold a connection at that point, or construction fails.
    ''' </summary>
    Private m_clsCashSalesOrder As New clsNewCashSalesOrder(GlobalModule.SystemInfo.DbConnection)
    Public txtCustom As New ArrayList
    Private listOfExpandedNodesDevExpress As ArrayList = New ArrayList()
    Private mintScreen As Integer = 1

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on explicit disposal, and the Nothing check keeps this
        ' from failing when no container was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both the explicit and the finalizer path.
        MyBase.Dispose(disposing)
    End Sub

End Class

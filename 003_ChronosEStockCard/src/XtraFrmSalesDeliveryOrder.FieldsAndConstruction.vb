' Holds the state of a DevExpress delivery-order form: datasets, an advanced-search result table,
' screen mode and search-condition values, all created as field initializers. The constructor then
' builds the designer controls, and Dispose releases the designer's component container.
Partial Public Class XtraFrmSalesDeliveryOrder
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Members"

    'DataSet
    Private m_dsSalesDeliveryOrderHeader As DataSet = Nothing
    Private m_dsSalesDeliveryOrderMessage As DataSet = Nothing
    Private m_dsPurchaseOrder As DataSet = Nothing
    Private m_dsPurchaseOrderMessage As DataSet = Nothing
    Private m_dsCustomer As New DataSet
    Private m_dsDepartment As DataSet = Nothing
    Private m_dsSalesOrder As DataSet = Nothing

    Private m_intDetailMessageID As Integer = -1
    ''' <summary>
    ''' These initializers run before InitializeComponent, so both captions are read once, when the
    ''' form is constructed.
    ''' </summary>
    Private m_strPDFrom As String = GetCaptionDelivery_OrderLng
    Private m_strPDTo As String = GetCaptionSale_OrderLng

    'Data Table
    Private m_dtSalesDeliveryOrderAdvancedSearchResult As New DataTable

    Private bo As New SalesModuleConvertToInfo
    Private objResultAdvancedSearch As New clsResultAdvancedSearchSales
    Public m_ScreenMode As ScreenMode = ScreenMode.View

    'Used when call report from other screen
    Public m_CallFromReport As Boolean = False

    ''' <summary>
    ''' m_clsUser is read at construction, so it must already be set before this form is created.
    ''' </summary>
    Private objDeliverOrder As New clsNewSalesDeliveryOrder(m_clsUser)
    Private m_dsPopUpFromSale As New DataSet
    Private m_dsDeliveryOrderUPD As New DataSet

    '   create advanced search condition
    '       by purpose print report new way

    Public txtCustom As New ArrayList
    Dim m_ASC_Date As New ArrayList
    Dim m_ASC_Notes As String = String.Empty
    Dim m_ASC_Number As Integer = 1
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, the call comes from finalization, so managed components are
        ' left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class

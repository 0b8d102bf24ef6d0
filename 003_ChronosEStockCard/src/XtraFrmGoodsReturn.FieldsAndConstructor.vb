' Holds the goods-return form's working state: datasets for its lookups, return data and pricing,
' plus screen-mode and report-call flags. The constructor builds the designer controls, and
' Dispose releases the designer's component container before handing off to the base form.
Imports Chronos.EStockCard.XtraFrmGoodsReturnUpgrade
Partial Public Class XtraFrmGoodsReturn
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Class Member Declarations "
    Private m_dsGoodsReceiveDetail As DataSet = Nothing
    Private m_dsUnit As DataSet = Nothing
    Private m_dsPrefix As DataSet = Nothing
    Private m_dsGoodsReturn As DataSet = Nothing
    ''' <summary>
    ''' Unlike most of the datasets, this starts as an empty DataSet rather than Nothing, so reading
    ''' it before it is loaded gives an empty set instead of a null reference.
    ''' </summary>
    Private m_dsBizPart As DataSet = New DataSet
    Private m_dsLocation As DataSet = Nothing
    Private m_dsPaymentType As DataSet = Nothing

    Private m_iPosition As Integer = -1
    Private m_strDefault1 As String = ""
    Private m_strDefault2 As String = ""
    Private m_dtValueListDocTypeID As New DataTable

    Private m_PurchaseModuleConvertToInfo As New PurchaseModuleConvertToInfo
    Private m_dsGoodsReturnRef As DataSet = Nothing
    Private m_resultAdvancedSearchPurchase As New clsResultAdvancedSearchPurchase

    ''' <summary>
    ''' Public and defaulting to View, so callers can set the mode before the form is shown.
    ''' </summary>
    Public m_ScreenMode As ScreenMode = ScreenMode.View
    Public m_CallFromReport As Boolean = False

    Private m_objNewGoodsReturn As New clsNewGoodsReturn(AppConfig.m_objCpmAccount)
    Dim m_dsGoodsReturnPayment As DataSet = New DataSet
    Dim m_dsPricingDetail As DataSet = New DataSet
    Public txtCustom As New ArrayList
    Private arrGoodsID As New ArrayList
    Private EstGRPayID As Integer = 1

#End Region

#Region " Windows Form Designer generated code "

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The designer component container is released only on an explicit Dispose.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form's cleanup runs in every case, whatever the disposing flag is.
        MyBase.Dispose(disposing)
    End Sub
#End Region

End Class

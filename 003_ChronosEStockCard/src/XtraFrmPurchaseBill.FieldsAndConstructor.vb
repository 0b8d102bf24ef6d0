Partial Public Class XtraFrmPurchaseBill
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' components stays Nothing when the designer added no container-owned components, so
            ' it is checked before disposing.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base Dispose runs whether or not disposing is True, so the form's own resources are
        ' always released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

#End Region
#Region "DECLARE VARIABLE"
    Dim m_dsOrderPointAdded As DataSet = Nothing
    Dim m_dsEquipmentMaintAdded As DataSet = Nothing
    Dim m_dsPurchaseBillAddPopup As DataSet = Nothing
    Dim m_dsFixAssetPopup As DataSet = Nothing
    ''' <summary>
    ''' Unlike the other DataSets here, this one is created up front rather than starting as
    ''' Nothing, so it can be used without a null check.
    ''' </summary>
    Dim m_dsPurchaseOrderAdd As DataSet = New DataSet
    Dim m_dsProductItem As DataSet = Nothing
    Dim m_dsPurchaseBillEdit As DataSet = Nothing
    Dim m_iProductId As Integer = 0
    Dim strModuleId As String = String.Empty
    Dim m_PurchaseBillID As Integer = -1
    Dim m_Status As String = ""
    Dim m_EditNo As String = ""
    Dim dtProductDeclare As New DataTable
    Dim m_objConvertInfo As New PurchaseModuleConvertToInfo
    Dim m_dsEquip As DataSet = Nothing

    'Danh cho Advance Search
    Private m_objAdvancedSearchResult As New clsResultAdvancedSearchPurchase

    ''' <summary>
    ''' Forms open in View mode unless a caller sets this public field.
    ''' </summary>
    Public m_ScreenMode As ScreenMode = ScreenMode.View

    ' Reason to change from private to public
    ' Customize Report display as defaut report
    Public m_CallFromReport As Boolean = False

    'Danh cho Advance Search
    Private m_strAdvancedSearchCondition As String = String.Empty

    ' Customizing fields
    Public txtCustom As ArrayList = New ArrayList
    ' get info row seleected from another screen
    Private m_arrSelectedRowInfo As ArrayList = New ArrayList
    Private m_strSelectedRowInfo As String = String.Empty
    ' Private arry search dudplicate purchase bill no  ------------------
    Dim itemRowSearchPurchaseNO As Integer = 1
#End Region

End Class

Imports System.Data.SqlClient

Partial Public Class XtraFrmPurchaseOrder
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed members are released only on an explicit Dispose call; when disposing is False
        ' the finalizer is running and those objects may already be gone.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths, so the form's own window resources are always
        ' released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

  
    '**************************************************************************
    '** DataSet
    '**************************************************************************
    Dim m_dsPaymentType As DataSet = Nothing
    Dim m_dsVAT As DataSet = Nothing
    Dim m_dsPO As DataSet = Nothing
    Dim m_dsSup As DataSet = Nothing
    ''' <summary>
    ''' Unlike the other DataSet fields, this one is never Nothing when the form is created.
    ''' </summary>
    Dim m_dsProduct As DataSet = New DataSet
    Dim m_dsPO2 As DataSet = Nothing
    Dim m_dsPOBins As DataSet = Nothing
    Dim m_dsPurchaseOrderNo As DataSet = Nothing
    Dim m_dsProductLot As DataSet = Nothing
    Dim m_dsUOM As DataSet = Nothing
    Dim m_RecallUOMChangeIndex As Integer = 0
    Dim m_RecallSNO As String = String.Empty
    Dim m_RecallQty As DataSet = Nothing
    Dim m_UOMIndex As Integer = -1
    ''' <summary>
    ''' Both formats are read once, when the form is constructed; later changes to the defaults do
    ''' not reach an open form.
    ''' </summary>
    Dim fm As String = Chronos.K.GetDefaultDecimalPlaceFm
    Dim fqm As String = Chronos.K.GetDefaultDecimalPlaceFqm
    Dim m_dtPurchaseOrderItem As DataTable = New DataTable
    Dim m_PurchaseModuleConvertToInfo As New PurchaseModuleConvertToInfo
    Dim SearchResult As New clsResultAdvancedSearchPurchase
    Public m_ScreenMode As ScreenMode = ScreenMode.View
    Public m_CallFromReport As Boolean = False
    Private m_NewPurchaseOrder As New clsNewPurchaseOrder(clsCoreUIHelper.GetCoreComponents)
    Dim m_ds_Payment_TransactionType As New DataSet
    Dim m_ds_Payment_Bank As New DataSet
    Dim m_dt_HasPayment As String = String.Empty
    Public txtCustom As New ArrayList
    Private ap_ArraylistFieldColumnName As New ArrayList
    Private m_Address As String = String.Empty
    Private m_BinNo As Integer = 1
#End Region

End Class

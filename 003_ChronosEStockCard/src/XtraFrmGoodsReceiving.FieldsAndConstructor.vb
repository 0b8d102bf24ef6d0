' Holds the goods receiving form's shared state for the other parts of this partial class,
' including datasets, column lists, counters and screen mode, plus its constructor and disposal.
' The constructor only runs InitializeComponent, so each field keeps the value set here until
' other code assigns it.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Partial Public Class XtraFrmGoodsReceiving
    Inherits DevExpress.XtraEditors.XtraForm


#Region "Define "
    Private ownedComponents As System.ComponentModel.IContainer
    Dim wOvYeNEltj As DataSet = Nothing
    Dim YaNYhjy7ms As DataSet = Nothing
    Dim aAXYq7k5oM As DataSet = Nothing
    Dim xJMYnYUMqh As DataSet = Nothing
    Dim so As DataSet = New DataSet
    Dim dsTxnListSource As DataSet = Nothing
    Dim sq As DataSet = Nothing

    Dim yUpYfwxyPT As Integer = 0
    Dim NU1Yk0UjJe As String = String.Empty
    Dim HM7Yi39gdI As Integer = -1
    Dim waRYLaYfhh As String = "ใบรับสินค้า"
    Dim ZW8Y8kVIrY As String = "ใบสั่งซื้อ"

    Dim xJmYHtddRL As DataTable = New DataTable

    'Convert
    Dim sr As PurchaseModuleConvertToInfo = New PurchaseModuleConvertToInfo
    Dim KMfYMyFrTK As clsResultAdvancedSearchPurchase = New clsResultAdvancedSearchPurchase
    ''' <summary>
    ''' Public so a caller can switch the mode after construction; until then the form is in View
    ''' mode.
    ''' </summary>
    Public m_ScreenMode As ScreenMode = ScreenMode.View
    Public m_CallFromReport As Boolean = False
    '==================================================================
    Dim ZlJYayKxCo As clsNewGoodsReceiving = New clsNewGoodsReceiving(modGlobal.g_Setting.ConnectionInfo)
    Dim ss As DataSet = New DataSet
    Dim dlFYGbod7j As DataSet = New DataSet
    Dim bIvYI2BTlf As String = String.Empty
    Dim dsLookupSettingLabels As DataSet = Nothing
    Dim arrItemCodeColumns As ArrayList = New ArrayList
    Dim arrFreeOfChargeColumns As ArrayList = New ArrayList
    Dim pTYYEMCM9v As ArrayList = New ArrayList
    Public txtCustom As ArrayList = New ArrayList
    Dim XJTYsDKJZG As ArrayList = New ArrayList
    Dim completedOnlyFilter As String = String.Empty
    Dim nextLineNo As Integer = 1
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned components are released only on an explicit dispose and only when the container
        ' exists, before the base form cleans up.
        If disposing AndAlso ownedComponents IsNot Nothing Then
            ownedComponents.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class

Imports Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraPrinting

Partial Public Class XtraFrmPackList
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Dim myDataSet As System.Data.DataSet = Nothing
    Dim dsInvoice As System.Data.DataSet = Nothing
    Dim dsBoxitemRaw As System.Data.DataSet = Nothing
    Dim dsBoxitemSearch As System.Data.DataSet = Nothing
    ''' <summary>
    ''' This set starts empty, while the other data sets start as Nothing and need a null check
    ''' first.
    ''' </summary>
    Dim dsBoxitemPack As System.Data.DataSet = New System.Data.DataSet
    Dim dsCustomerOutstanding As System.Data.DataSet = Nothing
    Dim dsCustomerOutstandingAtBill As System.Data.DataSet = Nothing

    Dim m_prevScreenIndex As Int32 = -1   '// For Advance Search
    Dim showErrMsg As String = cV8pjxMN6(3142248) '// Showing Error Message
    Dim showInfoMsg As String = cV8pjxMN6(3142256) '// Showing Information Message

    Dim m_dtBoxItemSearch As DataTable = New DataTable

    Dim convertToInfo As New SalesModuleConvertToInfo
    Dim myClsResultAdvancedSearchSales As clsResultAdvancedSearchSales = New clsResultAdvancedSearchSales

    ''' <summary>
    ''' Stays View unless the caller sets another mode.
    ''' </summary>
    Public m_ScreenMode As ScreenMode = ScreenMode.View

    ' As report screen call to edit screen, we use this flag for allow edit or not.
    Public m_CallFromReport As Boolean = False


#Region "Data Members"
    ''' <summary>
    ''' Field initializers run before InitializeComponent, so GeneralInfo.Data.Connection must be
    ''' set before this form is constructed.
    ''' </summary>
    Dim m_modPartialSalesPack As clsNewSalesPack = New clsNewSalesPack(GeneralInfo.Data.Connection)
    Dim dsEmptyBox As DataSet = New DataSet
    Dim m_dsBoxItem As DataSet = New DataSet

    Public txtCustom As ArrayList = New ArrayList
    Dim arrayCurrencyDigit As ArrayList = New ArrayList
    Dim m_currentRow_Factor As Integer = 1


#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Dispose components only on an explicit Dispose call, since the finalizer path must not
        ' touch other managed objects. The field stays Nothing when the designer adds no
        ' components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class

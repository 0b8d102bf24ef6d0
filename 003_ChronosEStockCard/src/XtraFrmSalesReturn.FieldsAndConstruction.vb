' Holds the state shared by the sales return form's partial class: datasets for the return,
' delivery note details, reasons, packages, free goods, services and batch numbers, plus the
' screen mode, current record index, transaction Id and settings objects. The field initializers
' run as the form is constructed, before the constructor body calls InitializeComponent. Dispose
' releases the designer's components and then the base form.
Imports eStockCard.clsUtilMigration
Imports System.ComponentModel
Imports clsSalesModule
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports clsProductInfo
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.Repository
Imports eStockCard.clsNewSales
Imports clsNewSales

Partial Public Class XtraFrmSalesReturn
    Inherits DevExpress.XtraEditors.XtraForm
    '********************** Class Variables ****************************
    Private m_SalesOrderDataSet As System.Data.DataSet = Nothing
    ''' <summary>
    ''' The datasets left as Nothing must be assigned elsewhere before use, while those created with
    ''' New start out empty.
    ''' </summary>
    Private m_dsSalesReturn As System.Data.DataSet = Nothing          'dataset to hold main details for sales return
    Private m_dsDeliveryNoteDetail As System.Data.DataSet = Nothing
    Private m_dsReason As System.Data.DataSet = Nothing
    Private m_dsPackageProduct As System.Data.DataSet = New System.Data.DataSet
    Private m_dsTempFreeGoods As System.Data.DataSet = Nothing
    Private m_dsTempService As System.Data.DataSet = Nothing

    ''' <summary>
    ''' -1 lies outside any zero-based index, so at start it stands for no current record.
    ''' </summary>
    Private m_intRecordIndex As Integer = -1                'holds current record index
    Private m_strMode As String = ""                        'holds current screen mode
    Private m_strSalesReturnId As String = ""               'holds sales return transaction Id

    Private m_dtServerDate As System.Data.DataTable = New System.Data.DataTable     'this value store the server current date

    Private m_SalesModuleSetting As SalesModuleConvertToInfo = New SalesModuleConvertToInfo
    Private m_objSearchResult As clsResultAdvancedSearchSales = New clsResultAdvancedSearchSales

    Public m_ScreenMode As Chronos.EStockCard.ScreenMode = Chronos.EStockCard.ScreenMode.View
    '  added this proper of transaction will be load from sales report module
    '  if user click modify
    Public m_CallFromReport As Boolean = False
    ''' <summary>
    ''' As a field initializer, this reads modGlobal.gConnection when the form is constructed, so
    ''' the connection must be set before the form is created.
    ''' </summary>
    Private m_objClsNewSalesReturn As clsNewSalesReturn = New clsNewSalesReturn(modGlobal.gConnection)

    Private m_dsInitProperties As System.Data.DataSet = New System.Data.DataSet
    Private m_dsModuleSetting As System.Data.DataSet = New System.Data.DataSet
    Private m_dsSalesBatchNo As System.Data.DataSet = Nothing

    Private m_arParentCodeKey As ArrayList = New ArrayList
    Private m_arParentCodeValue As ArrayList = New ArrayList
    Public txtCustom As ArrayList = New ArrayList
    Private m_ControlList As ArrayList = New ArrayList

    Private m_intRowNumber As Integer = 1

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, not from the finalizer, and only
        ' when a container exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed on both paths.
        MyBase.Dispose(disposing)
    End Sub
End Class

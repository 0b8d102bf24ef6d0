' Holds the state of a ship list form, whose datasets and sales fields start empty or unset. A
' clsNewSalesShip is created from the shared connection when each form instance is created. The
' constructor then runs InitializeComponent, and Dispose releases the designer components before
' the base form.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraEditors.Controls
Imports Chronos.EStockCard.clsCentral

Partial Public Class XtraFrmShipList
  Inherits DevExpress.XtraEditors.XtraForm

  'Required by the Windows Form Designer

  Private dsstock_card As Data.DataSet = Nothing
  Private dsCustomerInfo As Data.DataSet = Nothing

  Private dsProductDetail As Data.DataSet = Nothing
  Private dsProductImage As Data.DataSet = Nothing

  Private m_Moduletype As New Data.DataSet

  Private dsProductCode As Data.DataSet = Nothing

#Region " Customer DataSet - Code Chổ thêm vào "

  Private dsCustomerMain As Data.DataSet = Nothing
  Private updatePrice As Integer = -1
  Private salesNo As String = ""
  Private salesId As String = ""
  Private dtShipTemp As New Data.DataTable

  Private ship As SalesModuleConvertToInfo = New SalesModuleConvertToInfo()
  Private m_result As clsResultAdvancedSearchSales = New clsResultAdvancedSearchSales()

#End Region

  Public m_ScreenMode As ScreenMode = ScreenMode.View
  Public m_CallFromReport As Boolean = False

#Region " Designer FormLoad "

  ''' <summary>
  ''' Field initializers run before the constructor body calls InitializeComponent, so
  ''' modGlobal.gConnection must already be set whenever this form is created.
  ''' </summary>
  Private prj As New clsNewSalesShip(modGlobal.gConnection)
  Private m_dsNote As Data.DataSet = New Data.DataSet
  Private m_dsCustomField As Data.DataSet = New Data.DataSet

  Public txtCustom As New ArrayList
  Private arCtrl As New ArrayList
  Private intLevel As Integer = 1

#End Region

  Public Sub New()
      InitializeComponent()
  End Sub

  'Form overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
      ' components can be Nothing, so it is checked before disposal; the base Dispose still runs
      ' in every case.
      If disposing AndAlso components IsNot Nothing Then
          components.Dispose()
      End If
      MyBase.Dispose(disposing)
  End Sub
End Class

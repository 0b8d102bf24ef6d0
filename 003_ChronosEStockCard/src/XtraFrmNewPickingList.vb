' Declares the controls and the form-level state of one part of a designer-generated partial
' DevExpress XtraForm class, and holds no logic. Grid columns, grid lookup editors with their
' views, layout items and repository editors are all declared WithEvents, so methods elsewhere in
' the class can bind to their events with Handles clauses. The data sets, lists and helper objects
' in the lower regions keep their values for the life of the form instance and are shared by every
' method of the class.
#Region " Imports "
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports Chronos
Imports Chronos.EStockCard.clsVariable

#End Region


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmNewPickingList
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents gcItemDesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcRequiredQty As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcUOM As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcSerialNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcSerialLoc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcPickQty As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' The numbered reserve columns come in two runs, 1 to 5 here and 6 to 10 further down, so code
    ''' that touches all of them has to cover both runs.
    ''' </summary>
    Friend WithEvents gcReserveCol1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcReserveCol2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcReserveCol3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcReserveCol4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcReserveCol5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcLotNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcBatchNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcExpiryDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcProduceDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcStockPack As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcCustName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcRowStatus As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcStockUOM As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcStockItemCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcIdx As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcSearchStock As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Repository items are editors defined apart from any column; each one affects a grid column
    ''' only after it is assigned to that column's ColumnEdit.
    ''' </summary>
    Friend WithEvents RepSearchStock As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    ''' <summary>
    ''' A GridLookUpEdit shows its drop-down rows through a GridView, and each of the two lookup
    ''' editors here is declared next to a view.
    ''' </summary>
    Friend WithEvents glkPriority As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView9 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents glkPickBy As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView8 As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' Layout control items place and caption the lookup editors inside a LayoutControl.
    ''' </summary>
    Friend WithEvents lycItemPickBy As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lcyItemPriority As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gcItemRatio As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcReserveCol6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcReserveCol7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcReserveCol8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcReserveCol9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcReserveCol10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcWoNO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcMoreDesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepMoreDesc As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents gcLocColor As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepColor As DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
    Friend WithEvents RepEmptyText As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit

#Region " private variables "

    Private m_dsItemDetail As DataSet
    Private m_dsUOM As DataSet
    ''' <summary>
    ''' This is the only data set declared Public, so code outside the form can read or replace it,
    ''' while the other data sets are reachable only from within the class.
    ''' </summary>
    Public m_dsSalesPickingDetail As DataSet
    Private m_dsCustomer As DataSet
    Private m_dsDelTerm As DataSet
    Private m_dsPayTerm As DataSet
    Private m_dsCurrency As DataSet
    Private m_dsJobTracking As DataSet
    Private m_intCounter As Integer
    Private xuser As String
    Private sFileName As String
    Private dtCask As DataTable

#End Region

#Region " Property "
    ''' <summary>
    ''' These fields sit under the "Property" region but are plain fields with no accessors.
    ''' </summary>
    Private _objConvertTo As SalesModuleConvertToInfo
    Private _objConvertToSearch As SalesModuleConvertToInfo
    Private _objAdvanceSearch As clsResultAdvancedSearchSales

    ''' <summary>
    ''' This field is Public, so code outside the class can set it.
    ''' </summary>
    Public m_InitScreenInfo As InitScreenInfo

#End Region

#Region " Public Variable "

#End Region

#Region " Object "
    Private m_NewSalesPickingList As clsNewSalesPicking
#End Region

#Region " Declaration "

    Private m_dsItemSetting As DataSet
    Private m_dsTaxCode As DataSet
    Private m_dsUserDefine As DataSet
    ''' <summary>
    ''' The ArrayList fields are untyped, so each element comes back as Object and must be cast
    ''' before typed use.
    ''' </summary>
    Private m_arrWarehouse As ArrayList
    Private m_arrLocation As ArrayList
    Private m_arrWarehouseLocationItemStatus As ArrayList
    Private m_NewSalesPickingThread As clsDataLookupThread
    Private EventStatus As String
    Private EnumThreadStatus As Integer

#End Region

End Class

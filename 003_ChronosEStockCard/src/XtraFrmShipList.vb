' Declares the form's DevExpress editors, grid columns and layout items as WithEvents fields,
' which lets methods bind to their events with Handles clauses, plus the datasets and helper
' objects the form keeps as shared state across its methods.
Imports eStockCard.ShareClass
Imports eStockCard.Functional
Imports System.Data.SqlClient
Imports eStockCard.CompanyProfileInfo
Imports eStockCard.DataExchange
Imports eStockCard.BusinessFlow
Imports DevExpress

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmShipList
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Container for non-visual components, following the Windows Forms designer pattern for the
    ''' form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents spnReserveCol12 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gcDel As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents glkShipBy As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView8 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LycItemShipBy As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' Repository items are editors that grid columns borrow for in-cell editing, so one instance
    ''' can serve every row of a column.
    ''' </summary>
    Friend WithEvents RepDriverName As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents GridView9 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepTruckNo As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents GridView10 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcMoreDesc As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A button edit shows a cell's text with attached buttons, whose clicks raise events on this
    ''' repository item.
    ''' </summary>
    Friend WithEvents RepMoreDesc As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents cmdNewRecord As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lycAddNewRecord As DevExpress.XtraLayout.LayoutControlItem

#Region "Private Variable"
    ''' <summary>
    ''' Fields declared with Dim inside a class are Private, so these datasets are reachable only
    ''' from this form's own code.
    ''' </summary>
    Dim m_dsSalesShip As DataSet
    Dim m_dsPackageNo As DataSet
    ''' <summary>
    ''' Public, unlike its neighbours, so code outside the form can read or replace this dataset.
    ''' </summary>
    Public m_dsSalesShipDetail As DataSet
    Dim m_dsSalesOrdInfo As DataSet
    Dim m_dsSalesMasterInfo As DataSet
    Dim m_dsCustInfo As DataSet
    Dim m_dsShipList As DataSet
    Dim m_dsSelectShipList As DataSet
    Dim m_intSelectedRow As Integer
    Dim m_strTxnPrefix As String
    Dim m_strPrefix As String
    Dim m_dtShipInfo As DataTable
    Dim m_AddShipModuleConvertToInfo As SalesModuleConvertToInfo
    Dim m_objClsResultSerachSales As clsResultAdvancedSearchSales
    Public m_InitScreenInfo As InitScreenInfo
    Private m_ShipTransaction As clsNewSalesShip
    Dim m_dsAttachment As DataSet        'To keep the attachment.
    Dim m_dsApproveEmailDetail As DataSet   'To keep the detail of email for approval information.
    Dim m_LayoutName As ArrayList
    Dim m_SearchSalesInfo As SalesModuleConvertToInfo

    ''' <summary>
    ''' Starts at zero, as any Integer field does, until some method assigns it.
    ''' </summary>
    Dim intColReserve As Integer
#End Region
End Class

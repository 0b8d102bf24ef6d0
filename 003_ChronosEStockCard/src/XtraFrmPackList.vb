' Declares part of a DevExpress form's state: grid columns, lookup editors and layout items held
' WithEvents, plus form-level DataSets, a DataTable, search strings, counters and info objects. No
' methods appear here, so these fields are state shared by whatever other members of the partial
' class read or fill them.
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars
Imports DevExpress.XtraPrinting.Preview
Imports System.Media
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmPackList
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets members of this class attach handlers to these controls with Handles
    ''' clauses, and assigning a new instance to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents gcReserveCol2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcReserveCol3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcReserveCol4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcReserveCol5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents glkPriority As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView6 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents glkPackBy As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gcDel As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcMoreDesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepMoreDesc As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit


#Region "Local Variables"
    ''' <summary>
    ''' Dim at class level makes each of these fields Private, so only this class can reach them.
    ''' </summary>
    Dim m_dsPackList As DataSet
    Dim m_dsMstData As DataSet
    ''' <summary>
    ''' Public, unlike its neighbours, so code outside the form can read or replace this DataSet
    ''' directly.
    ''' </summary>
    Public m_dsSalesPackingDetail As DataSet
    Dim mDsPurReqData As DataSet
    Dim mDsPurReqDetailData As DataSet
    Dim mDsMasterFormat As DataSet

    Dim mDsAdvSearch As DataSet
    Dim mDsSearchData As DataSet
    Dim mIdxCountry As Integer
    Dim mSearchSQL As String
    Dim mstrScreenName As String

    Dim mDtSearchResult As DataTable

#End Region

#Region "InitScreen Local Variable"
    Dim mSalesConvertToInfo As SalesModuleConvertToInfo
    Dim mAdSearch As clsResultAdvancedSearchSales

    ''' <summary>
    ''' Public, so code outside the form can assign or read this field directly.
    ''' </summary>
    Public m_InitScreenInfo As InitScreenInfo

#End Region


    Dim mobjSalesPack As clsNewSalesPack
    Dim mDsAllAccount As DataSet
    Dim mDsAllCurrency As DataSet

    ''' <summary>
    ''' Explicit Private gives the same access as the Dim fields around it.
    ''' </summary>
    Private mArListSearchBy As ArrayList
    Dim mSalesMaster As SalesModuleConvertToInfo
    Dim mintCountry As Integer
End Class

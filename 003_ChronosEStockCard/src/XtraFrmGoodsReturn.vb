' Declares the state of a DevExpress XtraForm for goods returns: grid columns and views,
' repository editors, a two-page tab control, layout items, a currency lookup, an amount box and a
' button. It also declares datasets, a DataTable, scalar values, a list, and conversion and search
' result objects. Every member here is a field, so this part has no logic or call order of its
' own. Being Partial, these fields join any other parts of the class when compiled.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Imports System.Drawing.Printing
Imports DevExpress.Utils.Win

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmGoodsReturn

    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in this class bind to these controls; assigning a new
    ''' instance to one of these fields moves those handlers from the old instance to the new one.
    ''' </summary>
    Friend WithEvents gcReserveCol5 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Repository items hold editor settings that grid columns use as in-place editors, rather than
    ''' being standalone controls on the form.
    ''' </summary>
    Friend WithEvents RepReason As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents GridView6 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents lycTabGoodReturn As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gcNonInventory As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvNonInventory As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A button edit repository item, so grid cells can show a button whose ButtonClick event a
    ''' handler can react to.
    ''' </summary>
    Friend WithEvents RepDeleteNonInventory As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn17 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn19 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcMoreDesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepMoreDesc As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents gcNonMoreDesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepNonMoreDesc As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    ''' <summary>
    ''' Declared as a plain LookUpEdit, not a grid lookup, despite its prefix.
    ''' </summary>
    Friend WithEvents glkCurrency As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lycCurrency As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtReturnAmount As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lycReturnAmount As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdEditDoc As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lycEditDoc As DevExpress.XtraLayout.LayoutControlItem

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' None of these fields has an initializer, so each DataSet stays Nothing until assigned and
    ''' must be checked or set before use.
    ''' </summary>
    Private m_dsData1 As System.Data.DataSet

    Private m_dsData2 As System.Data.DataSet
    ''' <summary>
    ''' Public, unlike the other datasets, so code outside the class can read or replace this detail
    ''' dataset.
    ''' </summary>
    Public m_dsGoodsReturnDetail As System.Data.DataSet
    Private m_dsData3 As System.Data.DataSet
    Private m_dsData4 As System.Data.DataSet
    Private m_dsData5 As System.Data.DataSet
    Private m_dsData6 As System.Data.DataSet
    Private m_dsData7 As System.Data.DataSet
    ''' <summary>
    ''' Integer fields start at zero and String fields at Nothing until assigned.
    ''' </summary>
    Private m_intValue1 As Integer
    Private m_strValue1 As String
    Private m_strValue2 As String

    Private m_dtTable As DataTable

    ''' <summary>
    ''' Shares its type with m_ConvertInfo below, but the two are separate fields that may hold
    ''' different objects.
    ''' </summary>
    Private m_ConvertToInfo As PurchaseModuleConvertToInfo

    Private m_dsConvert As System.Data.DataSet

    Private m_AdvancedSearchResult As clsResultAdvancedSearchPurchase

#End Region

#Region " Varriable Declaration "
    ''' <summary>
    ''' Public, so callers can set this screen info from outside the class.
    ''' </summary>
    Public m_InitScreenInfo As InitScreenInfo
    Private m_clsGoodsReturn As clsNewGoodsReturn

    Private m_dsData8 As System.Data.DataSet
    Private m_dsData9 As System.Data.DataSet

    Private m_alList As System.Collections.ArrayList
    Private m_ConvertInfo As PurchaseModuleConvertToInfo

    Private m_intValue2 As Integer

#End Region

End Class

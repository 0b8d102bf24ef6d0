' Holds one part of a partial DevExpress XtraForm: the WithEvents fields for its editors, grid
' columns, lookup views, layout items and a Windows Forms timer, followed by the form-level fields
' that keep data between event handlers. Because the control fields are WithEvents, any Handles
' clause elsewhere in the class binds to whichever instance is currently assigned to them. The
' DataSet, DataTable and scalar fields are state shared by the whole class, so a handler that
' reads one sees whatever value another handler last stored there.
#Region "Imports"

Imports System.Data.SqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Drawing
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports System.Security
Imports System.Security.Cryptography
Imports System.ComponentModel
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraLayout

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmSalesQuotation : Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in other parts of this partial class attach to these
    ''' controls, and assigning a new instance to a field moves those handlers from the old control
    ''' to the new one.
    ''' </summary>
    Friend WithEvents cmbSearchBy As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lycSearchBy As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents HyperLinkEditAttachment As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents lycAttachment As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents glkSalesInCharge As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents HyperLinkAddMoreInfo As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gcReserveCol1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcReserveCol2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcReserveCol3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcReserveCol4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcReserveCol5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents dtpReserveCol9 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lycR11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents spnReserveCol14 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents spnReserveCol13 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LayoutControlItem22 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem30 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents memoReserveCol15 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LayoutControlItem33 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gcTxnDateTime As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents glkTaxScheme As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView8 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gcRevTxnNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents glkPriceScheme As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView9 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LycItemPriceScheme As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents dtpExpiryDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lycItemExpiryDate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gclocalLineTotal As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmbValidFor As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lycItemValidFor As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycItemLabelValidForDays As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents gctaxScheme As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcTaxAmount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcfromCurr As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcToCurr As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcRatio As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents txtTxnTaxAmount As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lycItemTxnTaxAmount As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' A repository item is an in-cell editor template that grid columns reference instead of
    ''' owning an editor, so one instance can serve several columns and changes to its settings
    ''' reach each of them.
    ''' </summary>
    Friend WithEvents RepTaxScheme As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents RepositoryItemGridLookUpEdit2View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcIDX As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handler can read and update these
    ''' controls directly without Invoke.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents RepTextEdit As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents gcMoreDesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepMoreDesc As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit

#Region "Variables Declarations"
    ''' <summary>
    ''' Dim at class level declares Private fields, and each DataSet here starts as Nothing, so any
    ''' code that reads one must run after the code that fills it.
    ''' </summary>
    Dim DsTemp As DataSet
    Dim DsCustDetails As DataSet
    Dim DsLoad As DataSet
    Dim DsLoadList As DataSet
    Dim DsItemRef As DataSet
    Dim DsSalesQuoteDetailed As DataSet
    Dim DsCustomer As DataSet
    Dim DsItem As DataSet
    Dim DsServices As DataSet
    ''' <summary>
    ''' Integer fields start at 0 and String fields start as Nothing until assigned, so a check for
    ''' an unset transaction number has to allow for Nothing.
    ''' </summary>
    Dim intCurrentRow As Integer
    Dim strCurrentTxnNo As String
    Dim intRevisionNo As Integer
    Dim strCustCode As String
    Dim strPrevStatus As String
    Dim dtItemList As DataTable
    Private m_ConvertToInfo As SalesModuleConvertToInfo
    Private m_AdvancedSearchResult As clsResultAdvancedSearchSales
    ''' <summary>
    ''' Only m_InitScreenInfo is Public, so code outside the form can set it before the form uses
    ''' it, while the other info objects stay Private.
    ''' </summary>
    Public m_InitScreenInfo As InitScreenInfo
    Private objSalesQuotation As clsSalesQuotation
    Dim DsSalesPerson As DataSet
    Dim DsTaxScheme As DataSet

#End Region
    ''' <summary>
    ''' The ArrayList is untyped, so each item read from it comes back as Object and needs a cast,
    ''' and intCustomCount is a separate counter kept apart from the list's own Count.
    ''' </summary>
    Dim arrCustomLabels As ArrayList
    Dim intCustomCount As Integer

End Class

' Partial half of a DevExpress XtraForm that declares its designer-managed controls and the
' form-level state its other code works with. The controls include grid columns, layout items,
' grid lookups and spin, date, memo, text and button editors. The state includes several DataSets,
' SQL text held as strings, integer mode and method flags, and references to info and helper
' objects. No logic runs here, so every field keeps its default until other code assigns it.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmNewSalesOrder
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers declared with Handles clauses bind to these fields, and assigning a
    ''' new instance to a field moves those handlers onto it. Friend makes them reachable anywhere
    ''' in the assembly.
    ''' </summary>
    Friend WithEvents gcReserveCol5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents dtpReserveCol9 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LayoutControlItem35 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents spnReserveCol14 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents spnReserveCol13 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LayoutControlItem47 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem49 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents glkSalesInCharge As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView11 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents glkTaxScheme As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem33 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents MemoReserveCol15 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gcLocalLineTotal As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcFromCurr As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcToCurr As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcRatio As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcTaxScheme As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gctaxAmount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents txtTxnTaxAmount As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lycTxnTaxAmount As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' Repository items can be shared by grid columns as in-cell editors. This lookup shows its
    ''' rows through RepositoryItemGridLookUpEdit4View.
    ''' </summary>
    Friend WithEvents RepTaxScheme As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents RepositoryItemGridLookUpEdit4View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcIdx As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents glkPriceScheme As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView12 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem50 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents RepTextEdit As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents gcMoreDesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepMoreDesc As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents cmdLoadSOExcel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lycImportSalesOrder As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' Dim at class level makes a field Private. Reference fields start as Nothing until assigned,
    ''' so any read before assignment sees Nothing.
    ''' </summary>
    Dim ods As DataSet
    Dim ods2 As DataSet
    ''' <summary>
    ''' Public, so code outside this class can read or replace this DataSet directly.
    ''' </summary>
    Public m_dsSalesOrderDetail As DataSet
    Dim dsUOM As DataSet
    Dim dsServices As DataSet
    Dim dsCurrentStock As DataSet
    Dim dsDefault As DataSet
    Dim dsItemDetail As DataSet
    Dim dsTaxScheme As DataSet
    ''' <summary>
    ''' Integer fields start at zero until assigned.
    ''' </summary>
    Dim CurrentTxnNo As Integer
    Dim sqlPaymentTerm As String
    Dim TmpSaveMode As Integer
    Dim sqlPriceScheme As String
    Dim strTaxScheme As String
    Dim m_tblControl As DataTable
    Dim m_SalesModuleConvertTo As SalesModuleConvertToInfo
    Dim m_ResultSearchCust As clsResultAdvancedSearchSales
    ''' <summary>
    ''' Public like m_dsSalesOrderDetail, so callers can set it before the form uses it.
    ''' </summary>
    Public m_InitScreenInfo As InitScreenInfo
    Dim objNewSO As clsNewSalesOrder
    Dim dsItem1 As DataSet
    Dim dsItemDetail1 As DataSet
    Dim SalesModuleConvertToObject As SalesModuleConvertToInfo
    Private t As ArrayList
    ''' <summary>
    ''' Public, so other code can read or replace this reference.
    ''' </summary>
    Public threadObj As clsDataLookupThread
    Dim m_DateSetting As String
    Dim iTaxCalcMethod As Integer

End Class

' Declares the controls and state of a DevExpress purchase order form: grid columns, layout items,
' lookup and editor controls, and the DataSet, DataTable and info-object fields that carry form
' state between event handlers. Every control field is WithEvents, so handler methods of the class
' can attach through Handles clauses, and assigning a new instance to such a field moves those
' handlers to it automatically. No field is initialised here, so each object field starts as
' Nothing and each Integer as zero until assigned.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraPivotGrid.PivotGridControl
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmPurchaseOrder
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend access lets any code in the same assembly reach these controls directly, not only the
    ''' form itself.
    ''' </summary>
    Friend WithEvents HyperLinkEditAttachment As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents gcIdx As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcLocalLineTotal As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcRatio As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcFromCurrency As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcToCurrency As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcReserveCol1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcReserveCol2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcReserveCol3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcReserveCol4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcReserveCol5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents lycItemHyperLinkAttachment As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycItemCostCenter As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycItemShippingMethod As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lcyItemShip As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents glkTaxScheme As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView8 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lycItemTxnScheme As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents glkPONo As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridLookUpEdit2View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lycItemPurchaseOrder As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents dtpReserveCol10 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lycItemDateEdit2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents MemoReserveCol15 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents spnReserveCol14 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents spnReserveCol13 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents lycItemSpinEdit3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycItemSpinEdit4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycItemMemoReserver15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents RepTextEdit As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents gcMoreDesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepMoreDesc As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents cmdLoadPOExcel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lycImportPOExcel As DevExpress.XtraLayout.LayoutControlItem

    Private m_dsSearchFilter As DataSet
    Private m_dsAddFilter As DataSet
    ''' <summary>
    ''' Public, unlike the neighbouring DataSets, so code holding a reference to the form can read
    ''' or replace the detail DataSet, and the form then works on whatever instance was last
    ''' assigned.
    ''' </summary>
    Public m_dsPurchaseOrderDetail As DataSet
    Private m_dsGridNewFilter As DataSet

    'For Bug id 1818
    Private m_dsPurchaseOrder As DataSet

    'Report Parameter
    Private m_dsUnitDecimalSetting As DataSet

    'mydataset
    Private m_dsSupplierFilter As DataSet
    Private m_dsItemList As DataSet
    Private m_dsServiceList As DataSet
    Private m_dsCurrencyList As DataSet
    Private m_dsPaymentTermList As DataSet
    ''' <summary>
    ''' Starts at zero until the form assigns a count.
    ''' </summary>
    Private m_intRowCount As Integer
    ''' <summary>
    ''' Starts as Nothing until first assigned, so code reading it before then must allow for
    ''' Nothing.
    ''' </summary>
    Private m_strPreviousSupplierIDX As String
    Private m_dsKey As DataSet
    Private m_intPreviousTxnDetailIdx As Integer
    Private m_strPopTxnNo As String
    ''' <summary>
    ''' Declared as String despite its date-style name, so any date held here is kept as text and
    ''' must be parsed before date arithmetic or comparison.
    ''' </summary>
    Private m_DatePreviousDate As String
    'For copy overseas price
    Private m_dtCopyOverseasPriceList As DataTable
    ''' <summary>
    ''' This and m_sysConvertToTxnInfo share the PurchaseModuleConvertToInfo type but are separate
    ''' references, so assigning one leaves the other unchanged.
    ''' </summary>
    Private m_sysConvertToInfo As PurchaseModuleConvertToInfo
    Private m_rptADstatus As clsResultAdvancedSearchPurchase

    ''' <summary>
    ''' Public, so callers holding the form can set or read the screen initialisation info directly.
    ''' </summary>
    Public m_InitScreenInfo As InitScreenInfo

    Private m_clsNewpo As clsNewPurchaseOrder
    Private m_dsPORetrieval As DataSet
    Private m_dsLoadListing As DataSet
    Private m_strSearchCriteria As String

    Private m_ToBeHiddenColumnAL As ArrayList
    Private m_sysConvertToTxnInfo As PurchaseModuleConvertToInfo
    ''' <summary>
    ''' A String and an Integer field carry the same setting name; nothing in these declarations
    ''' keeps them in step, so each must be assigned on its own.
    ''' </summary>
    Private m_strVarianceAccSetting As String
    Private m_intVarianceAccSetting As Integer

End Class

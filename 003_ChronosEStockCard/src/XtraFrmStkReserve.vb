Imports System.data
Imports System.Data.SqlClient
Imports Chronos.AppSetting
Imports clsStockCardSetting
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmStkReserve
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These declarations are maintained by the Windows Forms designer. Editing or renaming them by
    ''' hand can be overwritten when the designer regenerates the file. Friend WithEvents is what
    ''' lets event handlers attach through Handles clauses, so removing WithEvents or renaming a
    ''' field breaks every Handles clause that names it.
    ''' </summary>
    Friend WithEvents dpnlReserve As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents ils As System.Windows.Forms.ImageList
    Friend WithEvents CheckEdit3 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdReserve As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdPrintList As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdClear As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdHistory As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lycMain As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblTotalQty As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lyctlTotalQty As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents dtpReserveCol12 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents dtpReserveCol11 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lygc As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkAll As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' The grid view fields below belong to gc. Each GridColumn is only a designer identifier, and
    ''' the grid shows a column only while it is in the view's column collection.
    ''' </summary>
    Friend WithEvents gc As DevExpress.XtraGrid.GridControl
    Friend WithEvents gv As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents check As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Repcheck As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents item_code As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents item_desc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents serial_no As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents lct_code As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents available_qty As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents reserve_qty As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents uom As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents remark As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A repository item is an editor definition that grid columns can share. Changing its settings
    ''' affects every column that uses it, not a single cell.
    ''' </summary>
    Friend WithEvents RepcboTxnTask As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents RepositoryItemGridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtReserveCol2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol5 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkReserveCol10 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkReserveCol9 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem22 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem27 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtReserveCol8 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol7 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdFind As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lycFind As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtItemEPC As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtBatchNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem25 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdAdvFilter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txn_task As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cboItemCode As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lyItemCode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents lot_no As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents batch_no As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cust_po_no As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents item_category As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents item_group As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents item_epc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents stock_remark As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents item_spec As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents order_no As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents our_do_no As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents our_invoice_no As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents our_po_no As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents v_invoice_no As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents v_do_no As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents lycTxnNoFilter As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdCustomerFilter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem28 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cboCustomerID As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lyCustomerID As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdPrintLbl As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem24 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController

    Dim obj As clsStockReserve
    Dim cSb As System.Text.StringBuilder
    Dim dir As String
    Dim filename As String

    ''' <summary>
    ''' This field holds an AdvancedSearchResult for the whole life of the form, so whatever it
    ''' refers to stays reachable until the form is released.
    ''' </summary>
    Private oResult As AdvancedSearchResult

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disposing is True only on an explicit Dispose call, never from the finalizer, so the
        ' container is touched only when other managed objects are still alive. Components stays
        ' Nothing when the designer added no item that needs a container, which is why it is
        ' checked before use.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both the explicit and the finalizer path and comes after the
        ' container is disposed, so the form's own handle and child controls are released last.
        MyBase.Dispose(disposing)
    End Sub
End Class

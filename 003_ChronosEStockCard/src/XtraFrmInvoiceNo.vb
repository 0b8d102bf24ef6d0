' Declares the controls and state of a DevExpress XtraForm: grid columns, text and grid-lookup
' editors, layout items and a button held in Friend WithEvents fields, then a region of DataSet,
' DataTable, ArrayList and scalar fields holding the form's working state. No methods are declared
' here. The WithEvents fields let handlers attach through Handles clauses. Every state field keeps
' its default value until something assigns it.
#Region " Imports "

Imports System.ComponentModel

Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid


Imports DevExpress.Data
Imports DevExpress.XtraReports.Parameters

Imports eStockCardCustomReport.eStockCardCustomReport_Function
Imports eStockCardCustomReport.eStockCardCustomReport_Function.ConvertNumberToWords


#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmInvoiceNo
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes these controls reachable from anywhere in the same assembly. WithEvents
    ''' re-binds any Handles-clause handlers whenever the field is assigned a new instance.
    ''' </summary>
    Friend WithEvents gcfromCurrency As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcToCurrency As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcRatio As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcLocalLineTotal As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcTaxScheme As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcTaxAmount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcreservecol1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcReserveCol2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcReserveCol3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcReserveCol4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcReserveCol5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gxIdx As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents txtReceiveAmount As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lycItemReceiveAmount As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtTxnTaxAmount As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lycItemTxnTaxAmount As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' A RepositoryItemGridLookUpEdit is a reusable in-place editor that grid columns can use for
    ''' cell editing, unlike glkTaxScheme, which is a standalone control.
    ''' </summary>
    Friend WithEvents RepTaxScheme As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents gcMoreDesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepMoreDesc As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents glkTaxScheme As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lycTaxScheme As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdEditDoc As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lycEditDoc As DevExpress.XtraLayout.LayoutControlItem

#Region " Custom Variable "
    ''' <summary>
    ''' Dim at class level declares Private fields, so this state is visible only inside this class,
    ''' across all of its partial declarations.
    ''' </summary>
    Dim m_dstForm As DataSet
    Dim m_dstSearch As DataSet
    ''' <summary>
    ''' This field is Public, unlike its neighbours, so code outside the form can read or replace
    ''' this DataSet directly.
    ''' </summary>
    Public m_dsSalesInvoiceDetail As DataSet
    Dim m_dstAttention As DataSet
    Dim m_dstCustomer As DataSet
    Dim m_dstPayFor As DataSet
    Dim m_dstActiveItem As DataSet
    Dim m_dstCurrency As DataSet
    Dim m_dstSalesInCharge As DataSet
    ''' <summary>
    ''' An Integer field starts at 0, which cannot be told apart from a real first-row handle until
    ''' it is assigned. The String fields below start as Nothing.
    ''' </summary>
    Dim m_nSelectedRowHandle As Integer
    Dim m_stSelectedTxnID As String
    Dim m_stSONo As String

    Dim m_dtOpenTable As DataTable

    Dim m_gotoSalesModuleInfo As SalesModuleConvertToInfo
    Dim m_gotoAdvancedSearchResult As clsResultAdvancedSearchSales
    Public m_InitScreenInfo As InitScreenInfo
    '/-- TAX SCHEME PROCESS 
    Dim m_TaxCalculation As clsNewSalesInvoice
    Dim m_dstTaxScheme As DataSet
    Dim m_dstSales As DataSet
    Dim m_dsReturnConvertToForm As SalesModuleConvertToInfo
    Dim m_dstDefaultDataLookup As DataSet
    ''' <summary>
    ''' ArrayList is untyped, so its items come back as Object and need casting when read.
    ''' </summary>
    Dim m_dtSalesTaxItem As ArrayList
    Dim m_dtSalesItem As ArrayList

    Dim m_Thread As clsDataLookupThread
    Dim m_stCheckOutTxnID As String
    ''' <summary>
    ''' This starts at 0 until assigned, while the String field above starts as Nothing.
    ''' </summary>
    Dim m_nCheckOutState As Integer
#End Region
End Class

' Declares the controls and form-level state of a DevExpress XtraForm, split off as a partial
' class so the Windows Form Designer can own this part. Controls declared WithEvents can have
' handlers bound to them through Handles clauses. The fields in the Variable region start as
' Nothing, or zero for the integers, until they are assigned.
Imports Microsoft.VisualBasic.CompilerServices

Imports System.Data.SqlClient
Imports System.IO.Ports

Imports System.Drawing.Printing
Imports System.Net.Mail


Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmSalesReturn
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A repository item is an editor that grid columns can share as their in-place cell editor, so
    ''' a setting changed on it applies to every column that references it.
    ''' </summary>
    Friend WithEvents RepMoreDesc As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents gcNonMoreDesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepNonMoreDesc As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents glkOperationTask As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView8 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lycOperationTask As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtReturnAmount As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lycReturnAmout As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdEditDoc As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lycEditDoc As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdChooseInvoice As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lcyChooseInvoice As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem

#Region "Variable"

    Private mdsService As DataSet
    Private mdsItem As DataSet
    ''' <summary>
    ''' Public, unlike the other datasets, so code outside the form can read or replace it.
    ''' </summary>
    Public m_dsSalesReturnDetail As DataSet
    Private m_dsUOM As DataSet
    Private m_dsDefaults As DataSet
    Private m_dsCurrency As DataSet
    Private m_dsCustomer As DataSet
    Private m_dsQuotation As DataSet
    Private mintCurRowIndex As Integer
    Private mstrButtonAction As String
    Private mstrLocSearch As String
    Private gCompoLocType As DataTable
    Private m_InvoiceInfor As SalesModuleConvertToInfo
    Private m_AdvancedSearchReturn As clsResultAdvancedSearchSales
    ''' <summary>
    ''' Public like m_dsSalesReturnDetail, so callers can set it on the form instance.
    ''' </summary>
    Public m_InitScreenInfo As InitScreenInfo
    Private m_utlSalesReturn As clsNewSalesReturn
    Private m_dsStockLocation As DataSet
    Private m_dsReSerCol As DataSet
    Private m_dsRevision As DataSet
    ''' <summary>
    ''' These ArrayLists hold untyped Object entries, so each element must be cast back to its
    ''' stored type when read.
    ''' </summary>
    Private mAL_ItemIndex As ArrayList
    Private mAL_LocSerial As ArrayList
    Private mLocPlanner As ArrayList
    Private m_ConvertToInfo As SalesModuleConvertToInfo
    Private m_intLocType As Integer
#End Region

End Class

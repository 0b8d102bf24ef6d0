' Declares part of a DevExpress XtraForm class: layout and grid controls held in WithEvents
' fields, plus form-level DataSets, identifiers and helper objects that keep state between the
' form's method calls.
#Region "Imports"

Imports Microsoft.SqlServer.Management.Common
Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.Utils
Imports System.Resources
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports eStockCardCustomReport.clsReportsTools

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmPurchaseBill
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers declared with a Handles clause attach automatically whenever a
    ''' control instance is assigned to the field.
    ''' </summary>
    Friend WithEvents RepTextEdit As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents gcMoreDesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepMoreDesc As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents cmdEditDoc As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lycEditDoc As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' These DataSet fields start as Nothing and stay that way until assigned, so any code that
    ''' reads them must run after they are filled.
    ''' </summary>
    Private dsPOList As DataSet
    Private dsPurchaseBill As DataSet
    ''' <summary>
    ''' Unlike its neighbours this DataSet is Public, so code outside the form can read or replace
    ''' it.
    ''' </summary>
    Public m_dsPurchaseBillDetail As DataSet
    Private dsPurchaseBillRelatedTxnList As DataSet
    Private dsTxnType As DataSet
    Private dsMode As DataSet
    Private dsPurchaseBillTxnList As DataSet
    Private dsPaymentTerm As DataSet
    ''' <summary>
    ''' Integer fields default to 0 and String fields to Nothing until assigned.
    ''' </summary>
    Private intUserID As Integer
    Private strTxnNo As String
    Private intDeliveryTxnID As Integer
    Private strDeliveryTxnNo As String
    Private strSelectedTxnNo As String
    Private dtLineDataTable As DataTable
    Private objConvertFromInfo As PurchaseModuleConvertToInfo
    Private dsAdvancedSearch As DataSet
    Private objAdvancedSearchResult As clsResultAdvancedSearchPurchase
    ''' <summary>
    ''' Public, so callers can supply or inspect this value from outside the form.
    ''' </summary>
    Public m_InitScreenInfo As InitScreenInfo
    Private strEntity As String
    Private m_lstGLItemName As ArrayList
    Private objPurchaseModuleConvertToInfo As PurchaseModuleConvertToInfo
    Private m_strSupplierOS As String
    Private m_intDropDownRows As Integer

End Class

' Declares, as one part of a partial form class built on the DevExpress XtraForm, the grid column,
' button-edit repository item, button and layout item that the designer sets up, plus the
' datasets, user and company identifiers and helper objects that the form's other parts share as
' form-level state.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Drawing
Imports DevExpress.XtraGrid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmPurchasePayment
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets other parts of this partial class handle these controls' events through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents gcMoreDesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepMoreDesc As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents cmdEditDoc As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lycEditDoc As DevExpress.XtraLayout.LayoutControlItem

#Region "Private Declare Variable"
    Private m_dsInfo As DataSet
    Private m_dsCurrency As DataSet
    ''' <summary>
    ''' Like m_InitScreenInfo below, this dataset is Public, so code outside the form can read or
    ''' replace it.
    ''' </summary>
    Public m_dsPurchasePaymentDetail As DataSet
    Private m_dsStatus As DataSet
    Private m_dsSupplier As DataSet
    Private m_dsPrinterList As DataSet
    Private m_dsBillsList As DataSet

    'super temp table of billslist including sum of this txn supplier(billno)
    'that already pay amount
    Private m_supptxnlist As DataSet

    Private m_intUserId As Integer
    Private m_strUserName As String
    Private m_intCompId As Integer
    Private m_strCompName As String
    Private m_strColumnPrefix As String
    Private m_dtSplCurrRate As DataTable

    Private m_objPurPOModuleConFrInfo As PurchaseModuleConvertToInfo
    Private m_dsExtractTxnDetails As DataSet

    Private m_objResultAdvancedSearch As clsResultAdvancedSearchPurchase

    Public m_InitScreenInfo As InitScreenInfo
    ''' <summary>
    ''' Dim at class level gives this field Private access, the same as the declarations around it.
    ''' </summary>
    Dim m_dsPayment As DataSet
    Private m_strGetTxnNo As String
    Private m_txtCustom As ArrayList
    Private m_objPurchasePayment As PurchaseModuleConvertToInfo
    Private m_intBranchId As Integer
    Private m_dblSum_of_PayAMt As Double

#End Region


End Class

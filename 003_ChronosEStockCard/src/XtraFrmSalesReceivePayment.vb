' Declares the shared state of a partial DevExpress XtraForm class: DataSets for receive details,
' customers, invoices, banks, currencies and transaction lists, plus IDs, default XML and helper
' objects, all Nothing or zero until other members assign them.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.Data
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports
Imports DevExpress.XtraScheduler

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XtraFrmSalesReceivePayment
    Inherits DevExpress.XtraEditors.XtraForm


    'Required by the Windows Form Designer
    Private bod As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets this class handle the layout item's events with Handles clauses, and Friend
    ''' exposes it to the whole assembly.
    ''' </summary>
    Friend WithEvents lycEditDoc As DevExpress.XtraLayout.LayoutControlItem

    Private m_dsSalesReceiveDetail As DataSet
    Private m_dsSalesPayInvoicePayment As DataSet
    ''' <summary>
    ''' Public, unlike the other DataSets, so code outside the form can read or replace it.
    ''' </summary>
    Public m_dsSalesReceivePayDetail As DataSet
    Private m_dsCustomer As DataSet
    Private m_dsInvoice As DataSet
    Private m_dsBank As DataSet
    Private m_dsCurrency As DataSet
    Private m_dsTxnList As DataSet
    Private m_dsTxnListSearch As DataSet

    Private m_intSalesReceivePayID As Integer
    Private m_strTxnNo As String
    Private m_strDefaultXml As String
    Private m_dtDefaultXmlTable As DataTable
    Private m_myConverto As SalesModuleConvertToInfo


    Private m_myResultAdvancedSearchSales As clsResultAdvancedSearchSales

    Public m_InitScreenInfo As InitScreenInfo

    Private m_mySalesReceivePayment As clsNewSalesReceivePayment
    Private m_dsModuleForeignSetup As DataSet
    Private m_dsDefaultSetup As DataSet

    Private m_ObjNotesInfoARP As ArrayList

    ''' <summary>
    ''' Separate from m_myConverto though of the same type, so assigning one leaves the other
    ''' unchanged.
    ''' </summary>
    Private m_ConverToInfo As SalesModuleConvertToInfo
    Private m_intCoreIDRecord As Integer
    Private m_iDocKeyIDRecord As Double
End Class

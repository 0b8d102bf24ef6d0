' Holds the sales receive-payment form's instance state: datasets and tables for cash, customer
' transactions, account books, cheques, bank and general data, plus codes, counters, paging and
' screen flags. Some datasets start as Nothing and others start empty, so code that reads them
' must allow for both.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports System
Imports DevExpress.XtraPrinting
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Controls
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraRichEdit

Partial Public Class XtraFrmSalesReceivePayment

#Region "Members"

    Private dtCash As DataSet = Nothing
    Private dsCustomerTransData As DataSet = Nothing
    Private dsAccountBookData As DataSet = Nothing
    Private dsCCTDetailData As DataSet = Nothing
    Private dsChequeData As DataSet = Nothing
    ''' <summary>
    ''' Unlike the datasets above it, this one starts as an empty DataSet rather than Nothing.
    ''' </summary>
    Private dsBankTransData As DataSet = New DataSet()
    Private dsTransCenterData As DataSet = Nothing
    Private dsGenInfoData As DataSet = Nothing
    ''' <summary>
    ''' Starts at -1 rather than zero.
    ''' </summary>
    Private m_CustomerApplyCount As Integer = -1
    Private m_AccountBookCode As String = ""
    Private m_CustomerApplyCode As String = ""
    Private dtSalesReceivePayDetail As DataTable = New DataTable()
    Private trnResultAdvanced As SalesModuleConvertToInfo = New SalesModuleConvertToInfo()
    Private advSearch As clsResultAdvancedSearchSales = New clsResultAdvancedSearchSales()
    ''' <summary>
    ''' Public and defaults to View, so callers choose another mode by setting it after
    ''' construction.
    ''' </summary>
    Public m_ScreenMode As ScreenMode = ScreenMode.View
    Public m_CallFromReport As Boolean = False
    ''' <summary>
    ''' Built from gclsLogin during field initialization, which runs before InitializeComponent in
    ''' the constructor.
    ''' </summary>
    Private mcomSalesTransaction As clsNewSalesReceivePayment = New clsNewSalesReceivePayment(gclsLogin)
    Private dsComboData As DataSet = New DataSet()
    Private dsTempData As DataSet = New DataSet()
    Public txtCustom As ArrayList = New ArrayList()
    Private dscustomerfollow As ArrayList = New ArrayList()
    Private pageNo As Integer = 1
    Private discountValue As Double = 0.0
#End Region

    ''' <summary>
    ''' Only builds the designer controls; every field above is already initialized when this runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class

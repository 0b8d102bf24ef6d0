Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Printing
Imports System.Text.RegularExpressions
Imports System.ComponentModel


Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.Native
Imports eStockCardCustomReport
Imports eStockCardCustomReport.clsCustomReportTemplate


''' <summary>
''' class with various common screen functions and procedures
''' </summary>
''' <remarks>
''' </remarks>
Partial Public Class XtraFrmNewPickingList
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Private Attributes"

    ''' <summary>
    ''' held customer group dataset increase speed
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private m_dsCustomerGroup As DataSet = Nothing

    ''' <summary>
    ''' held stock owner dataset increase speed
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private m_dsStockOwner As DataSet = Nothing

    ''' <summary>
    ''' held modify stock master dataset increase speed
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private m_dsModifyStockHeader As DataSet = Nothing

    ''' <summary>
    ''' held owner from form refreshtransaction then use at form show event
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private m_dsRelatedTransactionModule As DataSet = New DataSet

    ''' <summary>
    ''' held credit note detail dataset increase speed
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private m_dsCreditNoteDetail As DataSet = Nothing

    ''' <summary>
    ''' held credit term dataset increase speed
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private m_dsTermType As DataSet = Nothing

    ''' <summary>
    ''' held screen selected index 
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private m_intRelatedTransSelectedIndex As Integer = -1

    ''' <summary>
    ''' held request number
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private m_strRequestNumberCaption As String = "[P]226322"
    ''' <summary>
    ''' held collation
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private m_strCollation As String = "[P]226114"

    ''' <summary>
    ''' held the reference datatable
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private m_dtReferenceAttribute As DataTable = New DataTable

    ''' <summary>
    ''' held convert header information for delivery note convert
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private m_objConvertHeaderInfo As SalesModuleConvertToInfo = New SalesModuleConvertToInfo

    ''' <summary>
    ''' used This dll send from form advancedsearch
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private m_objResultAdvancedSearchSales As clsResultAdvancedSearchSales = New clsResultAdvancedSearchSales


    ''' <summary>
    ''' held the screen mode
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public m_ScreenMode As ScreenMode = ScreenMode.View

    ''' <summary>
    ''' held whether the screen is called from a report
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public m_CallFromReport As Boolean = False


    ''' <summary>
    ''' held all business logic of the picking list
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private m_PickingCls As clsNewSalesPicking = New clsNewSalesPicking(modGlobal.g_objSession.m_objConnection)

    ''' <summary>
    ''' for stock date
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private m_dsStockStatus As DataSet = New DataSet


    ''' <summary>
    ''' held reference dataset
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private m_dsRefStockStatus As DataSet = New DataSet

    ''' <summary>
    ''' held selected customer dataset
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private m_dsSelectedCustomer As DataSet = Nothing
    ''' <summary>
    ''' set number of detail items
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private m_arrSelectRow As New ArrayList
    ''' <summary>
    ''' held selected customer groups
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private m_arrSelectCustomerGroups As New ArrayList
    ''' <summary>
    ''' for Agent
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public txtCustom As New ArrayList
    ''' <summary>
    ''' held selectedcustomer
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private m_arrSelectCus As New ArrayList

    ''' <summary>
    ''' Starts as Nothing, so any code that uses it has to check for Nothing first.
    ''' </summary>
    Private m_objCustomerArea As clsDataLookupThread = Nothing
    '''<summary>
    ''' held transactionId for create or update
    ''' </summary>
    ''' <remarks></remarks>
    Private m_strTransID As String = String.Empty

    ''' <summary>
    ''' For Stepnumber process
    ''' Ex: customerA, customerB, customerC => StepNumber = 1, 2, 3 then can move item up down from screen
    ''' </summary>
    ''' <remarks></remarks>
    Private m_intStepItem As Integer = 1
#End Region

    ''' <summary>
    ''' InitializeComponent creates and lays out every control. Any setup added to this constructor
    ''' must come after it, or it will touch controls that do not exist yet.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Marked so the debugger steps over this method instead of stopping inside designer-style
    ''' cleanup code.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Release the container only when disposing is True. On the finalizer path (False) the
        ' contained components may already have been finalized. The container is Nothing when the
        ' designer created no components, hence the check.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths and releases the form's own handle and child controls.
        ' Keep it after the container release so components are freed before the form they belong
        ' to.
        MyBase.Dispose(disposing)
    End Sub

End Class

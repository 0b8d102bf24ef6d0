' Holds the state shared by the rest of this partial form: datasets for search results, print data
' and lookup value lists, the cancel selection, screen mode, a sales invoice logic object and
' item/lot lists. It also builds the designer controls and frees them on disposal.
Partial Public Class XtraFrmInvoiceNo
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Attribute "
    Dim m_dsSearchResult As DataSet = Nothing
    Dim m_dsPrintData As DataSet = Nothing
    Dim m_dsValueItem As DataSet = Nothing
    Dim m_dsLookupData As DataSet = Nothing


    Dim m_dsValueType As DataSet = Nothing


    Dim m_dsValueSubType As DataSet = Nothing


    Dim m_dsValueIssueNo As DataSet = Nothing

    Dim m_dsValueBranch As DataSet = Nothing

    Dim m_nSelectedCancel As Integer = -1
    ''' <summary>
    ''' Field initializers like this run before the constructor body, so the language text is read
    ''' once each time a form is created.
    ''' </summary>
    Dim m_sSelectType As String = TextLib.ReadLanguageValue("Sales", "TabInvoiceNo.msg605")
    Dim m_sBeStatus As String = TextLib.ReadLanguageValue("Sales", "TabInvoiceNo.msg606")

    Dim m_tblKeepHideColumn As DataTable = New DataTable
    Dim m_objBeSalesInvoice As SalesModuleConvertToInfo = New SalesModuleConvertToInfo

    Dim m_objResultSearch As clsResultAdvancedSearchSales = New clsResultAdvancedSearchSales()
    Public m_ScreenMode As ScreenMode = ScreenMode.View

    Public m_CallFromReport As Boolean = False

    ''' <summary>
    ''' This is built during field initialization, so the application configuration must already be
    ''' loaded when the form is constructed.
    ''' </summary>
    Dim m_clsNewSalesInvoice As New LotusBusinessLogic.clsNewSalesInvoice(LotusInit.AppConfiguration)

    Dim m_dsItem As DataSet = New DataSet
    Dim m_dsMovingAverage As DataSet = New DataSet
    Dim m_Item_Lot As New ArrayList
    Dim m_Lot_Loc As New ArrayList

    Dim m_objDataLookupThread As clsDataLookupThread = Nothing

    Private m_strValueItemList As String = String.Empty

    Private m_intPriceListUserDefineLevel As Integer = 1
#End Region

    'Required by the Windows Form Designer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are freed only on explicit disposal, not during finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class

' Customer form part holding shared form state, such as data sets, a customer row, a cancel flag
' and a string array, plus a constructor that only builds the designer controls.
Partial Public Class XtraFrmCustomer

#Region "Global Variable"

#Region "Constant"

    Private Const SELECTED_CUSTOMER_GROUP As Integer = -1
    Private Const FILTER_CUSTOMER_CURRENCY As Integer = 0

#End Region

#Region "Private Variable"

    Private form_Name As String = ""
    Dim custTableRow As DataRow
    Dim accountDS As DataSet
    Dim stockPaymentDS As DataSet = New DataSet
    Dim customerDS As DataSet = New DataSet
    ''' <summary>
    ''' Built when each form instance is created, using m_eStock as it stands then.
    ''' </summary>
    Private Cust As clsCustomer = New clsCustomer(m_eStock)
    Dim dsCurrencyCus As DataSet
    Private _isCanceled As Boolean = False

#End Region

#End Region

#Region "Initialize function"

    Public Sub New()
        InitializeComponent()
    End Sub

#End Region


#Region "Getter / Setter"
    ''' <summary>
    ''' Array bounds are inclusive in Visual Basic, so this holds 15 entries, indexes 0 through 14.
    ''' </summary>
    Public controlArr(14) As String
#End Region

End Class

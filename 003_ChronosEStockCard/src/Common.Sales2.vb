''' <summary>
''' Members of Common that only the packing, shipping, delivery order, invoice, sales return and
''' receive-payment screens and classes use: the session values they read through Common, the
''' record status and language codes their SQL writes, the prefix of the sales return's work table
''' and the keys of the receive-payment screen's saved settings.
''' </summary>
Partial Public Class Common

    ''' <summary>The session's company, user and connection as these screens read them through Common.</summary>
    Public Shared Property gintCompanyID As Integer
        Get
            Return Globals.gintCompanyID
        End Get
        Set(ByVal value As Integer)
            Globals.gintCompanyID = value
        End Set
    End Property
    Public Shared ReadOnly Property gUserInfo As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    Public Shared ReadOnly Property cnAdmin As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>The session's company, which the invoice's delivery check filters on.</summary>
    Public Shared ReadOnly Property COMPANY_ID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    ''' <summary>The language code of the item texts an invoice query returns.</summary>
    Public Const C_LANG_ENG As String = "ENG"
    ''' <summary>Prefix of the sales return's line table (the prefix and "_SLRRRD").</summary>
    Public Const gc_strTempTableHeader As String = "SalesReturn"

    ''' <summary>RecordStatus values of the invoice's transaction rows.</summary>
    Public NotInheritable Class RecStatus
        Public Const Active As String = "A"
        Public Const Deleted As String = "D"
    End Class

    ''' <summary>The caption of a line-grid column: its field name.</summary>
    Public Shared Function recermap(ByVal fieldName As String) As String
        Return fieldName
    End Function

    ''' <summary>Key of the delivery order screen's saved access rights and captions (g_ls_MasterAdd and g_ls_SystemID).</summary>
    Public Const g_ls_MasterAdd As String = "SalesDeliveryOrder"
    Public Const g_ls_SystemID As String = ".Main"

    ''' <summary>Keys of the receive-payment screen's saved grid colours and of its custom fields.</summary>
    Public Const FORMNAME_SALES_RCV_PAYMENT As String = "XtraFrmSalesReceivePayment"
    Public Const FORMNAME_SALES_RCV_PAYMENT_SEARCH As String = "XtraFrmSalesReceivePayment.Search"
    Public Const UDFTABLE_TPLSLSHD As String = "SalesReceivePayment"

End Class

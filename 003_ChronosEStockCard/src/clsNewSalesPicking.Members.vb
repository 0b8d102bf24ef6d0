''' <summary>
''' Members the picking list's pieces use and no piece declares: parameter sizes, date formats
''' and table names of its queries, quoting helpers, and the company context of auto-pick.
''' </summary>
Partial Public Class clsNewSalesPicking

    ''' <summary>Size of an item, serial or location code parameter.</summary>
    Private Const MAX_LEN_CODE As Integer = 50
    ''' <summary>Size of the picking's text parameters (numbers, codes, reserve columns, user).</summary>
    Private Const EIGHTY_STRING As Integer = 80
    ''' <summary>Date of a search criterion as a query parameter.</summary>
    Private Const DATE_FORMAT As String = "yyyy-MM-dd"
    ''' <summary>Date and time of a search criterion inside SQL text.</summary>
    Private Const datetimeformat_24hour As String = "yyyy-MM-dd HH:mm:ss"
    ''' <summary>Table of GetSalesPickingDetail*; clsDataLookupThread reads it by this name.</summary>
    Private Const TABLE_NAME As String = clsNewSalesPickingConstant.Terms.TxnDetail_Table
    ''' <summary>Table of the picking lookups.</summary>
    Private Const USP_TABLE_NAME As String = "Lookup"

    ''' <summary>
    ''' True picks stock by order number and shelf life first; False (the default) oldest first.
    ''' The picking screen and the cash sale read this one setting.
    ''' </summary>
    Public Shared Property PickStockBaseOnOrderNoFirst As Boolean = False

    ''' <summary>strType of GetTransaction* for a picking list's saved lines ("Reserve" reads the locked ones).</summary>
    Public Const PickingTXN As String = "Reserve"

    Public Const cTYPE_TXNNO As String = "TxnNo"
    Public Const cTYPE_REV As String = "RevisionNo"
    Public Const cTYPE_PRIORITYCODE As String = "PriorityCode"
    Public Const cTYPE_SAMEBILL As String = "ShipToSameBillTo"
    Public Const cTYPE_COL1 As String = "ReserveCol1"
    Public Const cTYPE_COL2 As String = "ReserveCol2"
    Public Const cTYPE_COL3 As String = "ReserveCol3"
    Public Const cTYPE_COL4 As String = "ReserveCol4"
    Public Const cTYPE_COL5 As String = "ReserveCol5"
    Public Const cTYPE_COL6 As String = "ReserveCol6"
    Public Const cTYPE_COL7 As String = "ReserveCol7"
    Public Const cTYPE_COL8 As String = "ReserveCol8"
    Public Const cTYPE_COL9 As String = "ReserveCol9"
    Public Const cTYPE_COL10 As String = "ReserveCol10"
    Public Const cTYPE_COL11 As String = "ReserveCol11"
    Public Const cTYPE_COL12 As String = "ReserveCol12"
    Public Const cTYPE_COL13 As String = "ReserveCol13"
    Public Const cTYPE_COL14 As String = "ReserveCol14"
    Public Const cTYPE_COL15 As String = "ReserveCol15"
    Public Const cTYPE_REMARK As String = "Remark"

    ''' <summary>The text with each quote doubled, for use inside an SQL string literal.</summary>
    Private Shared Function FixSQLString(ByVal value As Object) As String
        Return FixQuote(value)
    End Function

    Private Shared Function FixApostrophe(ByVal value As Object) As String
        Return FixQuote(value)
    End Function

    Private Shared Function FormatSQLString(ByVal value As Object) As String
        Return FixQuote(value)
    End Function

    ''' <summary>A document number as sent in a parameter: trimmed.</summary>
    Private Shared Function ReplaceSQLChar(ByVal value As String) As String
        If value Is Nothing Then Return String.Empty
        Return value.Trim
    End Function

    ''' <summary>The text as an SQL string literal, quotes included.</summary>
    Private Shared Function strToSQL(ByVal value As Object) As String
        Return QuotedStr(value)
    End Function

    ''' <summary>Length of a location code parameter.</summary>
    Private NotInheritable Class clspick_list
        Public Const PropCode As Integer = MAX_LEN_CODE
    End Class

    ''' <summary>The session: the logged-in company and the cleaning of typed numbers.</summary>
    Private ReadOnly Property sm As SessionInfo
        Get
            Return New SessionInfo
        End Get
    End Property

    Private NotInheritable Class SessionInfo
        Public ReadOnly Property _CompCode As Integer
            Get
                Return gintCompanyID
            End Get
        End Property

        ''' <summary>A typed document number without blanks around it or quotes in it.</summary>
        Public Function RemoveUnSuitableChar(ByVal value As String) As String
            If value Is Nothing Then Return String.Empty
            Return value.Replace("'", String.Empty).Trim
        End Function
    End Class

    ''' <summary>The company auto-pick works for: its id, decimals, picking order and connection.</summary>
    Private ReadOnly Property mobjEnterprise As EnterpriseInfo
        Get
            Return New EnterpriseInfo(pDBSetting)
        End Get
    End Property

    Private NotInheritable Class EnterpriseInfo
        Private ReadOnly m_Db As DBsetting

        Public Sub New(ByVal dbset As DBsetting)
            m_Db = dbset
        End Sub

        Public ReadOnly Property intCompanyID As Integer
            Get
                Return gintCompanyID
            End Get
        End Property

        Public ReadOnly Property DecimalPlace As Integer
            Get
                Return g_DecimalPlace
            End Get
        End Property

        Public ReadOnly Property PickStockBaseOnOrderNoFirst As Boolean
            Get
                Return clsNewSalesPicking.PickStockBaseOnOrderNoFirst
            End Get
        End Property

        ''' <summary>The picking's own connection, on which the stock proposal runs.</summary>
        Public ReadOnly Property mobjEnterpriseLogin As DBsetting
            Get
                Return m_Db
            End Get
        End Property

        ''' <summary>The logged-in user who releases the stock.</summary>
        Public ReadOnly Property EnterpriseLogin As ClsUserManager
            Get
                Return CurrentUser
            End Get
        End Property

        ''' <summary>The text with each quote doubled, for a DataTable.Select filter.</summary>
        Public Function fndCheckApostrophe(ByVal value As String) As String
            Return FixQuote(value)
        End Function
    End Class

End Class

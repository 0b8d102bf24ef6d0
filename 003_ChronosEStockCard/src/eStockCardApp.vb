Public Class SearchParams
    Public Property ItemCode As String
    Public Property CompanyID As Integer
    Public Property StoreQty As Double = 0
    Public Property ItemUOM As String
    ''' <summary>
    ''' SerialNoRequired and LocationRequired are Integer flags that default to 1.
    ''' BalanceSerialNoRequired has no initializer and starts at 0.
    ''' </summary>
    Public Property SerialNoRequired As Integer = 1
    Public Property LocationRequired As Integer = 1
    Public Property BalanceSerialNoRequired As Integer
    ''' <summary>
    ''' This is a public field, not a property. It starts as String.Empty rather than Nothing.
    ''' </summary>
    Public PreGenSerialNo As String = String.Empty

    ' The names of these members, which the sales return uses as its search table's columns.
    Public Const CompanyIDPropertyName As String = "CompanyID"
    Public Const ItemCodePropertyName As String = "ItemCode"
    Public Const ItemUOMPropertyName As String = "ItemUOM"
    Public Const StoreQtyPropertyName As String = "StoreQty"
    Public Const LocationRequiredPropertyName As String = "LocationRequired"
    Public Const SerialNoRequiredPropertyName As String = "SerialNoRequired"
    Public Const PreGenSerialNoPropertyName As String = "PreGenSerialNo"
    Public Const BalanceQtyOfDO As String = "BalanceQtyOfDO"
End Class

Public Class SearchResult
    ''' <summary>
    ''' The initializer gives every new result an empty DataSet, so ReturnDataSet is not Nothing
    ''' unless a caller sets it so.
    ''' </summary>
    Public Property ReturnDataSet As New DataSet
    ''' <summary>
    ''' A result that is never filled in reports "NO_RECORD_FOUND" with status code 0.
    ''' </summary>
    Public Property ReturnStatusMsg As String = "NO_RECORD_FOUND"
    Public Property ReturnStatusCode As Integer
    Public Property UserID As String
End Class

''' <summary>
''' Carries the inputs for one IN confirmation. dsAddInfo is not created here and is Nothing
''' until assigned.
''' </summary>
Public Class INConfirmInfo

    Public strItemCode As String

    Public strItemUOM As String

    ''' <summary> 
    ''' The serial no that is checked out. This can be empty if serial no is not required. 
    ''' </summary>
    Public strSerialNo As String

    ''' <summary> 
    ''' The additional info of a serial no (including serial no). It contains AX_Reserve columns. 
    ''' </summary>
    Public dsAddInfo As DataSet

    ''' <summary> 
    ''' The CompanyID 
    ''' </summary>
    Public intCompanyID As Integer

    ''' <summary> 
    ''' The quantity that is receiving. 
    ''' </summary>
    Public dblStoreQty As Double

    ''' <summary> 
    ''' The linking key for stock card header. 
    ''' </summary>
    Public intSeqNo As Long

    ''' <summary>
    ''' The serial no in stock card detail (aka as transaction no). It is empty in IN confirmation. 
    ''' </summary>
    Public intTxnNo As Integer

    ''' <summary>
    ''' Current user who is processing
    ''' </summary>
    Public strUser As String


    ''' <summary>
    ''' Location Code of the item.
    ''' </summary>
    Public strLocationCode As String

    ''' <summary>
    ''' Stock Card Header Type (Like IN,STARELOC)
    ''' </summary>
    Public strTxnType As String = "IN"

    ''' <summary>
    ''' Indicates if Auto Gen Serial is required
    ''' </summary>
    Public GenSerial As Boolean = False

    ''' <summary>
    ''' Disable logging of item serial no (in xs_itemsn table).
    ''' If TRUE, updating of ref info in LOC/IN/OUT will not save the info into itemsn table for tracking
    ''' </summary>
    Public DisableSrLog As Boolean = False

End Class

''' <summary>
''' Result of one IN confirmation. strMsg and intRet stay Nothing and 0 until set.
''' </summary>
Public Class INConfirmResult

    Public strMsg As String

    Public intRet As Integer

    ''' <summary> 
    ''' The data table for success serial no. 
    ''' </summary>
    Public dtResult As DataTable

    ''' <summary> 
    '''  The constructor to initialize  the data table. 
    ''' </summary>
    Public Sub New()
        ' The table is created in the constructor, so dtResult is never Nothing on a new
        ' result. The columns are untyped and are therefore String columns.
        dtResult = New DataTable

        dtResult.Columns.Add("SerialNo")
        dtResult.Columns.Add("GenSerialNo")     'generated serial no
        dtResult.Columns.Add("LocationCode")
        dtResult.Columns.Add("PrintSerialNo")
    End Sub

End Class

#Region "Search Classes"

Public Class SearchOutParamsWrapper

    ''' <summary>
    ''' The ArrayList does not enforce a type. Entries are SearchOUTParams only when added
    ''' through AddMoreSearchParams.
    ''' </summary>
    Public Property SearchParamsCollection As ArrayList = New ArrayList

    ''' <summary>
    ''' There is no initializer, so this stays Nothing until a caller assigns a table.
    ''' </summary>
    Public Property dtAllocationList As DataTable

    ''' <summary>
    ''' These defaults (company 1, three decimal places) are separate from m_CompanyID on
    ''' SearchOUTParams and intAllowedDecimal on OUTConfirmInfo. Setting one does not change the
    ''' others.
    ''' </summary>
    Public Property CompanyID As Integer = 1
    Public Property DecimalPlace As Integer = 3
    ''' <summary> 
    ''' By default is returning simple class (sStockLocation)
    ''' If set to complex class will return ComplexStockInfo with DetailData DataTable
    ''' </summary> 
    Public Property GetAllStockInfo As ReturnStockResultList = ReturnStockResultList.Simple

    ''' <summary> 
    ''' If set to True will Pick Stock Base on Order No and Shelf Life
    ''' Instead of Oldest To Latest.
    ''' </summary>
    Public Property PickStockBaseOnOrderNoFirst As Boolean = False

    ''' <summary>
    ''' The wrapper's PickStockBaseOnOrderNoFirst, GetAllStockInfo and ExcludedNonAvailableStock
    ''' are independent of the same-named properties on each SearchOUTParams.
    ''' </summary>
    Public Property ExcludedNonAvailableStock As Boolean = False

    ''' <summary>
    ''' Appends in call order with no check, so Nothing or the same instance added twice is kept
    ''' as given.
    ''' </summary>
    Public Sub AddMoreSearchParams(ByVal SearchParams As SearchOUTParams)

        SearchParamsCollection.Add(SearchParams)

    End Sub

End Class

''' <summary>
''' All filter strings start as String.Empty rather than Nothing. m_AdvancedSearchResult has no
''' initializer and starts as Nothing.
''' </summary>
Public Class SearchOUTParams

    ''' <summary> 
    '''  Your Item Code Filter String
    ''' </summary>
    Public m_StrItemCodeFilter As String = String.Empty

    ''' <summary> 
    '''  Your Location Filter String
    ''' </summary>
    Public m_StrLocationFilter As String = String.Empty

    ''' <summary> 
    '''  Your Stock Qty Filter String
    ''' </summary>
    Public m_StrStockFilter As String = String.Empty

    ''' <summary> 
    '''  Your Serial No Filter String
    ''' </summary>
    Public m_SerialNoFilter As String = String.Empty

    ''' <summary> 
    '''  Your Display Serial No Filter String
    ''' </summary>
    Public m_StrDisplaySerialNoFilter As String = String.Empty

    ''' <summary> 
    '''  Your Display Location Filter String
    ''' </summary>
    Public m_StrDisplayLocationFilter As String = String.Empty

    ''' <summary> 
    '''  Your Display Item Code Filter String
    ''' </summary>
    Public m_StrDisplayItemCodeFilter As String = String.Empty

    ''' <summary> 
    '''  Your Display Stock Filter String
    ''' </summary>
    Public m_StrDisplayStockFilter As String = String.Empty


    ''' <summary> 
    ''' This object Advanced Search Qty Retrieve Process which will 
    ''' used for  filtering/advanced searching items/serial no in Out Confirm Process. </summary>
    '''
    Public m_AdvancedSearchResult As AdvancedSearchResult

    ''' <summary> 
    ''' The shelf life rate
    ''' </summary>
    Public m_dblShelfLifeRate As Double = 0.3

    ''' <summary> 
    ''' The Company ID 
    ''' </summary>
    Public m_CompanyID As Integer = 1

    ''' <summary>
    ''' Indicate Item Type of Item filtered. default to N if not a serial manage item
    ''' </summary>
    Public m_ItemType As String = "N"

    ''' <summary> 
    ''' If set to True will Pick Stock Base on Order No and Shelf Life
    ''' Instead of Oldest To Latest.
    ''' </summary>
    Public Property PickStockBaseOnOrderNoFirst As Boolean = False

    ''' <summary> 
    '''  By default is returning simple class (sStockLocation)
    '''  If set to complex class will return ComplexStockInfo with DetailData DataTable
    ''' </summary> 
    Public Property GetAllStockInfo As ReturnStockResultList = ReturnStockResultList.Simple

    ''' <summary> 
    ''' By default is set to False: Will pick non_availabe and zero qty stock. Used in SO process 
    ''' </summary>
    Public Property ExcludedNonAvailableStock As Boolean = False

    ''' <summary>
    ''' Default Retrieve Qty: Yes - Retrieve All and No - Get From Retrieve List
    ''' </summary>
    Public Property DefaultRetrieveQty As Boolean = False

    ''' <summary>
    ''' Specify Item Retrieve UOM from UOM Converter Screen
    ''' </summary>
    Public Property ItemRetrieveUOM As String = String.Empty

    ''' <summary> 
    ''' By default is set to False:
    ''' Can be used to return All the records that includes the ZERO stock qty
    ''' </summary>
    Public Property IncludeZeroQtyStock As Boolean = False
End Class

Public Class SearchOUTResult

    ''' <summary>
    ''' As with SearchResult, an untouched result reads as "NO_RECORD_FOUND" with code 0.
    ''' </summary>
    Public m_ReturnStatusMsg As String = "NO_RECORD_FOUND"

    Public m_ReturnStatusCode As Integer = 0

    Public m_ReturnDataSet As DataSet

    ''' <summary>
    ''' The location filter picked for the search (quoted codes for the query, plain ones for
    ''' display); m_SearchOK turns True once a pick is confirmed.
    ''' </summary>
    Public m_SearchOK As Boolean = False

    Public m_strLocationCodeFilter As New System.Text.StringBuilder

    Public m_strDisplayLocationCodeFilter As New System.Text.StringBuilder

    Public Sub New()

        MyBase.New()

        ' The DataSet is created in the constructor, so m_ReturnDataSet starts empty rather
        ' than Nothing.
        m_ReturnDataSet = New DataSet

    End Sub

End Class

#End Region

Public Class OUTConfirmResult

    Public strMsg As String

    Public intRet As Integer

    ''' <summary> 
    ''' The data table for success serial no. 
    ''' </summary>
    Public dtResult As DataTable

    ''' <summary> 
    '''  The constructor to initialize  the data table. 
    ''' </summary>
    Public Sub New()
        ' Each column is added without a type, so it is a String column. retrieveqty and
        ' reserveqty therefore hold quantities as text, for example 2.5 is stored as "2.5",
        ' and readers must convert them back to numbers.
        dtResult = New DataTable
        dtResult.Columns.Add("itemcode")
        dtResult.Columns.Add("locationcode")
        dtResult.Columns.Add("serialno")        'retrieved serial no
        dtResult.Columns.Add("retrieveqty")     'retrieved qty
        dtResult.Columns.Add("reserveqty")      'reserve qty
    End Sub

End Class

''' <summary>
''' Carries the inputs for one OUT confirmation. Its defaults differ from INConfirmInfo:
''' strTxnType starts as "OUT" and GenSerial as True, where the IN side starts with "IN" and
''' False.
''' </summary>
Public Class OUTConfirmInfo


    ''' <summary> 
    ''' The serial no that is checked out. This can be empty if serial no is not required. 
    ''' </summary>
    Public strSerialNo As String

    ''' <summary> 
    ''' The additional info of a serial no. It can contain AX_Reserve columns. 
    ''' </summary>
    Public dsAddInfo As DataSet

    ''' <summary>
    ''' Unlike dsRetrieveList, this DataSet is not created here and stays Nothing until
    ''' assigned.
    ''' </summary>
    Public dsAdvancedSearchInfo As DataSet


    ''' <summary> 
    ''' The CompanyID 
    ''' </summary>
    Public intCompanyID As Integer

    ''' <summary> 
    ''' The quantity that is removing. 
    ''' </summary>
    Public dblRetrieveQty As Double

    ''' <summary> 
    ''' The linking key for stock card header. 
    ''' </summary>
    Public intSeqNo As Long

    ''' <summary> 
    ''' The serial no in stock card detail (aka as transaction no). It is empty in OUT confirmation. 
    ''' </summary>
    Public intTxnNo As Integer

    ''' <summary> 
    ''' Current User Who is updating 
    ''' </summary>
    Public strUser As String = String.Empty

    ''' <summary> 
    ''' The Retrieval List DataSet Where it will be first until it get emptied of Retrieve Qty.
    ''' </summary>
    Public dsRetrieveList As DataSet = New DataSet

    ''' <summary> 
    ''' The quantity that is reserve qty. 
    ''' </summary>
    Public dblReserveQty As Double

    ''' <summary> 
    ''' Location Code of the item.
    ''' </summary>
    Public strLocationCode As String

    ''' <summary> 
    ''' The linking key for ItemCode
    ''' </summary>
    Public strItemCode As String

    ''' <summary> 
    ''' The linking key for ItemUOM
    ''' </summary>
    Public strItemUOM As String

    ''' <summary> 
    ''' The linking key for Retrieve ItemUOM
    ''' </summary>
    Public strOUTItemUOM As String

    ''' <summary> 
    ''' Stock Card Header Type (Like IN,STARELOC)
    ''' </summary>
    Public strTxnType As String = "OUT"

    ''' <summary> 
    ''' AllowedDecimal
    ''' </summary>
    Public intAllowedDecimal As Integer = 3

    ''' <summary> 
    ''' Indicates if Auto Generate Serial is required
    ''' </summary>
    Public GenSerial As Boolean = True

    ''' <summary> 
    ''' Disable logging of item serial no (in xs_itemsn table).
    ''' If TRUE, updating of ref info in LOC/IN/OUT will not save the info into itemsn table for tracking
    ''' </summary>
    Public DisableSrLog As Boolean = False

End Class

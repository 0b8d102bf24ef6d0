' Reads and writes shipping lists in SQL Server for the sales module. Reader methods open and
' close the shared DBsetting connection around each query and fill a DataSet under a fixed table
' name, while the searches append an " And ... Like N'%value%'" clause for each non-empty
' criterion. Saving is stateful: the caller sets MasterRow, adds header rows with AddMasterRev and
' detail rows with AddRevDetail, optionally sets AttachmentTable and FromConvertToInfo, then calls
' Save. Save opens the connection, issues a T-SQL BEGIN TRAN and runs SaveMaster, SaveMasterRev,
' SaveRevRelDetail, SaveAttachment and SaveSalesRelations in that order, rolling back at the first
' step that returns False. ConfirmTxn and VoidTxn only change the status code of an existing
' revision.
Imports System.Text
Imports System.Data.SqlClient
Imports eStockCard3.Common


''' <summary>
''' Carries one shipping list through editing and saving: the master key in dmastertable, revision
''' headers and detail lines in two ArrayLists, optional attachment rows and conversion info, and
''' the DBsetting given to the constructor. The Save* step methods do not open the connection
''' themselves; they expect it to be open and inside the transaction that Save starts.
''' </summary>
Public Class clsNewSalesShip
    '----Structure for Criteria Passing-------
    Public Structure GetTxnCriteria
        Dim strShipNo As String
        Dim strSONO As String
        Dim intRevTxnNo As Integer
        Dim strType As String
    End Structure
    ''' <summary>
    ''' Key of a row in T0030_Shiplist_Master_Rel. SaveMaster treats strTxnNo "&lt;NEW&gt;" (after
    ''' trimming) and intRevTxnNo -1 as requests for new sequence numbers and writes the generated
    ''' values back into dmastertable, and Save rejects intCompanyID 0 before touching the database.
    ''' </summary>
    Public Structure SalesShipMasterTable
        Dim strTxnNo As String
        Dim intCompanyID As Integer
        Dim intRevTxnNo As Integer
    End Structure
    ''' <summary>
    ''' Header values for one revision. SaveMasterRev reads only the first element of the header
    ''' list, so further rows added with AddMasterRev are held in memory but not written.
    ''' dtReserveCol9 and dtReserveCol10 left at the default Date are sent as NULL; the double
    ''' fields are sent as numbers, 0 when unset.
    ''' </summary>
    Public Structure SalesShipRevRelTable
        Dim strRevisionNo As String
        Dim strStatus As String
        Dim dtTxnDate As Date
        Dim strCreator As String
        Dim strModUser As String
        Dim dtModDate As Date
        Dim bMultipleCust As Boolean
        Dim strMultipleSoNo As String
        Dim strCustCode As String
        Dim strCustName As String
        Dim strBillTo As String
        Dim strContact As String
        Dim strTelNo As String
        Dim strFaxNo As String
        Dim strCustPoNo As String
        Dim strPayTerm As String
        Dim strSalesRep As String
        Dim strCurrency As String
        Dim Priority As String
        Dim Ship_By As String
        Dim strShipTo As String
        Dim bShipToSame As Boolean
        Dim strRemark As String
        Dim intCompanyID As Integer  'R5
        Dim strReserveCol1 As String
        Dim strReserveCol2 As String
        Dim strReserveCol3 As String
        Dim strReserveCol4 As String
        Dim strReserveCol5 As String
        Dim strReserveCol6 As String
        Dim strReserveCol7 As String
        Dim strReserveCol8 As String
        Dim dtReserveCol9 As Date
        Dim dtReserveCol10 As Date
        Dim dblReservecol11 As Double
        Dim dblReservecol12 As Double
        Dim dblReservecol13 As Double
        Dim dblReservecol14 As Double  'R5
        Dim strReserveCol15 As String    'R5
    End Structure
    ''' <summary>
    ''' One detail line of the shipping list. SaveRevRelDetail maps its fields onto the generic
    ''' columns of T0030_Shiplist_DETAIL_REL (shipped date to strUserCol1, package no to
    ''' strColDTInfo1, ship method and tracking no to strUserCol3 and strUserCol4, bShip to
    ''' bInfoCol5), so readers returning raw detail rows, such as GetTransactionDetail, expose those
    ''' column names rather than these field names.
    ''' </summary>
    Public Class SalesShipRevRelDetailTable
        Public intIdx As Integer
        Public intRevTxnNo As Integer
        Public dtShippedDate As Date
        Public strPackageNo As String
        Public strShipMethod As String
        Public strTrackingNo As String
        Public bShip As Boolean
        Public strDriverName As String
        Public strTruckName As String
        Public strDriverID As String
        Public strRefNo As String
        Public dblReserveCol1 As Double = 0
        Public dblReserveCol2 As Double = 0
        Public strReserveCol3 As String
        Public strReserveCol4 As String
        Public strReserveCol5 As String
        Public intCompanyID As Integer         'R5
        ''' <summary>
        ''' Starts as an empty string and is written as is to the NText MoreDesc column.
        ''' </summary>
        Public MoreDesc As String = String.Empty
    End Class

    ''' <summary>
    ''' Filters for GetSalesShipDetailByDeliveryOrder and GetSalesShipDetail. Most string fields
    ''' start empty so the searches can call .Trim on them directly; strDONo has no initializer and
    ''' is tested with the VB Trim function, which turns Nothing into an empty string instead of
    ''' throwing. Unassigned TxnDateFrom and TxnDateTo keep the default Date, which switches the
    ''' date filter off.
    ''' </summary>
    Public Class SearchSalesShipCriteria
        Public strSoNo As String = String.Empty
        Public strShipListNo As String = String.Empty
        Public strDONo As String
        Public strCustomer As String = String.Empty
        Public strStatus As String = String.Empty
        Public CustomerName As String = String.Empty
        Public CreatorUser As String = String.Empty
        Public TxnDateFrom As Date
        Public TxnDateTo As Date
        Public ModUser As String = String.Empty
        Public SalesPerson As String = String.Empty
    End Class

    ''' <summary>
    ''' Connection settings shared by the instance methods; readers call OpenDB and CloseDB on it
    ''' around each query, and Save passes it to each step so they all use its open DBConnection.
    ''' </summary>
    Dim m_dbset As DBsetting
    ''' <summary>
    ''' Key of the shipping list being saved; SaveMaster replaces "&lt;NEW&gt;" and -1 with
    ''' generated numbers, and the later steps read the updated strTxnNo, intRevTxnNo and
    ''' intCompanyID from here.
    ''' </summary>
    Dim dmastertable As SalesShipMasterTable
    ''' <summary>
    ''' Boxed SalesShipRevRelTable values; SaveMasterRev reads element 0 and fails the save when the
    ''' list is empty.
    ''' </summary>
    Dim aryMasterRevTable As ArrayList = Nothing
    ''' <summary>
    ''' SaveRevRelDetail casts each element to SalesShipRevRelDetailTable in its For Each, so any
    ''' other type in the list throws InvalidCastException; an empty list fails the save.
    ''' </summary>
    Dim aryRevDetailTable As ArrayList = Nothing
    ''' <summary>
    ''' Attachment rows linked by SaveAttachment; it reads RevTxnNo and intFileID by name and
    ''' columns 0 and 1 by position, so the column order of this table matters.
    ''' </summary>
    Dim dtAttachmentTable As DataTable
    ''' <summary>
    ''' Conversion link read by SaveSalesRelations, which uses its members directly; when it is
    ''' Nothing the resulting NullReferenceException is not a SqlException, so it reaches Save's
    ''' general handler and Save returns False.
    ''' </summary>
    Dim SalesConvertToInfo As SalesModuleConvertToInfo
    Property DBSetting() As DBsetting
        Get
            Return m_dbset
        End Get
        Set(ByVal value As DBsetting)
            m_dbset = value
        End Set
    End Property
    ''' <summary>
    ''' SalesShipMasterTable is a structure, so the getter returns a copy; to change one field, read
    ''' the value, change it and assign the whole value back.
    ''' </summary>
    Property MasterRow() As SalesShipMasterTable
        Get
            Return dmastertable
        End Get
        Set(ByVal value As SalesShipMasterTable)
            dmastertable = value
        End Set
    End Property
    Property AttachmentTable() As DataTable
        Get
            Return dtAttachmentTable
        End Get
        Set(ByVal value As DataTable)
            dtAttachmentTable = value
        End Set
    End Property
    ''' <summary>
    ''' Source document this shipping list is converted from; after a successful link
    ''' SaveSalesRelations sets AlreadyConvert and the To* members on it, so a second Save does not
    ''' relink.
    ''' </summary>
    Property FromConvertToInfo() As SalesModuleConvertToInfo
        Set(ByVal value As SalesModuleConvertToInfo)
            SalesConvertToInfo = value
        End Set
        Get
            Return SalesConvertToInfo
        End Get
    End Property
    ''' <summary>
    ''' Stores the DBsetting and creates both row lists, so AddMasterRev, AddRevDetail and the Clear
    ''' methods work right after construction; the attachment table and conversion info stay Nothing
    ''' until set.
    ''' </summary>
    Sub New(ByRef dbSet As DBsetting)
        m_dbset = dbSet
        aryMasterRevTable = New ArrayList
        aryRevDetailTable = New ArrayList
    End Sub
    ''' <summary>
    ''' The structure is copied when boxed into the list, so later changes to the caller's variable
    ''' do not reach the saved header.
    ''' </summary>
    Sub AddMasterRev(ByVal _Row As SalesShipRevRelTable)
        aryMasterRevTable.Add(_Row)
    End Sub
    ''' <summary>
    ''' The list holds the object reference, so changes made to the object after adding it, up to
    ''' Save, are what gets written.
    ''' </summary>
    Sub AddRevDetail(ByVal _Row As SalesShipRevRelDetailTable)
        aryRevDetailTable.Add(_Row)
    End Sub
    ''' <summary>
    ''' SaveRevRelDetail deletes and re-inserts every row in this list, so rows left over from an
    ''' earlier edit are saved again unless the list is cleared first.
    ''' </summary>
    Sub ClearRevDetail()
        aryRevDetailTable.Clear()
    End Sub
    ''' <summary>
    ''' An empty header list makes SaveMasterRev return False, so at least one header must be added
    ''' again before the next Save.
    ''' </summary>
    Sub ClearMasterRev()
        aryMasterRevTable.Clear()
    End Sub
    ''' <summary>
    ''' Fetches order columns from T0100_So_MASTER under the table name SalesShipDetailView, adding
    ''' constant columns iQty (1), dblPrice and dblNoTax (0) and strStatus ('Open'). The filter is
    ''' intCompanyID = 0, a company value that Save in this class refuses to write.
    ''' </summary>
    Function GetSalesShipDetailsEmptyRecord(ByVal company_id As Integer) As DataSet
        Dim oDA As SqlDataAdapter = Nothing
        Dim dsResult As DataSet = Nothing
        Dim strSQLStr As StringBuilder = Nothing

        Try
            oDA = New SqlDataAdapter
            dsResult = New DataSet
            strSQLStr = New StringBuilder
            strSQLStr.Append("Select T1.strOrderNo,T1.strCustomerCode,T1.strCustomerName,T1.strTo,T1.strTel,T1.strFax,T1.strSalesPerson,T1.strPayTerm,T1.strCurrency,")
            strSQLStr.Append("( 1 )as iQty,0 as dblPrice,0 as dblNoTax,T1.strShipTo,T1.strContact,N'Open' as strStatus ")
            strSQLStr.Append("from T0100_So_MASTER T1 ")
            strSQLStr.Append("where T1.intCompanyID = 0 ")

            ' OpenDB comes before the command is bound to DBConnection; if Fill throws, the Catch
            ' disposes the adapter and closes the connection, and the method returns the DataSet
            ' as far as it was filled.
            m_dbset.OpenDB()
            oDA.SelectCommand = New SqlClient.SqlCommand
            oDA.SelectCommand.Connection = m_dbset.DBConnection
            oDA.SelectCommand.CommandText = strSQLStr.ToString

            oDA.Fill(dsResult, "SalesShipDetailView")
            oDA.Dispose()
            m_dbset.CloseDB()
            strSQLStr = Nothing

        Catch ex As Exception
            oDA.Dispose()
            m_dbset.CloseDB()
            strSQLStr = Nothing
        End Try

        Return dsResult
    End Function

    ''' <summary>
    ''' Searches open job revisions: T0300_Job_MASTER_REL joined to T0400_Job_DETAIL_REL on company,
    ''' transaction number and revision transaction number, with both sides in status 'OPEN' and the
    ''' master in the given company. The optional filters are ANDed on after that, and the Group by
    ''' returns one row per strTxnNo and intRevTxnNo with the lowest intRevisionNo and an empty
    ''' strShipTo column.
    ''' </summary>
    Function GetSalesShipDetailByDeliveryOrder(ByVal company_id As Integer, ByVal SearchSalesShipCriteria As SearchSalesShipCriteria) As DataSet
        Dim oDA As SqlDataAdapter = Nothing
        Dim dsResult As DataSet = Nothing
        Dim strSQLStr As StringBuilder = Nothing

        Try

            oDA = New SqlDataAdapter
            dsResult = New DataSet
            strSQLStr = New StringBuilder
            ' Every clause starts with " And", so any mix of filters can follow the fixed
            ' conditions. For strCustomer "AC" the clause is " And T1.strCustomerCode Like N'%"
            ' plus strFixString("AC") plus "%'", a substring match, and a second filter is simply
            ' appended after it.
            Dim whereClauseStr As String = String.Empty

            ' strDONo can be Nothing, so it goes through the Trim function rather than the .Trim
            ' method the other fields use.
            If Trim(SearchSalesShipCriteria.strDONo) <> String.Empty Then
                whereClauseStr += " And T1.strTxnNo Like N'%" & strFixString(SearchSalesShipCriteria.strDONo) & "%'"
            End If

            If SearchSalesShipCriteria.strCustomer.Trim <> String.Empty Then
                whereClauseStr += " And T1.strCustomerCode Like N'%" & strFixString(SearchSalesShipCriteria.strCustomer) & "%'"
            End If

            If SearchSalesShipCriteria.strSoNo.Trim <> String.Empty Then
                whereClauseStr += " And T2.strSalesOrderNo Like N'%" & strFixString(SearchSalesShipCriteria.strSoNo) & "%'"
            End If

            ' The base query already requires T1.strStatusCode = 'OPEN', so this filter keeps rows
            ' only when its value also matches 'OPEN' as a substring pattern.
            If SearchSalesShipCriteria.strStatus.Trim <> String.Empty Then
                whereClauseStr += " And T1.strStatusCode Like N'%" & strFixString(SearchSalesShipCriteria.strStatus) & "%'"
            End If

            If SearchSalesShipCriteria.CustomerName.Trim <> String.Empty Then
                whereClauseStr += " And T1.strCustomerName Like N'%" & strFixString(SearchSalesShipCriteria.CustomerName) & "%'"
            End If

            If SearchSalesShipCriteria.CreatorUser.Trim <> String.Empty Then
                whereClauseStr += " And T1.strCreator Like N'%" & strFixString(SearchSalesShipCriteria.CreatorUser) & "%'"
            End If

            If SearchSalesShipCriteria.ModUser.Trim <> String.Empty Then
                ' The modifier is matched on detail rows T2, so one matching detail line is enough
                ' for its whole transaction and revision group to appear.
                whereClauseStr += " And T2.strModUser Like N'%" & strFixString(SearchSalesShipCriteria.ModUser) & "%'"
            End If

            If SearchSalesShipCriteria.SalesPerson.Trim <> String.Empty Then
                whereClauseStr += " And T1.strSalesRep Like N'%" & strFixString(SearchSalesShipCriteria.SalesPerson) & "%'"
            End If

            'date
            If IsDate(SearchSalesShipCriteria.TxnDateFrom) AndAlso IsDate(SearchSalesShipCriteria.TxnDateTo) Then
                ' CDate("#12:00:00 AM#") is midnight of 1/1/0001, the value an unassigned Date
                ' holds, so leaving either bound unset drops the date filter entirely instead of
                ' making the range open-ended.
                If Not SearchSalesShipCriteria.TxnDateFrom = CDate("#12:00:00 AM#") AndAlso Not SearchSalesShipCriteria.TxnDateTo = CDate("#12:00:00 AM#") Then
                    ' Between is inclusive at both ends; both bounds are formatted with
                    ' DateFormatString and quoted as literals, so the server's reading of that
                    ' format decides which dates match.
                    whereClauseStr += " And T1.dtTxnDate Between '" & Format(SearchSalesShipCriteria.TxnDateFrom, DateFormatString) & "' And '" & Format(SearchSalesShipCriteria.TxnDateTo, DateFormatString) & "' "
                End If
            End If

            strSQLStr.Append("Select distinct( T1.strTxnNo ),T1.intRevTxnNo, min( T1.intRevisionNo ) as intRevisionNo,'' as strShipTo  ")
            strSQLStr.Append("from T0300_Job_MASTER_REL T1,T0400_Job_DETAIL_REL T2 ")
            strSQLStr.Append("where T1.intCompanyID = T2.intCompanyID  ")
            strSQLStr.Append("And T1.strTxnNo = T2.strTxnNo  ")
            strSQLStr.Append("And T1.intRevTxnNo = T2.intRevTxnNo  ")
            strSQLStr.Append("And T1.strStatusCode = 'OPEN'  ")
            strSQLStr.Append("And T2.strStatusCode = 'OPEN' ")
            ' company_id is an Integer and is concatenated as digits; each optional clause
            ' appended next brings its own leading space.
            strSQLStr.Append("And T1.intCompanyID = " & company_id & "")

            If whereClauseStr.Trim <> String.Empty Then
                strSQLStr.Append(whereClauseStr)
            End If

            ' Grouping by transaction and revision number collapses the one-row-per-detail join to
            ' one row per revision; min(intRevisionNo) picks a single revision number when a group
            ' holds several.
            strSQLStr.Append(" Group by T1.strTxnNo,T1.intRevTxnNo ")

            m_dbset.OpenDB()
            oDA.SelectCommand = New SqlClient.SqlCommand
            oDA.SelectCommand.Connection = m_dbset.DBConnection
            oDA.SelectCommand.CommandText = strSQLStr.ToString

            oDA.Fill(dsResult, "SalesShipDetailView")
            oDA.Dispose()
            m_dbset.CloseDB()
            strSQLStr = Nothing

        Catch ex As Exception
            oDA.Dispose()
            m_dbset.CloseDB()
            strSQLStr = Nothing
        End Try

        Return dsResult

    End Function

    ''' <summary>
    ''' Reports whether any T0300_Job_MASTER_REL row with this revision transaction number has
    ''' status 'OPEN', with no company filter. It is Shared and uses the DBsetting passed in;
    ''' Finally closes the connection even after a Return inside the Try. When the query throws, the
    ''' empty Catch lets execution leave the function with no Return, so it yields False, the
    ''' Boolean default.
    ''' </summary>
    Shared Function IsSalesShippingStillOpen(ByRef dbset As DBsetting, ByVal RevTxnNo As Integer) As Boolean


        Try
            dbset.OpenDB()
            Dim cmd As New SqlClient.SqlCommand
            cmd.Connection = dbset.DBConnection
            cmd.CommandText = "Select count(*) From T0300_Job_MASTER_REL WHERE strStatusCode ='OPEN' AND  intRevTxnNo = " & RevTxnNo & ""  'SO Master 
            If GetInteger(cmd.ExecuteScalar) = 0 Then
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
        Finally
            dbset.CloseDB()
        End Try

    End Function

    ''' <summary>
    ''' Searches shipping lists through a self-join: T1 is a ship list master, T3 its detail rows
    ''' (T3.strSONo = T1.strTxnNo, T3.intSORevTxnNo = T1.intRevTxnNo), T4 the master named by each
    ''' detail row's strTxnNo and intRevTxnNo, and T2 the sales order whose strOrderNo equals
    ''' T1.strSONo. Most filters test T1 while the returned columns come mainly from T4, and with no
    ''' grouping a T1 row with three matching detail rows yields three result rows.
    ''' </summary>
    Function GetSalesShipDetail(ByVal company_id As Integer, ByVal SearchSalesShipCriteria As SearchSalesShipCriteria) As DataSet
        Dim oDA As SqlDataAdapter = Nothing
        Dim dsResult As DataSet = Nothing
        Dim strSQLStr As StringBuilder = Nothing

        Try

            oDA = New SqlDataAdapter
            dsResult = New DataSet
            strSQLStr = New StringBuilder
            Dim whereClauseStr As String = String.Empty

            ' Unlike the delivery-order search, the SO number is matched here on the master's
            ' strSONo and the list number on T1.strTxnNo.
            If SearchSalesShipCriteria.strSoNo.Trim <> String.Empty Then
                whereClauseStr += " And T1.strSONo Like N'%" & strFixString(SearchSalesShipCriteria.strSoNo) & "%'"
            End If

            If SearchSalesShipCriteria.strCustomer.Trim <> String.Empty Then
                whereClauseStr += " And T1.strCustomerCode Like N'%" & strFixString(SearchSalesShipCriteria.strCustomer) & "%'"
            End If

            If SearchSalesShipCriteria.strShipListNo.Trim <> String.Empty Then
                whereClauseStr += " And T1.strTxnNo Like N'%" & strFixString(SearchSalesShipCriteria.strShipListNo) & "%'"
            End If

            If SearchSalesShipCriteria.strStatus.Trim <> String.Empty Then
                whereClauseStr += " And T1.strStatusCode Like N'%" & strFixString(SearchSalesShipCriteria.strStatus) & "%'"
            End If

            If SearchSalesShipCriteria.CustomerName.Trim <> String.Empty Then
                whereClauseStr += " And T1.strCustomerName Like N'%" & strFixString(SearchSalesShipCriteria.CustomerName) & "%'"
            End If

            If SearchSalesShipCriteria.CreatorUser.Trim <> String.Empty Then
                whereClauseStr += " And T1.strCreator Like N'%" & strFixString(SearchSalesShipCriteria.CreatorUser) & "%'"
            End If

            ' The modifier and the date range are tested on T4 and the sales person on T2, so
            ' these filters act on the linked master and the sales order rather than on T1.
            If SearchSalesShipCriteria.ModUser.Trim <> String.Empty Then
                whereClauseStr += " And T4.strModUser Like N'%" & strFixString(SearchSalesShipCriteria.ModUser) & "%'"
            End If

            If SearchSalesShipCriteria.SalesPerson.Trim <> String.Empty Then
                whereClauseStr += " And T2.strSalesPerson Like N'%" & strFixString(SearchSalesShipCriteria.SalesPerson) & "%'"
            End If

            'date
            If IsDate(SearchSalesShipCriteria.TxnDateFrom) AndAlso IsDate(SearchSalesShipCriteria.TxnDateTo) Then
                If Not SearchSalesShipCriteria.TxnDateFrom = CDate("#12:00:00 AM#") AndAlso Not SearchSalesShipCriteria.TxnDateTo = CDate("#12:00:00 AM#") Then
                    whereClauseStr += " And T4.dtTxnDate Between '" & Format(SearchSalesShipCriteria.TxnDateFrom, DateFormatString) & "' And '" & Format(SearchSalesShipCriteria.TxnDateTo, DateFormatString) & "' "
                End If
            End If

            strSQLStr.Append("Select T1.strSONo,T1.strStatusCode,T4.dtTxnDate as dtOrderDate,T4.intRevisionNo,T2.strCurrency,T4.strTxnNo,T4.intRevTxnNo,T4.strCustomerCode as strCustCode,T4.strCustomerName as strCustName,T4.strCreator   ")
            ' T0030_SHIPLIST_MASTER_REL appears twice, as T1 and T4, so the same table supplies
            ' both ends of the link held in T0030_SHIPLIST_DETAIL_REL.
            strSQLStr.Append("from T0030_SHIPLIST_MASTER_REL T1,T0100_SO_MASTER T2 ,T0030_SHIPLIST_DETAIL_REL T3,T0030_SHIPLIST_MASTER_REL T4  ")
            strSQLStr.Append("where T1.strTxnNo = T3.strSONo And T1.intRevTxnNo = T3.intSORevTxnNo And T1.strSONo = T2.strOrderNo And T1.intCompanyID = T2.intCompanyID  ")
            strSQLStr.Append("And T4.intCompanyID = T3.intCompanyID And T4.strTxnNo = T3.strTxnNo And T4.intRevTxnNo = T3.intRevTxnNo  ")
            strSQLStr.Append("And T1.intCompanyID = " & company_id & "")

            If whereClauseStr.Trim <> String.Empty Then
                strSQLStr.Append(whereClauseStr)
            End If

            m_dbset.OpenDB()
            oDA.SelectCommand = New SqlClient.SqlCommand
            oDA.SelectCommand.Connection = m_dbset.DBConnection
            oDA.SelectCommand.CommandText = strSQLStr.ToString

            oDA.Fill(dsResult, "SalesShipDetailView")
            oDA.Dispose()
            m_dbset.CloseDB()
            strSQLStr = Nothing

        Catch ex As Exception
            oDA.Dispose()
            m_dbset.CloseDB()
            strSQLStr = Nothing
        End Try

        Return dsResult

    End Function

    ''' <summary>
    ''' Lists distinct strTxnNo values from V_SalesShip_Deliveryorder for one company, leaving out
    ''' rows whose strType is 'SO', sorted by number, in table ShipList_Browse. Being Shared, it
    ''' works from the DBsetting passed in and needs no instance.
    ''' </summary>
    Shared Function Lookup_Ship_List(ByRef dbset As DBsetting, ByVal company_id As Integer) As DataSet
        Dim oDA As SqlDataAdapter = Nothing
        Dim dsResult As DataSet = Nothing
        Dim strSQLStr As StringBuilder = Nothing

        Try
            oDA = New SqlDataAdapter
            dsResult = New DataSet
            strSQLStr = New StringBuilder
            strSQLStr.Append("Select distinct(strTxnNo) from V_SalesShip_Deliveryorder ")
            strSQLStr.Append("Where strType != 'SO' ")
            strSQLStr.Append("And intCompanyID = " & company_id & " ")
            strSQLStr.Append("Order by strTxnNo ")

            dbset.OpenDB()
            oDA.SelectCommand = New SqlClient.SqlCommand
            oDA.SelectCommand.Connection = dbset.DBConnection
            oDA.SelectCommand.CommandText = strSQLStr.ToString

            oDA.Fill(dsResult, "ShipList_Browse")
            oDA.Dispose()
            dbset.CloseDB()
            strSQLStr = Nothing

        Catch ex As Exception
            oDA.Dispose()
            dbset.CloseDB()
            strSQLStr = Nothing
        End Try

        Return dsResult
    End Function

    ''' <summary>
    ''' Builds an empty SalesShipMaster table in a brand-new DataSet; the parameter is ByRef and
    ''' reassigned, so the caller's variable ends up pointing at the new set rather than gaining a
    ''' table in the old one. Columns added without a type default to String; typed columns get
    ''' their DataType right after Add, which is allowed only while the table holds no rows.
    ''' </summary>
    Shared Sub FillSalesShipListMasterScheme(ByRef ds As DataSet)
        ds = Nothing
        ds = New DataSet

        ds.Tables.Add("SalesShipMaster")

        ds.Tables("SalesShipMaster").Columns.Add("intRevTxnNo")
        ds.Tables("SalesShipMaster").Columns.Add("strRevisionNo")
        ' Despite its prefix, strRevisionNo is typed Integer here, so values put in it must
        ' convert to Integer.
        ds.Tables("SalesShipMaster").Columns("strRevisionNo").DataType = GetType(Integer)
        ds.Tables("SalesShipMaster").Columns.Add("strStatus")

        ds.Tables("SalesShipMaster").Columns.Add("strTxnNo")

        ds.Tables("SalesShipMaster").Columns.Add("dtTxnDate")
        ds.Tables("SalesShipMaster").Columns("dtTxnDate").DataType = GetType(Date)

        ds.Tables("SalesShipMaster").Columns.Add("strCreator")

        ds.Tables("SalesShipMaster").Columns.Add("bMultipleCust")
        ds.Tables("SalesShipMaster").Columns("bMultipleCust").DataType = GetType(Boolean)

        ds.Tables("SalesShipMaster").Columns.Add("strMultipleSoNo")

        ds.Tables("SalesShipMaster").Columns.Add("strCustCode")
        ds.Tables("SalesShipMaster").Columns.Add("strCustName")

        ds.Tables("SalesShipMaster").Columns.Add("strBillTo")
        ds.Tables("SalesShipMaster").Columns.Add("strContact")
        ds.Tables("SalesShipMaster").Columns.Add("strTelNo")
        ds.Tables("SalesShipMaster").Columns.Add("strFaxNo")
        ds.Tables("SalesShipMaster").Columns.Add("strCustPoNo")

        ds.Tables("SalesShipMaster").Columns.Add("strPayTerm")
        ds.Tables("SalesShipMaster").Columns.Add("strSalesRep")
        ds.Tables("SalesShipMaster").Columns.Add("strCurrency")
        ds.Tables("SalesShipMaster").Columns.Add("Priority")
        ds.Tables("SalesShipMaster").Columns.Add("Ship_By")
        ds.Tables("SalesShipMaster").Columns.Add("strShipTo")
        ds.Tables("SalesShipMaster").Columns.Add("strRemark")
        ds.Tables("SalesShipMaster").Columns.Add("strReserveCol1")
        ds.Tables("SalesShipMaster").Columns.Add("strReserveCol2")
        ds.Tables("SalesShipMaster").Columns.Add("strReserveCol3")
        ds.Tables("SalesShipMaster").Columns.Add("strReserveCol4")
        ds.Tables("SalesShipMaster").Columns.Add("strReserveCol5")

        'R5
        ds.Tables("SalesShipMaster").Columns("strReserveCol5").DataType = GetType(Boolean)
        ' With DataType Boolean and DefaultValue False, new rows get False in strReserveCol5
        ' instead of DBNull, although the revision structure carries that field as a String.
        ds.Tables("SalesShipMaster").Columns("strReserveCol5").DefaultValue = False

        ' intCompanyID is left as a String column in this table.
        ds.Tables("SalesShipMaster").Columns.Add("intCompanyID")

        ds.Tables("SalesShipMaster").Columns.Add("dtReserveCol9")
        ds.Tables("SalesShipMaster").Columns("dtReserveCol9").DataType = GetType(Date)
        ds.Tables("SalesShipMaster").Columns.Add("dtReserveCol10")
        ds.Tables("SalesShipMaster").Columns("dtReserveCol10").DataType = GetType(Date)

        ds.Tables("SalesShipMaster").Columns.Add("dblReserveCol11")
        ds.Tables("SalesShipMaster").Columns("dblReserveCol11").DataType = GetType(Double)

        ds.Tables("SalesShipMaster").Columns.Add("dblReserveCol12")
        ds.Tables("SalesShipMaster").Columns("dblReserveCol12").DataType = GetType(Double)

        ds.Tables("SalesShipMaster").Columns.Add("dblReserveCol13")
        ds.Tables("SalesShipMaster").Columns("dblReserveCol13").DataType = GetType(Double)

        ds.Tables("SalesShipMaster").Columns.Add("dblReserveCol14")
        ds.Tables("SalesShipMaster").Columns("dblReserveCol14").DataType = GetType(Double)

        ds.Tables("SalesShipMaster").Columns.Add("strReserveCol15")

    End Sub

    ''' <summary>
    ''' Builds an empty SalesShipDet table in a new DataSet, replacing whatever the ByRef argument
    ''' held. Column names follow the SalesShipRevRelDetailTable fields, plus intDoNo, rather than
    ''' the generic database columns, so rows read raw from the detail table do not line up with it
    ''' by name.
    ''' </summary>
    Shared Sub FillSalesShipListDetailScheme(ByRef ds As DataSet)
        ds = Nothing
        ds = New DataSet
        ds.Tables.Add("SalesShipDet")

        ' This overload of Columns.Add sets the type in the same call, unlike the two-step Add
        ' then DataType used elsewhere.
        ds.Tables("SalesShipDet").Columns.Add("intRevTxnNo", GetType(Integer))

        'Shipped Date, Package No.,Shipping Method, Tracking No., Ship
        ds.Tables("SalesShipDet").Columns.Add("intDoNo")
        ds.Tables("SalesShipDet").Columns.Add("dtShippedDate", GetType(Date))
        ds.Tables("SalesShipDet").Columns.Add("strPackageNo")
        ds.Tables("SalesShipDet").Columns.Add("strShipMethod")
        ds.Tables("SalesShipDet").Columns.Add("strTrackingNo")
        ds.Tables("SalesShipDet").Columns.Add("bShip", GetType(Boolean))
        ds.Tables("SalesShipDet").Columns.Add("strDriverName")
        ds.Tables("SalesShipDet").Columns.Add("strTruckName")
        ds.Tables("SalesShipDet").Columns.Add("strDriverID")
        ds.Tables("SalesShipDet").Columns.Add("strRefNo")

        'R5
        ds.Tables("SalesShipDet").Columns.Add("dblReserveCol1")
        ds.Tables("SalesShipDet").Columns("dblReserveCol1").DataType = GetType(Double)

        ds.Tables("SalesShipDet").Columns.Add("dblReserveCol2")
        ds.Tables("SalesShipDet").Columns("dblReserveCol2").DataType = GetType(Double)

        ds.Tables("SalesShipDet").Columns.Add("strReserveCol3")
        ds.Tables("SalesShipDet").Columns.Add("strReserveCol4")
        ds.Tables("SalesShipDet").Columns.Add("strReserveCol5")

    End Sub
    ''' <summary>
    ''' Loads attachment rows for one revision transaction number from T0300_Job_ATTACHMENT_REL,
    ''' joined to T0950_SYS_USER_FILE_MAP where the stage equals the map's strType and the
    ''' attachment id equals its file id. The criteria contribute intRevTxnNo; the result adds the
    ''' stored file name and bigVolumn, the byte length of binAttachment from datalength, under
    ''' table Shiplist_Atch.
    ''' </summary>
    Function GetTransactionAttachment(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim oDA As SqlDataAdapter = Nothing
        Dim dsResult As DataSet = Nothing
        Dim strSQLStr As StringBuilder = Nothing

        Try

            oDA = New SqlDataAdapter
            dsResult = New DataSet
            strSQLStr = New StringBuilder

            strSQLStr.Append("select TXRH.*, TSM.strFileRealName, datalength(TXRH.binAttachment) as bigVolumn ")
            strSQLStr.Append("from T0300_Job_ATTACHMENT_REL TXRH, T0950_SYS_USER_FILE_MAP TSM where (TXRH.strStage = TSM.strType) and (TXRH.intAttachId = TSM.intFileId) and TXRH.intRevTxnNo = " & TxnCriteria.intRevTxnNo)

            m_dbset.OpenDB()
            oDA.SelectCommand = New SqlClient.SqlCommand
            oDA.SelectCommand.Connection = m_dbset.DBConnection
            oDA.SelectCommand.CommandText = strSQLStr.ToString

            oDA.Fill(dsResult, "Shiplist_Atch")
            oDA.Dispose()
            m_dbset.CloseDB()
            strSQLStr = Nothing

        Catch ex As Exception
            oDA.Dispose()
            m_dbset.CloseDB()
            strSQLStr = Nothing
        End Try

        Return dsResult

    End Function

    ''' <summary>
    ''' Loads a shipping list header. For "SHIPLIST" one command carries two SELECT statements, so
    ''' Fill returns two tables: the header as Shiplist_master and the V_SalesShip_Deliveryorder
    ''' rows for the revision as Shiplist_master1, the name the adapter gives a second result set.
    ''' For "DELIVERYORDER" it returns delivery-order master and detail columns whose SO revision
    ''' matches.
    ''' </summary>
    Function GetTransactionMaster(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim oDA As SqlDataAdapter = Nothing
        Dim dsResult As DataSet = Nothing
        Dim strSQLStr As StringBuilder = Nothing

        Try

            oDA = New SqlDataAdapter
            dsResult = New DataSet
            strSQLStr = New StringBuilder
            Dim SOWhere As String = String.Empty


            Select Case TxnCriteria.strType

                Case "SHIPLIST"
                    '------------------ Get Header of Delivery Order--------------------

                    If TxnCriteria.strSONO Is Nothing OrElse TxnCriteria.strSONO.Trim = String.Empty Then
                        strSQLStr.Append("Select * from T0030_Shiplist_Master_Rel ")
                        strSQLStr.Append("Where strTxnNo = '" & strFixString(TxnCriteria.strShipNo) & "'  ")
                    Else
                        strSQLStr.Append("Select * " & _
                                    "from T0030_SHIPLIST_MASTER_REL a left join T0030_SHIPLIST_DETAIL_REL b " & _
                                    "on a.intCompanyID = b.intCompanyID " & _
                                    "and a.strTxnNo = b.strSONo " & _
                                    "and a.intRevTxnNo = b.intSORevTxnNo " & _
                                    "left join T0030_SHIPLIST_MASTER_REL c " & _
                                    "on b.intCompanyID = c.intCompanyID " & _
                                    "and b.strTxnNo = c.strTxnNo " & _
                                    "and b.intRevTxnNo = c.intRevTxnNo " & _
                                    "Where a.strTxnNo = '" & strFixString(TxnCriteria.strSONO) & "' " & _
                                    "and c.strTxnNo = '" & strFixString(TxnCriteria.strShipNo) & "' ")
                    End If
                    ' This second statement shares the command with the header query, so its rows
                    ' arrive as a separate table rather than being merged into the header table.
                    strSQLStr.Append("Select * From V_SalesShip_Deliveryorder ")
                    strSQLStr.Append("Where intRevTxnNo = " & TxnCriteria.intRevTxnNo & " ")
                    '------------------ End Get Header of Delivery Order--------------------
                Case "DELIVERYORDER"

                    ' The column list is produced by clsCustomInfoOp after RestoreCustomLName and
                    ' ReserveColStr("t1."); it is appended directly after "SELECT", and the next
                    ' fragment starts with "from", so the list must carry its own spacing on both
                    ' sides.
                    Dim cubl As New clsCustomInfoOp
                    cubl.RestoreCustomLName("SalesDeliveryOrderInformation")
                    cubl.ReserveColStr("t1.")
                    Dim strCustomColList As String = cubl.GetColStrBuilderAs

                    strSQLStr.Append("SELECT" & strCustomColList)

                    strSQLStr.Append("from T0060_DO_Master_Rel t1, T0060_DO_DETAIL_REL t2 ")
                    strSQLStr.Append("WHERE (t1.intCompanyID = t2.intCompanyID) ")
                    strSQLStr.Append("AND (t1.strTxnNo = t2.strTxnNo) AND (t1.intRevTxnNo = t2.intRevTxnNo) ")
                    strSQLStr.Append("AND (t1.intCompanyID = t2.intCompanyID) ")
                    strSQLStr.Append("AND (t2.strSONo = t2.strSONo) AND (t2.intSORevTxnNo = t2.intSORevTxnNo) ")
                    ' NOT IN alone would drop rows whose status is NULL, because a comparison with
                    ' NULL is never true; the OR keeps them.
                    strSQLStr.Append("AND (t1.strStatusCode NOT IN (N'CANCELED', N'DELETED') OR ")
                    strSQLStr.Append("t1.strStatusCode IS NULL) ")

                    ' The criteria's intRevTxnNo is matched against the detail rows'
                    ' intSORevTxnNo, not against a delivery order's own revision.
                    strSQLStr.Append("AND t2.intSORevTxnNo = " & TxnCriteria.intRevTxnNo & " ")


            End Select

            ' Any strType other than the two cases leaves CommandText empty; Fill then throws and
            ' the Catch returns the empty DataSet.
            m_dbset.OpenDB()
            oDA.SelectCommand = New SqlClient.SqlCommand
            oDA.SelectCommand.Connection = m_dbset.DBConnection
            oDA.SelectCommand.CommandText = strSQLStr.ToString

            oDA.Fill(dsResult, "Shiplist_master")
            oDA.Dispose()
            m_dbset.CloseDB()
            strSQLStr = Nothing

        Catch ex As Exception
            oDA.Dispose()
            m_dbset.CloseDB()
            strSQLStr = Nothing
        End Try

        Return dsResult

    End Function

    ''' <summary>
    ''' Produces delivery-order detail rows for a shipping list by following its references. For
    ''' "SHIPLIST" it reads the list's rows from V_SalesShip_Deliveryorder, treats strReserveCol4
    ''' and strReserveCol5 of each as a picking list number and revision, asks clsNewSalesPicking
    ''' for that list's delivery-order detail and imports the rows into the layout from
    ''' clsNewSalesDeliveryOrder.FillSalesDeliveryOrderDetailScheme. The result table is renamed
    ''' Shiplist_Detail and returned as a copy; any other strType returns an empty DataSet.
    ''' </summary>
    Function GetTransactionDetailConvertToDeliveryOrder(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim oDA As SqlDataAdapter = Nothing
        Dim dsResult As DataSet = Nothing
        Dim strSQLStr As StringBuilder = Nothing

        Try

            oDA = New SqlDataAdapter
            dsResult = New DataSet
            strSQLStr = New StringBuilder
            Dim cmd As SqlClient.SqlCommand
            Dim dsTmpResult, dsResultDetail As DataSet
            Select Case TxnCriteria.strType
                Case "SHIPLIST"
                    cmd = New SqlClient.SqlCommand
                    m_dbset.OpenDB()
                    dsTmpResult = New DataSet
                    cmd.Connection = m_dbset.DBConnection
                    cmd.CommandText = "Select * from V_SalesShip_Deliveryorder where strTxnNo ='" & strFixString(TxnCriteria.strShipNo) & "' AND intRevTxnNo =" & TxnCriteria.intRevTxnNo
                    oDA.SelectCommand = cmd
                    oDA.Fill(dsTmpResult, "Shiplist_detail")

                    ' The connection is closed right after this read and before the nested calls
                    ' below, which are handed the same DBsetting.
                    m_dbset.CloseDB()

                    ' Both guards return a fresh empty DataSet, the same shape a caller gets from
                    ' the error path.
                    If dsTmpResult Is Nothing Then
                        dsResult = New DataSet
                        Return dsResult
                    Else
                        If dsTmpResult.Tables.Contains("Shiplist_detail") = False Then
                            dsResult = New DataSet
                            Return dsResult
                        End If
                    End If

                    dsResultDetail = New DataSet
                    ' ImportRow matches columns by name, so only picking or packing columns that
                    ' also exist in this delivery-order layout carry over; the rest are dropped
                    ' without error.
                    clsNewSalesDeliveryOrder.FillSalesDeliveryOrderDetailScheme(dsResultDetail)

                    If dsTmpResult.Tables(0).Rows.Count > 0 Then

                        For Each dtRow2 As DataRow In dsTmpResult.Tables("Shiplist_detail").Rows
                            If dtRow2.RowState = DataRowState.Deleted Then
                                Continue For
                            End If
                            Dim TxnCriteria2 As New clsNewSalesPicking.GetTxnCriteria
                            TxnCriteria2.strType = "PICKINGLIST"
                            TxnCriteria2.strPickingNo = dtRow2("strReserveCol4").ToString.Trim
                            ' Integer.Parse throws on an empty or non-numeric strReserveCol5; the
                            ' outer Catch then returns the DataSet created at the top, still
                            ' empty, and rows gathered so far are lost.
                            TxnCriteria2.intRevTxnNo = Integer.Parse(dtRow2("strReserveCol5").ToString)
                            ' The SO number comes from the caller's criteria, not from the view
                            ' row, so every picking lookup in this loop receives the same SO
                            ' number.
                            TxnCriteria2.strSONO = TxnCriteria.strSONO
                            Dim clsPicking As New clsNewSalesPicking(m_dbset)
                            Dim dt1 As DataSet = clsPicking.GetTransactionDetailConvertToDeliveryOrder(TxnCriteria2)

                            If dt1 IsNot Nothing AndAlso dt1.Tables.Count > 0 AndAlso dt1.Tables(0).Rows.Count > 0 Then
                                For Each dtRow1 As DataRow In dt1.Tables(0).Rows
                                    If dtRow1.RowState = DataRowState.Deleted Then
                                        Continue For
                                    End If
                                    ' ImportRow copies values and row state; rows from every
                                    ' referenced picking list are appended to one table in the
                                    ' order of the view rows.
                                    dsResultDetail.Tables(0).ImportRow(dtRow1)
                                Next
                            End If


                        Next

                        If dsResultDetail.Tables.Count > 0 Then
                            dsResultDetail.Tables(0).TableName = "Shiplist_Detail"
                        End If

                        ' Copy hands back a separate DataSet holding the assembled rows.
                        dsResult = dsResultDetail.Copy

                    Else
                        '---PACKING----
                        m_dbset.OpenDB()
                        ' When the first read found no rows, this branch runs the same view query
                        ' again and, for each row it returns, treats strReserveCol4 and
                        ' strReserveCol5 as a packing number and revision for clsNewSalesPack. If
                        ' this read is empty too, dsResult stays the empty DataSet created at the
                        ' top.
                        Dim dsTmpResult1 As New DataSet
                        cmd.Connection = m_dbset.DBConnection
                        cmd.CommandText = "Select * from V_SalesShip_Deliveryorder where strTxnNo ='" & strFixString(TxnCriteria.strShipNo) & "' AND intRevTxnNo =" & TxnCriteria.intRevTxnNo
                        oDA.SelectCommand = cmd
                        oDA.Fill(dsTmpResult1, "Shiplist_detail")

                        m_dbset.CloseDB()
                        If dsTmpResult1.Tables(0).Rows.Count > 0 Then
                            For Each dtRow1 As DataRow In dsTmpResult1.Tables(0).Rows
                                If dtRow1.RowState = DataRowState.Deleted Then
                                    Continue For
                                End If
                                Dim tx As New clsNewSalesPack.GetTxnCriteria
                                tx.strPackNo = dtRow1("strReserveCol4").ToString
                                ' Same parse rule as the picking branch: a non-numeric revision
                                ' throws and the empty DataSet is returned.
                                tx.intRevTxnNo = Integer.Parse(dtRow1("strReserveCol5").ToString)
                                tx.strType = "PACKING"
                                Dim pack As New clsNewSalesPack(m_dbset)
                                Dim dt1 As DataSet = pack.GetTransactionDetailConvertIntoDeliveryOrder(tx)
                                If dt1 IsNot Nothing AndAlso dt1.Tables.Count > 0 AndAlso dt1.Tables(0).Rows.Count > 0 Then
                                    For Each dtRow As DataRow In dt1.Tables(0).Rows
                                        If dtRow.RowState = DataRowState.Deleted Then
                                            Continue For
                                        End If
                                        dsResultDetail.Tables(0).ImportRow(dtRow)
                                    Next
                                End If

                            Next


                            If dsResultDetail.Tables.Count > 0 Then
                                dsResultDetail.Tables(0).TableName = "Shiplist_Detail"
                            End If

                            dsResult = dsResultDetail.Copy
                        End If
                    End If

            End Select


        Catch ex As Exception
            ' The Catch closes the connection because an exception can occur between OpenDB and
            ' CloseDB, for example inside Fill or a nested call.
            oDA.Dispose()
            m_dbset.CloseDB()
            strSQLStr = Nothing
        End Try

        Return dsResult

    End Function

    ''' <summary>
    ''' Loads detail rows for a revision as table Shiplist_query. "SHIPLIST" reads
    ''' T0030_Shiplist_Detail_Rel rows whose intSORevTxnNo equals the criteria's intRevTxnNo, the
    ''' same key SaveRevRelDetail writes for a master revision, under their generic column names;
    ''' "DELIVERYORDER" reads delivery-order detail rows pointing at that revision. Other types
    ''' leave the SQL empty and return an empty DataSet.
    ''' </summary>
    Function GetTransactionDetail(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim oDA As SqlDataAdapter = Nothing
        Dim dsResult As DataSet = Nothing
        Dim strSQLStr As StringBuilder = Nothing

        Try
            oDA = New SqlDataAdapter
            dsResult = New DataSet
            strSQLStr = New StringBuilder
            Dim SOWhere As String = String.Empty

            Select Case TxnCriteria.strType
                Case "SHIPLIST"

                    strSQLStr.Append("Select * from T0030_Shiplist_Detail_Rel ")
                    strSQLStr.Append("Where intSORevTxnNo = " & TxnCriteria.intRevTxnNo & "  ")

                Case "DELIVERYORDER"

                    strSQLStr.Append("select DO.* ")
                    strSQLStr.Append("from T0060_DO_DETAIL_REL DO ")
                    strSQLStr.Append("Where DO.intSORevTxnNo = " & TxnCriteria.intRevTxnNo.ToString.Trim & "  ")
            End Select

            m_dbset.OpenDB()
            oDA.SelectCommand = New SqlClient.SqlCommand
            oDA.SelectCommand.Connection = m_dbset.DBConnection
            oDA.SelectCommand.CommandText = strSQLStr.ToString

            oDA.Fill(dsResult, "Shiplist_query")

            oDA.Dispose()
            m_dbset.CloseDB()
            strSQLStr = Nothing

        Catch ex As Exception
            oDA.Dispose()
            m_dbset.CloseDB()
            strSQLStr = Nothing
        End Try
        Return dsResult
    End Function

#Region "Save Shipment List"

    ''' <summary>
    ''' Writes the master key row on a connection Save has already opened, inside its transaction.
    ''' New numbers are drawn first: strTxnNo "&lt;NEW&gt;" gets a number from GetSeqByName and
    ''' intRevTxnNo -1 gets one from a second sequence, both stored back into dmastertable. It then
    ''' inserts the key when no row has this number and company, or otherwise updates that row to
    ''' point at the current revision. Only SqlException is caught; other exceptions reach Save.
    ''' </summary>
    Function SaveMaster(ByVal dbset As DBsetting) As Boolean
        Dim Result As Boolean = True
        Dim sql_return As Object
        Dim intRowAffected As Integer
        Dim cmd As SqlClient.SqlCommand
        Dim StrSQLStr As StringBuilder

        Try
            StrSQLStr = New StringBuilder
            cmd = New SqlClient.SqlCommand

            If dmastertable.strTxnNo.Trim = "<NEW>" Then
                dmastertable.strTxnNo = GetSeqByName(dbset.DBConnection, "eStockCard.0300-Shiplist", dmastertable.intCompanyID, Nothing)
                Dim strPrefix, strSuffix As String
                strPrefix = String.Empty

                ' The number is built as [CustomerGenerated + separator] + sequence + [separator +
                ' strPrefix]. With CustomerGenerated "A", txtnoseparator "-", sequence "12" and
                ' YearNumDigitGenerated equal to TwoDigitsNo, the result is "A-12-" followed by
                ' today formatted with DateFormatString; if YearNumDigitGenerated is non-empty but
                ' differs from TwoDigitsNo, strPrefix stays empty and the number ends as "A-12-".
                If YearNumDigitGenerated.Equals(TwoDigitsNo) Then
                    strPrefix = Today.ToString(DateFormatString)
                End If

                strSuffix = String.Empty
                If CustomerGenerated.Trim <> String.Empty Then
                    strSuffix = CustomerGenerated & txtnoseparator
                End If
                strSuffix += dmastertable.strTxnNo
                If YearNumDigitGenerated.Trim <> String.Empty Then
                    strSuffix += txtnoseparator & strPrefix
                End If

                dmastertable.strTxnNo = strSuffix


            End If

            ' Integer.Parse throws FormatException if the sequence value is not numeric; that is
            ' not a SqlException, so it leaves this method and Save returns False.
            If dmastertable.intRevTxnNo = -1 Then
                dmastertable.intRevTxnNo = Integer.Parse(GetSeqByName(dbset.DBConnection, _
                                                        "eStockCard.0300a-Shiplist", _
                                                        dmastertable.intCompanyID, Nothing))
            End If

            cmd.Connection = dbset.DBConnection

            cmd.CommandText = "Select count(*) From T0030_Shiplist_Master_Rel WHERE strTxnNo = '" & strFixString(dmastertable.strTxnNo) & "' and intCompanyID = " & dmastertable.intCompanyID & "  " 'SO Master 
            sql_return = cmd.ExecuteScalar

            ' The existence test is by transaction number and company only, so saving a new
            ' revision of an existing list updates its master row to the new intRevTxnNo instead
            ' of adding a row.
            If CInt(sql_return) = 0 Then  'insert 
                StrSQLStr.Append("insert into T0030_Shiplist_Master_Rel (strTxnNo,intCompanyID,intRevTxnNo) values ")
                StrSQLStr.Append("('" & strFixString(dmastertable.strTxnNo) & "'")
                StrSQLStr.Append("," & dmastertable.intCompanyID & "")
                StrSQLStr.Append("," & dmastertable.intRevTxnNo & ")")
            Else  'update

                StrSQLStr.Append("Update T0030_Shiplist_Master_Rel Set intRevTxnNo =" & dmastertable.intRevTxnNo & "  ")
                StrSQLStr.Append("WHERE strTxnNo = '" & strFixString(dmastertable.strTxnNo) & "' and intCompanyID = " & dmastertable.intCompanyID & " ")
            End If

            cmd.Connection = dbset.DBConnection

            cmd.CommandText = StrSQLStr.ToString

            intRowAffected = cmd.ExecuteNonQuery

            ' An update that matched no rows returns 0, which this check treats as success; only
            ' -1 marks failure.
            If intRowAffected = -1 Then
                Result = False
            Else
                Result = True
            End If

        Catch ex As SqlClient.SqlException
            Result = False
        End Try

        Return Result

    End Function
    ''' <summary>
    ''' Writes the revision header to T0300_Job_MASTER_REL from the first element of the header
    ''' list, and needs SaveMaster to have assigned intRevTxnNo. An existing row with this
    ''' intRevTxnNo is updated through the strCommandCopyTable statement; otherwise a new row is
    ''' inserted with the next intRevisionNo for the transaction number and the status id looked up
    ''' by code. Afterwards the sales rep is added to the company's sales_rep lookup entries when
    ''' missing.
    ''' </summary>
    Function SaveMasterRev(ByVal dbset As DBsetting) As Boolean
        Dim Result As Boolean = True
        Dim sql_return As Object
        Dim intRowAffected As Integer
        Dim cmd As SqlClient.SqlCommand
        Dim StrSQLStr As StringBuilder
        Dim FirstRecord As New SalesShipRevRelTable
        Dim varRevSeq, varStatus As Object


        Try

            StrSQLStr = New StringBuilder
            cmd = New SqlClient.SqlCommand

            If dmastertable.intRevTxnNo = -1 Or aryMasterRevTable.Count = 0 Then
                Result = False
                Exit Try
            End If
            FirstRecord = New SalesShipRevRelTable
            If aryMasterRevTable.Count > 0 Then
                Dim objx As Object = aryMasterRevTable(0)

                ' A Nothing element becomes a default-valued header, strings Nothing and numbers
                ' zero, instead of failing the DirectCast.
                FirstRecord = If(objx Is Nothing, Nothing, DirectCast(objx, SalesShipRevRelTable))
            End If



            cmd.Connection = dbset.DBConnection

            cmd.CommandText = "Select count(*) From T0300_Job_MASTER_REL WHERE intRevTxnNo = " & dmastertable.intRevTxnNo & "  " 'SO Master 
            sql_return = cmd.ExecuteScalar

            If CInt(sql_return) > 0 Then  'update

                ' The statement text lives in strCommandCopyTable, and the named parameters added
                ' below must cover every name it uses. This path supplies no intRevisionNo,
                ' intStatusID, dtTxnDate or strCreator, so the update cannot set those columns
                ' from here.
                cmd.CommandText = "Update " & strCommandCopyTable
                cmd.Parameters.Add("intRevTxnNo", SqlDbType.Int).Value = dmastertable.intRevTxnNo
                cmd.Parameters.Add("strRevisionNo", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strRevisionNo
                cmd.Parameters.Add("strStatusCode", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strStatus
                cmd.Parameters.Add("strModUser", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strModUser
                cmd.Parameters.Add("dtModDate", SqlDbType.DateTime).Value = FirstRecord.dtModDate


                If FirstRecord.bMultipleCust Then
                    cmd.Parameters.Add("bMultipleCust", SqlDbType.Bit).Value = 1
                Else
                    cmd.Parameters.Add("bMultipleCust", SqlDbType.Bit).Value = 0
                End If

                cmd.Parameters.Add("strRemark", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strRemark
                cmd.Parameters.Add("strCustCode", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strCustCode
                cmd.Parameters.Add("strCustName", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strCustName
                cmd.Parameters.Add("strBillTo", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strBillTo

                cmd.Parameters.Add("strContact", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strContact
                cmd.Parameters.Add("strFaxNo", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strFaxNo
                cmd.Parameters.Add("strTelNo", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strTelNo
                cmd.Parameters.Add("strCustPoNo", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strCustPoNo
                cmd.Parameters.Add("strPayTerm", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strPayTerm

                cmd.Parameters.Add("strSalesRep", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strSalesRep
                cmd.Parameters.Add("strCurrencyCode", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strCurrency
                cmd.Parameters.Add("strShipTo", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strShipTo
                cmd.Parameters.Add("Priority", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.Priority                 'R5
                cmd.Parameters.Add("Ship_By", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.Ship_By                 'R5

                cmd.Parameters.Add("bShipToSame", SqlDbType.Bit).Value = FirstRecord.bShipToSame
                cmd.Parameters.Add("intCompanyID", SqlDbType.Int).Value = FirstRecord.intCompanyID
                cmd.Parameters.Add("strReserveCol1", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strReserveCol1

                cmd.Parameters.Add("strReserveCol2", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strReserveCol2

                cmd.Parameters.Add("strReserveCol3", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strReserveCol3

                cmd.Parameters.Add("strReserveCol4", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strReserveCol4

                cmd.Parameters.Add("strReserveCol5", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strReserveCol5
                'R5
                cmd.Parameters.Add("strReserveCol6", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strReserveCol6
                cmd.Parameters.Add("strReserveCol7", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strReserveCol7
                cmd.Parameters.Add("strReserveCol8", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strReserveCol8

                ' Unset dates equal the default Date (midnight, 1/1/0001) and are sent as NULL;
                ' the SQL Server datetime type cannot store years before 1753, so sending the
                ' default value would fail.
                If FirstRecord.dtReserveCol9 = CDate("#12:00:00 AM#") Then  'R5
                    cmd.Parameters.Add("dtReserveCol9", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("dtReserveCol9", SqlDbType.DateTime).Value = FirstRecord.dtReserveCol9
                End If
                If FirstRecord.dtReserveCol10 = CDate("#12:00:00 AM#") Then
                    cmd.Parameters.Add("dtReserveCol10", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("dtReserveCol10", SqlDbType.DateTime).Value = FirstRecord.dtReserveCol10
                End If

                ' The doubles are sent as Float even when unset, so they arrive as 0 rather than
                ' NULL.
                cmd.Parameters.Add("dblReserveCol11", SqlDbType.Float).Value = FirstRecord.dblReservecol11
                cmd.Parameters.Add("dblReserveCol12", SqlDbType.Float).Value = FirstRecord.dblReservecol12
                cmd.Parameters.Add("dblReserveCol13", SqlDbType.Float).Value = FirstRecord.dblReservecol13
                cmd.Parameters.Add("dblReserveCol14", SqlDbType.Float).Value = FirstRecord.dblReservecol14
                cmd.Parameters.Add("strReserveCol15", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strReserveCol15

                intRowAffected = cmd.ExecuteNonQuery

                If intRowAffected = -1 Then
                    Result = False
                End If

            Else 'save
                ' Column names differ from the structure fields: strCustCode goes to
                ' strCustomerCode, strBillTo to strTo, strPayTerm to strTermOfPayment, strSalesRep
                ' to strSalesPerson and strCurrency to strCurrency through @strCurrencyCode, so a
                ' new field needs both a column here and a matching parameter name.
                StrSQLStr.Append("Insert into T0300_Job_MASTER_REL (intRevisionNo,intRevTxnNo,strRevisionNo,intStatusID,dtTxnDate,strCreator,strModUser,dtModDate,bMultipleCust,")
                StrSQLStr.Append("strCustomerCode,strCustomerName,strTo,strContact,strFax,strTel,strCustPONo,strTermOfPayment,strSalesPerson,Priority,strCurrency,strShipTo,Ship_By,")
                StrSQLStr.Append("bShipToSame,intCompanyID,strReserveCol1,strReserveCol2,strReserveCol3,strReserveCol4,strReserveCol5,strReserveCol6,strReserveCol7,strReserveCol8,")
                StrSQLStr.Append("dtReserveCol9,dtReserveCol10,dblReservecol11,dblReservecol12,dblReservecol13,dblReservecol14,strReserveCol15,strRemark) ")
                StrSQLStr.Append("Values(@intRevisionNo,@intRevTxnNo,@strRevisionNo,@intStatusID,@dtTxnDate,@strCreator,@strModUser,@dtModDate,@bMultipleCust,")
                StrSQLStr.Append("@strCustCode,@strCustName,@strBillTo,@strContact,@strFaxNo,@strTelNo,@strCustPoNo,@strPayTerm,@strSalesRep,@Priority,@strCurrencyCode,@strShipTo,@Ship_By,")
                StrSQLStr.Append("@bShipToSame,@intCompanyID,@strReserveCol1,@strReserveCol2,@strReserveCol3,@strReserveCol4,@strReserveCol5,@strReserveCol6,@strReserveCol7,@strReserveCol8,")
                StrSQLStr.Append("@dtReserveCol9,@dtReserveCol10,@dblReserveCol11,@dblReserveCol12,@dblReserveCol13,@dblReserveCol14,@strReserveCol15,@strRemark)")

                ' The revision number is one more than the highest intRevisionNo among other
                ' revisions of the same transaction number, and isnull makes the first revision 1:
                ' existing revisions 1 and 2 give 3, none gives 1.
                cmd.CommandText = "Select isnull(max(intRevisionNo), 0) + 1 From T0300_Job_MASTER_REL Where strTxnNo = N'" & strFixString(dmastertable.strTxnNo) & "' And intRevTxnNo <> " & dmastertable.intRevTxnNo & " "
                varRevSeq = cmd.ExecuteScalar
                If Convert.IsDBNull(varRevSeq) Then
                    Result = False
                    Exit Try
                End If

                ' The status code must exist in T0009_LookupCode_Detail under type 'status'; a
                ' DBNull result stops the save with False, which makes Save roll back.
                cmd.CommandText = "Select intLookupID From T0009_LookupCode_Detail Where strLookupType = N'status' And strLookupCode = N'" & strFixString(FirstRecord.strStatus) & "' "
                varStatus = cmd.ExecuteScalar
                If Convert.IsDBNull(varStatus) Then
                    Result = False
                    Exit Try
                End If

                ' The same command object is reused; its parameter collection is still empty at
                ' this point because the two lookups above used literal SQL.
                cmd.CommandText = StrSQLStr.ToString
                cmd.Parameters.Add("intRevisionNo", SqlDbType.Int).Value = CInt(varRevSeq)
                cmd.Parameters.Add("intRevTxnNo", SqlDbType.Int).Value = dmastertable.intRevTxnNo
                cmd.Parameters.Add("strRevisionNo", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strRevisionNo
                cmd.Parameters.Add("intStatusID", SqlDbType.Int).Value = CInt(varStatus)
                cmd.Parameters.Add("dtTxnDate", SqlDbType.DateTime).Value = FirstRecord.dtTxnDate
                cmd.Parameters.Add("strCreator", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strCreator
                cmd.Parameters.Add("strModUser", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strModUser
                cmd.Parameters.Add("dtModDate", SqlDbType.DateTime).Value = FirstRecord.dtModDate

                If FirstRecord.bMultipleCust Then
                    cmd.Parameters.Add("bMultipleCust", SqlDbType.Bit).Value = 1
                Else
                    cmd.Parameters.Add("bMultipleCust", SqlDbType.Bit).Value = 0
                End If

                cmd.Parameters.Add("strCustCode", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strCustCode
                cmd.Parameters.Add("strCustName", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strCustName
                cmd.Parameters.Add("strBillTo", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strBillTo
                cmd.Parameters.Add("strContact", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strContact
                cmd.Parameters.Add("strFaxNo", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strFaxNo
                cmd.Parameters.Add("strTelNo", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strTelNo
                cmd.Parameters.Add("strCustPoNo", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strCustPoNo
                cmd.Parameters.Add("strPayTerm", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strPayTerm
                cmd.Parameters.Add("strSalesRep", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strSalesRep
                cmd.Parameters.Add("Priority", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.Priority                 'R5
                cmd.Parameters.Add("strCurrencyCode", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strCurrency
                cmd.Parameters.Add("strShipTo", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strShipTo
                cmd.Parameters.Add("Ship_By", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.Ship_By                 'R5
                cmd.Parameters.Add("bShipToSame", SqlDbType.Bit).Value = FirstRecord.bShipToSame
                cmd.Parameters.Add("intCompanyID", SqlDbType.Int).Value = FirstRecord.intCompanyID
                cmd.Parameters.Add("strReserveCol1", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strReserveCol1
                cmd.Parameters.Add("strReserveCol2", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strReserveCol2
                cmd.Parameters.Add("strReserveCol3", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strReserveCol3
                cmd.Parameters.Add("strReserveCol4", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strReserveCol4
                cmd.Parameters.Add("strReserveCol5", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strReserveCol5
                'R5
                cmd.Parameters.Add("strReserveCol6", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strReserveCol6
                cmd.Parameters.Add("strReserveCol7", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strReserveCol7
                cmd.Parameters.Add("strReserveCol8", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strReserveCol8

                If FirstRecord.dtReserveCol9 = CDate("#12:00:00 AM#") Then  'R5
                    cmd.Parameters.Add("dtReserveCol9", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("dtReserveCol9", SqlDbType.DateTime).Value = FirstRecord.dtReserveCol9
                End If
                If FirstRecord.dtReserveCol10 = CDate("#12:00:00 AM#") Then
                    cmd.Parameters.Add("dtReserveCol10", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("dtReserveCol10", SqlDbType.DateTime).Value = FirstRecord.dtReserveCol10
                End If

                cmd.Parameters.Add("dblReserveCol11", SqlDbType.Float).Value = FirstRecord.dblReservecol11
                cmd.Parameters.Add("dblReserveCol12", SqlDbType.Float).Value = FirstRecord.dblReservecol12
                cmd.Parameters.Add("dblReserveCol13", SqlDbType.Float).Value = FirstRecord.dblReservecol13
                cmd.Parameters.Add("dblReserveCol14", SqlDbType.Float).Value = FirstRecord.dblReservecol14
                cmd.Parameters.Add("strReserveCol15", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strReserveCol15
                cmd.Parameters.Add("strRemark", SqlDbType.NVarChar, FieldLimit).Value = FirstRecord.strRemark

                intRowAffected = cmd.ExecuteNonQuery

                If intRowAffected = -1 Then
                    Result = False
                End If

            End If

            ' Both branches added strSalesRep and intCompanyID parameters, so the lookup below can
            ' set them by name. A Nothing strSalesRep makes .ToString throw
            ' NullReferenceException, which this method's SqlException handler does not catch, so
            ' Save's handler returns False.
            If FirstRecord.strSalesRep.ToString.Trim <> String.Empty Then
                cmd.CommandText = "select count(*) from T0009_LookupCode_Detail where strLookupType = N'sales_rep' and strLookupCode = @strSalesRep and intCompanyID = @intCompanyID"
                cmd.Parameters("strSalesRep").Value = FirstRecord.strSalesRep
                cmd.Parameters("intCompanyID").Value = FirstRecord.intCompanyID
                sql_return = cmd.ExecuteScalar()
                ' When the company has no sales_rep entry with this code, one is inserted using
                ' the rep as both code and display text, committed together with the rest of the
                ' shipping list.
                If CInt(sql_return) = 0 Then
                    cmd.CommandText = "Insert into T0009_LookupCode_Detail (strLookupType,strLookupCode,strLookupCode_Text,intCompanyID) values(N'sales_rep',@strSalesRep,@strSalesRep,@intCompanyID)"
                    cmd.Parameters("strSalesRep").Value = FirstRecord.strSalesRep
                    cmd.Parameters("intCompanyID").Value = FirstRecord.intCompanyID
                    intRowAffected = cmd.ExecuteNonQuery
                    If intRowAffected = -1 Then
                        Result = False
                    End If

                End If
            End If


        Catch ex As SqlClient.SqlException
            Result = False
            ' MsgBox is modal, so the message appears while the transaction is still open and Save
            ' rolls back only after the user closes it.
            MsgBox(ex.Message)
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' Replaces the detail rows of the current revision: it deletes every T0030_Shiplist_DETAIL_REL
    ''' row whose intSORevTxnNo equals the master revision, then inserts one row per list element
    ''' with a single parameterised command. An unassigned revision or an empty list returns False,
    ''' so Save rolls back whenever no detail rows were added.
    ''' </summary>
    Function SaveRevRelDetail(ByVal dbset As DBsetting) As Boolean
        Dim Result As Boolean = True
        Dim cmd As SqlClient.SqlCommand
        Dim StrSQLStr As StringBuilder


        Try

            StrSQLStr = New StringBuilder

            cmd = New SqlClient.SqlCommand


            If dmastertable.intRevTxnNo = -1 Or aryRevDetailTable.Count = 0 Then
                Result = False
                Exit Try
            End If

            If aryRevDetailTable.Count = 0 Then
                Result = False
                Exit Try
            End If

            cmd.Connection = dbset.DBConnection

            ' Deleting first lets a re-save of the same revision replace its lines instead of
            ' duplicating them; because this runs inside Save's transaction, a later failure
            ' brings the deleted rows back.
            cmd.CommandText = "delete from T0030_Shiplist_DETAIL_REL WHERE intSORevTxnNo = " & dmastertable.intRevTxnNo
            cmd.ExecuteNonQuery()
            ' Parameters are declared once before the loop and only their values change per row;
            ' every value set here is overwritten for each row.
            cmd.Parameters.Add("intStrInfoKey", SqlDbType.Int)
            cmd.Parameters.Add("intSORevTxnNo", SqlDbType.Int)
            cmd.Parameters.Add("strUserCol1", SqlDbType.DateTime).Value = DBNull.Value
            cmd.Parameters.Add("strColDTInfo1", SqlDbType.NVarChar, fieldlimit).Value = DBNull.Value 'R5
            cmd.Parameters.Add("MoreDesc", SqlDbType.NText).Value = DBNull.Value
            cmd.Parameters.Add("strUserCol3", SqlDbType.NVarChar, fieldlimit).Value = String.Empty 'R5
            cmd.Parameters.Add("strUserCol4", SqlDbType.NVarChar, fieldlimit).Value = String.Empty 'R5
            cmd.Parameters.Add("bInfoCol5", SqlDbType.Bit)
            cmd.Parameters.Add("strUserCol6", SqlDbType.NVarChar, fieldlimit)
            'R5
            cmd.Parameters.Add("strUserCol7", SqlDbType.NVarChar, fieldlimit).Value = String.Empty
            cmd.Parameters.Add("strUserCol8", SqlDbType.NVarChar, fieldlimit).Value = String.Empty
            cmd.Parameters.Add("strUserCol9", SqlDbType.NVarChar, fieldlimit).Value = String.Empty
            cmd.Parameters.Add("dblUserCol10", SqlDbType.Float)
            cmd.Parameters.Add("dblUserCol11", SqlDbType.Float)
            cmd.Parameters.Add("strUserCol12", SqlDbType.NVarChar, fieldlimit)
            cmd.Parameters.Add("strUserCol13", SqlDbType.NVarChar, fieldlimit)
            cmd.Parameters.Add("strUserCol14", SqlDbType.NVarChar, fieldlimit)
            cmd.Parameters.Add("intCompanyID", SqlDbType.Int)
            Dim i As Integer

            For Each objDetailRow As SalesShipRevRelDetailTable In aryRevDetailTable
                cmd.CommandText = "insert into T0030_Shiplist_DETAIL_REL ( intStrInfoKey ,intSORevTxnNo ,strUserCol1 ," & _
                                    "strColDTInfo1,MoreDesc,strUserCol3,strUserCol4,bInfoCol5 ,strUserCol6, " & _
                                    "strUserCol7,strUserCol8,strUserCol9,dblUserCol10,dblUserCol11,strUserCol12,strUserCol13,strUserCol14,intCompanyID) " & _
                                    "values(@intStrInfoKey,@intSORevTxnNo,@strUserCol1," & _
                                    "@strColDTInfo1,@MoreDesc,@strUserCol3,@strUserCol4,@bInfoCol5,@strUserCol6," & _
                                    "@strUserCol7,@strUserCol8,@strUserCol9,@dblUserCol10,@dblUserCol11,@strUserCol12,@strUserCol13,@strUserCol14,@intCompanyID)"

                ' The revision and company written come from dmastertable, so every line lands
                ' under the master being saved.
                CType(cmd.Parameters("intStrInfoKey"), SqlClient.SqlParameter).Value = objDetailRow.intIdx
                CType(cmd.Parameters("intSORevTxnNo"), SqlClient.SqlParameter).Value = dmastertable.intRevTxnNo

                ' An unset shipped date is stored as NULL rather than the default Date, which a
                ' datetime column could not hold.
                If objDetailRow.dtShippedDate <> CDate("#12:00:00 AM#") Then  'R5
                    CType(cmd.Parameters("strUserCol1"), SqlClient.SqlParameter).Value = objDetailRow.dtShippedDate
                Else
                    CType(cmd.Parameters("strUserCol1"), SqlClient.SqlParameter).Value = DBNull.Value
                End If

                ' The remaining fields map as follows: driver name to strUserCol6, reference no to
                ' strUserCol7, truck name to strUserCol8, driver id to strUserCol9, the two
                ' doubles to dblUserCol10 and dblUserCol11, and reserve strings 3 to 5 to
                ' strUserCol12 to strUserCol14.
                CType(cmd.Parameters("strColDTInfo1"), SqlClient.SqlParameter).Value = objDetailRow.strPackageNo

                CType(cmd.Parameters("strUserCol3"), SqlClient.SqlParameter).Value = objDetailRow.strShipMethod
                CType(cmd.Parameters("strUserCol4"), SqlClient.SqlParameter).Value = objDetailRow.strTrackingNo

                If objDetailRow.bShip Then
                    CType(cmd.Parameters("bInfoCol5"), SqlClient.SqlParameter).Value = 1
                Else
                    CType(cmd.Parameters("bInfoCol5"), SqlClient.SqlParameter).Value = 0
                End If

                CType(cmd.Parameters("strUserCol6"), SqlClient.SqlParameter).Value = objDetailRow.strDriverName

                CType(cmd.Parameters("strUserCol8"), SqlClient.SqlParameter).Value = objDetailRow.strTruckName
                CType(cmd.Parameters("strUserCol9"), SqlClient.SqlParameter).Value = objDetailRow.strDriverID

                CType(cmd.Parameters("dblUserCol10"), SqlClient.SqlParameter).Value = objDetailRow.dblReserveCol1   'R5
                CType(cmd.Parameters("dblUserCol11"), SqlClient.SqlParameter).Value = objDetailRow.dblReserveCol2   'R5

                CType(cmd.Parameters("strUserCol12"), SqlClient.SqlParameter).Value = objDetailRow.strReserveCol3   'R5
                CType(cmd.Parameters("strUserCol13"), SqlClient.SqlParameter).Value = objDetailRow.strReserveCol4   'R5
                CType(cmd.Parameters("strUserCol14"), SqlClient.SqlParameter).Value = objDetailRow.strReserveCol5   'R5

                CType(cmd.Parameters("strUserCol7"), SqlClient.SqlParameter).Value = objDetailRow.strRefNo

                CType(cmd.Parameters("intCompanyID"), SqlClient.SqlParameter).Value = dmastertable.intCompanyID   'R5

                CType(cmd.Parameters("MoreDesc"), SqlClient.SqlParameter).Value = objDetailRow.MoreDesc

                i = cmd.ExecuteNonQuery
                ' Returning here leaves the rows already inserted in place until Save issues the
                ' rollback.
                If i = -1 Then
                    Result = False
                    Return Result
                End If
            Next

        Catch ex As SqlClient.SqlException
            Result = False
            MsgBox(ex.Message)
        End Try

        Return Result

    End Function

#Region "--- Save Sales Module Relations"

    ''' <summary>
    ''' Records in the sales relation table that the source document was converted into this
    ''' shipping list. It acts only when the conversion is not yet done, FromRevNo is not -1 and
    ''' FromTxnNo is not "&lt;NEW&gt;"; otherwise it returns True without touching the database. The
    ''' matching relation row is keyed on the SO number, the From* values and the company, and its
    ''' To* columns receive this list's number, revision and target type along with the modifying
    ''' user.
    ''' </summary>
    Public Function SaveSalesRelations(ByVal dbset As DBsetting) As Boolean
        Dim Result As Boolean = True

        Try
            Dim cmd As New SqlClient.SqlCommand


            If Not SalesConvertToInfo.AlreadyConvert AndAlso SalesConvertToInfo.FromRevNo <> -1 AndAlso SalesConvertToInfo.FromTxnNo <> "<NEW>" Then
                ' Table and column names come from the sta_* constants and are concatenated into
                ' the text, so only the values travel as parameters.
                cmd.CommandText = "Update " & sta_CommandRelTable & " set " & sta_TableCol_ToTxnNo & _
                                    " = @ToTxnNo, " & sta_TableCol_ToRevNo & " = @ToRevNo, " & sta_TableCol_ToType & _
                                    " = @ToType, strModUser = @ModUser where strSONo = @ToTxnNoKey and " & _
                                    sta_TableCol_FromTxnNo & " = @FromTxnNoKey and " & sta_TableCol_FromRevNo & " = @FromRevNoKey and " & _
                                    sta_TableCol_FromType & " = @FromTypeKey and " & sta_TableCol_CompanyID & " = @CompanyIDKey "
                cmd.Connection = dbset.DBConnection

                cmd.Parameters.Clear()
                cmd.Parameters.Add("ToTxnNoKey", SqlDbType.NVarChar, FieldLimit).Value = SalesConvertToInfo.StrSONO
                cmd.Parameters.Add("FromTxnNoKey", SqlDbType.NVarChar, FieldLimit).Value = SalesConvertToInfo.FromTxnNo
                cmd.Parameters.Add("FromRevNoKey", SqlDbType.Int).Value = SalesConvertToInfo.FromRevNo
                cmd.Parameters.Add("FromTypeKey", SqlDbType.NVarChar, FieldLimit).Value = SalesConvertToInfo.FromType
                cmd.Parameters.Add("ToTxnNo", SqlDbType.NVarChar, FieldLimit).Value = dmastertable.strTxnNo
                cmd.Parameters.Add("ToRevNo", SqlDbType.Int).Value = dmastertable.intRevTxnNo
                cmd.Parameters.Add("ToType", SqlDbType.NVarChar, FieldLimit).Value = SalesConvertToInfo.ToType
                cmd.Parameters.Add("ModUser", SqlDbType.NVarChar, FieldLimit).Value = dbUser.UserID
                cmd.Parameters.Add("CompanyIDKey", SqlDbType.Int).Value = dmastertable.intCompanyID

                Dim intRowAffected As Integer = cmd.ExecuteNonQuery

                If intRowAffected = -1 Then
                    Result = False
                    Return Result
                End If

                ' Marking the info as converted in memory keeps a repeated Save from relinking;
                ' the flag is set before Save commits.
                SalesConvertToInfo.AlreadyConvert = True
                SalesConvertToInfo.ToType = FromConvertToInfo.ToType
                SalesConvertToInfo.ToTxnNo = dmastertable.strTxnNo
                SalesConvertToInfo.ToRevNo = dmastertable.intRevTxnNo

                Result = True
            End If

        Catch ex As SqlClient.SqlException
            Result = False
            MsgBox(ex.Message)
        End Try

        Return Result

    End Function

#End Region

    ''' <summary>
    ''' Runs any SQL text on the caller's DBsetting and returns the first column of the first row.
    ''' It does not open the connection, so the caller must; a SqlException shows a message box and
    ''' the method returns Nothing.
    ''' </summary>
    Public Function ExecuteScalar(ByRef dbset As DBsetting, ByVal sqlstring As String) As Object

        Dim aa As Object = Nothing

        Try
            Dim cmd As New SqlClient.SqlCommand
            cmd.Connection = dbset.DBConnection
            cmd.CommandText = sqlstring
            aa = cmd.ExecuteScalar


        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try

        Return aa
    End Function


    ''' <summary>
    ''' Links newly added attachment files to the saved revision. With no table or no rows it
    ''' succeeds without touching the database. For each non-deleted row whose RevTxnNo holds the
    ''' text "Actual", it sets intTxnID in T0950_SYS_USER_FILE_MAP to the master's revision for that
    ''' file id and the module in column 0.
    ''' </summary>
    Public Function SaveAttachment(ByVal dbset As DBsetting) As Boolean
        Dim Result As Boolean = True

        Try
            If dtAttachmentTable Is Nothing Then
                Result = True
                Exit Try
            End If

            If dtAttachmentTable.Rows.Count = 0 Then
                Result = True
                Exit Try
            End If


            Dim cmd As New SqlClient.SqlCommand
            For Each dRow As DataRow In dtAttachmentTable.Rows
                If dRow.RowState = DataRowState.Deleted Then
                    Continue For
                End If

                If dRow("RevTxnNo").ToString.Equals("Actual") = True Then
                    cmd.Connection = dbset.DBConnection
                    cmd.CommandText = "Update T0950_SYS_USER_FILE_MAP " & _
                                        "Set intTxnID = @RevNo " & _
                                        " Where intFileID = @FileID And strModule = @Module"


                    cmd.Parameters.Clear()

                    ' intFileID goes through ToString and CType to Long; a non-numeric value
                    ' throws InvalidCastException, which is not a SqlException and so reaches Save
                    ' as a failure.
                    cmd.Parameters.Add("FileID", SqlDbType.BigInt).Value = CType(dRow("intFileID").ToString, Long)
                    ' MasterRow.intRevTxnNo already holds the revision SaveMaster assigned, since
                    ' Save runs this step after SaveMaster.
                    cmd.Parameters.Add("RevNo", SqlDbType.Int).Value = MasterRow.intRevTxnNo
                    cmd.Parameters.Add("ModUser", SqlDbType.NVarChar, fieldlimit).Value = dbUser.UserID
                    cmd.Parameters.Add("Module", SqlDbType.NVarChar, fieldlimit).Value = dRow(0).ToString
                    cmd.Parameters.Add("FileName", SqlDbType.NVarChar, fieldlimit).Value = dRow(1).ToString

                    Dim intRowAffected As Integer = cmd.ExecuteNonQuery
                    If intRowAffected = -1 Then
                        Result = False
                        Exit Try
                    End If

                    ' Overwriting RevTxnNo with the revision means a later Save no longer matches
                    ' "Actual" and does not relink the same file.
                    dRow("RevTxnNo") = MasterRow.intRevTxnNo

                End If
            Next
        Catch ex As SqlClient.SqlException
            Result = False
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Deletes the file map row for the attachment id. It opens and closes its own connection
    ''' rather than running as a step of Save, and Finally closes the connection on every path.
    ''' </summary>
    Public Function RemoveTxnAttachment(ByVal _AttachInfo As RemoveAttachmentInfo) As Boolean
        Dim Result As Boolean = True
        Try
            Dim cmd As New SqlClient.SqlCommand
            cmd.CommandText = "Delete from T0950_SYS_USER_FILE_MAP Where intFileID= " & _AttachInfo.intAttachID & ""
            m_dbset.OpenDB()
            cmd.Connection = m_dbset.DBConnection

            Dim intRowAffected As Integer = cmd.ExecuteNonQuery
            If intRowAffected = -1 Then
                Result = False
            End If
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
            Result = False
        Finally
            m_dbset.CloseDB()
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Saves the whole shipping list as one T-SQL transaction on m_dbset's connection. The order is
    ''' fixed: SaveMaster assigns strTxnNo and intRevTxnNo, which SaveMasterRev, SaveRevRelDetail,
    ''' SaveAttachment and SaveSalesRelations then use. A step returning False triggers ROLLBACK
    ''' TRAN and returns False; an exception sets False and Finally closes the connection.
    ''' dmastertable keeps numbers SaveMaster generated even after a rollback, so a retry reuses
    ''' them instead of drawing new ones.
    ''' </summary>
    Function Save() As Boolean
        Dim cmd As SqlClient.SqlCommand
        Dim Result As Boolean = True
        Dim StrSQLStr As StringBuilder


        StrSQLStr = New StringBuilder

        ' A master with company 0 is refused before any connection is opened.
        If dmastertable.intCompanyID = 0 Then
            Return False
        End If

        cmd = New SqlClient.SqlCommand


        Try
            m_dbset.OpenDB()
            cmd.Connection = m_dbset.DBConnection

            ' Plain "Begin Tran" text starts a server-side transaction on the open connection; the
            ' step methods share this connection, so their statements fall inside it without a
            ' SqlTransaction object.
            cmd.CommandText = "Begin Tran"
            cmd.ExecuteNonQuery()

            If Not SaveMaster(m_dbset) Then
                cmd.CommandText = "Rollback Tran"
                cmd.ExecuteNonQuery()
                m_dbset.CloseDB() : Result = False : Return Result
            End If

            If Not SaveMasterRev(m_dbset) Then
                cmd.CommandText = "Rollback Tran"
                cmd.ExecuteNonQuery()
                m_dbset.CloseDB() : Result = False : Return Result
            End If

            If Not SaveRevRelDetail(m_dbset) Then
                cmd.CommandText = "Rollback Tran"
                cmd.ExecuteNonQuery()
                m_dbset.CloseDB() : Result = False : Return Result
            End If

            If Not SaveAttachment(m_dbset) Then
                cmd.CommandText = "Rollback Tran"
                cmd.ExecuteNonQuery()
                m_dbset.CloseDB() : Result = False : Return Result
            End If

            If Not SaveSalesRelations(m_dbset) Then
                cmd.CommandText = "Rollback Tran"
                cmd.ExecuteNonQuery()
                m_dbset.CloseDB() : Result = False : Return Result
            End If

            ' Commit is reached only when all five steps returned True.
            cmd.CommandText = "Commit Tran"
            cmd.ExecuteNonQuery()
            m_dbset.CloseDB() : Result = True

        Catch ex As Exception
            Result = False
        Finally
            m_dbset.CloseDB()
        End Try

        Return Result

    End Function

    ''' <summary>
    ''' Marks a shipping list revision as VOID. For "SHIPLIST" one batch opens a transaction and
    ''' sets the status of every T0030_SHIPLIST_MASTER_REL row with this revision transaction
    ''' number, and a separate command then sends CommitTran. Any other strType leaves the text
    ''' empty, ExecuteNonQuery throws, and the Catch leaves Result False.
    ''' </summary>
    Function VoidTxn(ByVal _voidInfo As VoidInfo) As Boolean
        Dim Result As Boolean
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim StrSQLStr As StringBuilder = Nothing

        Result = False
        Try
            cmd = New SqlClient.SqlCommand
            StrSQLStr = New StringBuilder
            Select Case _voidInfo.strType
                Case "SHIPLIST"
                    ' the transaction the COMMIT below ends
                    StrSQLStr.Append("BEGIN TRAN ")
                    StrSQLStr.Append("Update T0030_SHIPLIST_MASTER_REL ")
                    StrSQLStr.Append("Set  strStatusCode = 'VOID'  ")
                    StrSQLStr.Append("Where intRevTxnNo = " & _voidInfo.intRevTxnNo & " ")

            End Select

            m_dbset.OpenDB()
            cmd.Connection = m_dbset.DBConnection
            cmd.CommandText = StrSQLStr.ToString
            Dim intRowAffected As Integer = cmd.ExecuteNonQuery

            If intRowAffected = -1 Then
                cmd.CommandText = RollBackTran
                cmd.ExecuteNonQuery()
            End If

            cmd.CommandText = CommitTran
            cmd.ExecuteNonQuery()
            Result = True

        Catch ex As Exception
            cmd.Dispose()
            StrSQLStr = Nothing
        Finally
            m_dbset.CloseDB()
        End Try
        Return Result
    End Function


    ''' <summary>
    ''' Sets the status to CONFIRMED for rows with the given revision transaction number, using
    ''' m_dbset's connection as it is; the caller must have opened it, as ConfirmTxn does before
    ''' starting its transaction. The ConfirmInfo is taken ByRef but not changed.
    ''' </summary>
    Function UpdateShipListTxnTable(ByRef _ConfirmInfo As ConfirmInfo) As Boolean
        Dim Result As Boolean = True
        Dim intRowAffected As Integer
        Dim cmd As SqlClient.SqlCommand
        Dim StrSQLStr As StringBuilder

        Try
            cmd = New SqlClient.SqlCommand
            cmd.Connection = m_dbset.DBConnection
            StrSQLStr = New StringBuilder
            StrSQLStr.Append("Update T0030_SHIPLIST_MASTER_REL ")
            StrSQLStr.Append("Set strStatusCode = 'CONFIRMED' ")
            StrSQLStr.Append("Where intRevTxnNo = " & _ConfirmInfo.intRevTxnNo & " ")

            cmd.CommandText = StrSQLStr.ToString
            intRowAffected = cmd.ExecuteNonQuery

            If intRowAffected = -1 Then
                Result = False
            End If

        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
            Result = False
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Confirms a shipping list revision inside a T-SQL transaction: for "SHIPLIST" it opens the
    ''' connection, begins, runs UpdateShipListTxnTable and commits, rolling back and returning
    ''' False if the update reports failure. Finally closes the connection on every path, including
    ''' the early Return. Any other strType returns False without opening a connection.
    ''' </summary>
    Function ConfirmTxn(ByVal _ConfirmInfo As ConfirmInfo) As Boolean
        Dim Result As Boolean
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim StrSQLStr As StringBuilder = Nothing

        Result = False
        Try
            cmd = New SqlClient.SqlCommand
            StrSQLStr = New StringBuilder

            Select Case _ConfirmInfo.strType
                Case "SHIPLIST"

                    m_dbset.OpenDB()

                    cmd.Connection = m_dbset.DBConnection
                    cmd.CommandText = "Begin Tran"
                    cmd.ExecuteNonQuery()

                    If UpdateShipListTxnTable(_ConfirmInfo) = False Then
                        cmd.CommandText = "Rollback Tran"
                        cmd.ExecuteNonQuery()
                        Return False
                    End If
                    cmd.CommandText = CommitTran 'R5
                    cmd.ExecuteNonQuery()
                    Result = True
            End Select
        Catch ex As Exception
            cmd.Dispose()
            StrSQLStr = Nothing
        Finally
            m_dbset.CloseDB()
        End Try
        Return Result
    End Function

#End Region

End Class

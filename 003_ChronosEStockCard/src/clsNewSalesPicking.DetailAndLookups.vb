' Reads picking-related headers from the database for search screens and lookups. Each of the
' three instance search methods turns a SearchSalesPickingCriteria into a WHERE tail. It appends
' that tail to a fixed join of one header table (SHIPPING, PACK_LIST or PICKING) with
' CUSTOMER_ADDR, then fills one DataSet through m_DBSetting, opening the connection just before
' the fill and closing it afterwards. Comma lists of document numbers become one SQL parameter per
' item via AddInListParameters, while the other text criteria are escaped with FixSQLString and
' written inline. The shared lookups take their DBsetting from the caller and rethrow errors,
' while the search methods swallow them.
#Region "Imports"

Imports System.Data.SqlClient
Imports System.Text

#End Region

Partial Public Class clsNewSalesPicking

    ''' <summary>
    ''' Connection holder for the three instance search methods; each opens it right before its fill
    ''' and closes it on both the success path and in its Catch block, so no connection is left open
    ''' between calls.
    ''' </summary>
    Private m_DBSetting As DBsetting

    ''' <summary>
    ''' Search over shipping headers. On any exception the DataSet already created is returned as it
    ''' stands, empty or partly filled, instead of the error, so a failure looks like an empty
    ''' result to the caller; only a failure before the DataSet is created leaves Nothing.
    ''' </summary>
    Public Function GetSalesPickingDetailByShipping(ByVal company_id As Integer, SearchSalesPickingCriteria As clsNewSalesPicking.SearchSalesPickingCriteria) As DataSet

        Dim da As SqlDataAdapter = Nothing
        GetSalesPickingDetailByShipping = Nothing
        Dim sb As StringBuilder = Nothing

        Try

            da = New SqlDataAdapter
            da.SelectCommand = New SqlClient.SqlCommand
            GetSalesPickingDetailByShipping = New DataSet
            sb = New StringBuilder

            '========== Start search criteria ==========
            Dim strSearchCriteria As String = String.Empty
            ' strShippingNoList is a comma list and each number becomes its own parameter, so
            ' "S1,S2" gives A.SHIPPING_NO in (@SHIPPING_NO0, @SHIPPING_NO1).
            If SearchSalesPickingCriteria.strShippingNoList.Trim <> String.Empty Then
                strSearchCriteria = strSearchCriteria + " and A.SHIPPING_NO in (" + AddInListParameters(da.SelectCommand, SearchSalesPickingCriteria.strShippingNoList, "SHIPPING_NO") + ") "
            End If

            If SearchSalesPickingCriteria.strCustomer.Trim <> String.Empty Then
                ' Text criteria are prefix matches because the escaped value is followed by %, so
                ' "ACME" matches "ACME Ltd" but not "The ACME". strCustomer is matched against the
                ' first address line, while CustomerName below is matched against CUSTOMER_CODE.
                strSearchCriteria = strSearchCriteria + " AND B.ADDRESS1 LIKE '" + FixSQLString(SearchSalesPickingCriteria.strCustomer) + "%' "
            End If

            If SearchSalesPickingCriteria.strSoNo.Trim <> String.Empty Then
                strSearchCriteria = strSearchCriteria + " AND A.SO_NO LIKE '" + FixSQLString(SearchSalesPickingCriteria.strSoNo) + "%' "
            End If

            If SearchSalesPickingCriteria.strStatus.Trim <> String.Empty Then
                ' Status is an exact match, not a prefix match.
                strSearchCriteria = strSearchCriteria + " and A.STATUS = '" + FixSQLString(SearchSalesPickingCriteria.strStatus) + "' "
            End If

            If SearchSalesPickingCriteria.CustomerName.Trim <> String.Empty Then
                strSearchCriteria = strSearchCriteria + " AND A.CUSTOMER_CODE LIKE '" + FixSQLString(SearchSalesPickingCriteria.CustomerName) + "%' "
            End If

            If SearchSalesPickingCriteria.CreatorUser.Trim <> String.Empty Then
                strSearchCriteria = strSearchCriteria + " AND A.CREATE_USER LIKE '" + FixSQLString(SearchSalesPickingCriteria.CreatorUser) + "%' "
            End If

            If SearchSalesPickingCriteria.ModUser.Trim <> String.Empty Then
                strSearchCriteria = strSearchCriteria + " AND A.MOD_USER LIKE '" + FixSQLString(SearchSalesPickingCriteria.ModUser) + "%' "
            End If

            If SearchSalesPickingCriteria.SalesPerson.Trim <> String.Empty Then
                strSearchCriteria = strSearchCriteria + " AND A.SALES_USR_ID LIKE '" + FixSQLString(SearchSalesPickingCriteria.SalesPerson) + "%' "
            End If

            ' Both dates are Date fields, so IsDate passes for them and the real test is the next
            ' condition. The time-only literal there is the value an unset Date field keeps, so
            ' the range is added only when both ends are set; setting only TxnDateFrom adds no
            ' date filter at all.
            If IsDate(SearchSalesPickingCriteria.TxnDateFrom) = True AndAlso IsDate(SearchSalesPickingCriteria.TxnDateTo) = True Then
                If SearchSalesPickingCriteria.TxnDateFrom <> CDate("#12:00:00 AM#") AndAlso SearchSalesPickingCriteria.TxnDateTo <> CDate("#12:00:00 AM#") Then
                    ' BETWEEN includes both ends, and the dates are written as quoted text in
                    ' datetimeformat_24hour.
                    strSearchCriteria = strSearchCriteria + " AND A.TXN_DATE BETWEEN '" + Format(SearchSalesPickingCriteria.TxnDateFrom, datetimeformat_24hour) + "' AND '" + Format(SearchSalesPickingCriteria.TxnDateTo, datetimeformat_24hour) + "' "
                End If
            End If
            '========== End search criteria ==========


            sb.Append("SELECT A.SHIPPING_ID,A.SHIPPING_NO, A.SO_NO, A.CUSTOMER_CODE, A.STATUS, A.REMARK, A.COMPANY_ID, A.CREATE_USER, A.CREATE_DATE, A.MOD_USER, ")
            sb.Append("A.MOD_DATE, A.SHIP_NO, A.SHIP_DATE, A.SHIP_NOTE, A.PACK_LIST_NO, A.CARTON_NO, A.STORE_ID, A.TOT_CARTON, A.NET_WEIGHT , A.EXPECT_ARR_DATE, A.TXN_DATE, A.PACK_LIST_ID, ")
            sb.Append("A.TO_CUSTOMER_ID, A.TO_ADDR_ID, A.GROSS_WEIGHT, A.WEIGHT_UNIT, A.DEL_LOC, A.CONTACT_PERSON_ID, A.NOTE3, A.SALES_USR_ID , " & _
                      "(Select SO_ID  from SALES_ORDER where SO_NO  = A.SO_NO) as SO_ID,A.STORE_ID, ")
            sb.Append("A.SALES_PERSON_ID, A.SALESMAN_ID,B.ADDRESS1 as ADDR1,B.ADDRESS2 as ADDR2,B.ADDRESS3 as ADDR3,B.ADDRESS4 as ADDR4,B.CONTACT_PERSON as CONTACT_PERSON, " & _
                      " A.NOTE, A.NOTE1, A.NOTE2, A.NOTE3 " & _
                      "FROM SHIPPING A , CUSTOMER_ADDR B ")
            ' company_id is an Integer, so only digits are ever inlined here, and SQL Server
            ' converts the quoted value to compare with COMPANY_ID. The criteria tail is appended
            ' right after this, which is why every criterion starts with AND.
            sb.Append("WHERE A.TO_ADDR_ID=B.CUST_ADDR_ID AND A.COMPANY_ID= '" & company_id & "'")
            If strSearchCriteria.Trim <> String.Empty Then
                sb.Append(strSearchCriteria)
            End If

            Me.m_DBSetting.OpenDB()
            da.SelectCommand.Connection = Me.m_DBSetting.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            ' TABLE_NAME names the one table filled, and callers read the rows back under that
            ' name.
            da.Fill(GetSalesPickingDetailByShipping, TABLE_NAME)

            ' Disposal and close are repeated in the Catch rather than in a Finally, so both paths
            ' release the adapter and the connection.
            da.Dispose()
            Me.m_DBSetting.CloseDB()
            sb = Nothing

        Catch ex As Exception
            da.Dispose()
            Me.m_DBSetting.CloseDB()
            sb = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Same filter scheme as the shipping search but over PACK_LIST, keyed by the strPackListNo
    ''' list, with DISTINCT rows and the newest CREATE_DATE first.
    ''' </summary>
    Public Function GetSalesPickingDetailByPackList(ByVal company_id As Integer, SearchSalesPickingCriteria As clsNewSalesPicking.SearchSalesPickingCriteria) As DataSet

        Dim da As SqlDataAdapter = Nothing
        GetSalesPickingDetailByPackList = Nothing
        Dim sb As StringBuilder = Nothing

        Try

            da = New SqlDataAdapter
            da.SelectCommand = New SqlClient.SqlCommand
            GetSalesPickingDetailByPackList = New DataSet
            sb = New StringBuilder

            '========== Start search criteria ==========
            Dim strSearchCriteria As String = String.Empty
            If SearchSalesPickingCriteria.strPackListNo.Trim <> String.Empty Then
                strSearchCriteria = strSearchCriteria + " and A.PACK_LIST_NO in (" + AddInListParameters(da.SelectCommand, SearchSalesPickingCriteria.strPackListNo, "PACK_LIST_NO") + ") "
            End If

            If SearchSalesPickingCriteria.strCustomer.Trim <> String.Empty Then
                strSearchCriteria = strSearchCriteria + " AND B.ADDRESS1 LIKE '" + FixSQLString(SearchSalesPickingCriteria.strCustomer) + "%' "
            End If

            If SearchSalesPickingCriteria.strSoNo.Trim <> String.Empty Then
                strSearchCriteria = strSearchCriteria + " AND A.SO_NO LIKE '" + FixSQLString(SearchSalesPickingCriteria.strSoNo) + "%' "
            End If

            If SearchSalesPickingCriteria.strStatus.Trim <> String.Empty Then
                strSearchCriteria = strSearchCriteria + " and A.STATUS = '" + FixSQLString(SearchSalesPickingCriteria.strStatus) + "' "
            End If

            If SearchSalesPickingCriteria.CustomerName.Trim <> String.Empty Then
                strSearchCriteria = strSearchCriteria + " AND A.CUSTOMER_CODE LIKE '" + FixSQLString(SearchSalesPickingCriteria.CustomerName) + "%' "
            End If

            If SearchSalesPickingCriteria.CreatorUser.Trim <> String.Empty Then
                strSearchCriteria = strSearchCriteria + " AND A.CREATE_USER LIKE '" + FixSQLString(SearchSalesPickingCriteria.CreatorUser) + "%' "
            End If

            If SearchSalesPickingCriteria.ModUser.Trim <> String.Empty Then
                strSearchCriteria = strSearchCriteria + " AND A.MOD_USER LIKE '" + FixSQLString(SearchSalesPickingCriteria.ModUser) + "%' "
            End If

            If SearchSalesPickingCriteria.SalesPerson.Trim <> String.Empty Then
                strSearchCriteria = strSearchCriteria + " AND A.SALES_USR_ID LIKE '" + FixSQLString(SearchSalesPickingCriteria.SalesPerson) + "%' "
            End If

            If IsDate(SearchSalesPickingCriteria.TxnDateFrom) = True AndAlso IsDate(SearchSalesPickingCriteria.TxnDateTo) = True Then
                If SearchSalesPickingCriteria.TxnDateFrom <> CDate("#12:00:00 AM#") AndAlso SearchSalesPickingCriteria.TxnDateTo <> CDate("#12:00:00 AM#") Then
                    strSearchCriteria = strSearchCriteria + " AND A.TXN_DATE BETWEEN '" + Format(SearchSalesPickingCriteria.TxnDateFrom, datetimeformat_24hour) + "' AND '" + Format(SearchSalesPickingCriteria.TxnDateTo, datetimeformat_24hour) + "' "
                End If
            End If
            '========== End search criteria ==========


            sb.Append("SELECT DISTINCT A.PACK_LIST_ID, A.PACK_LIST_NO, A.SO_NO, A.CUSTOMER_CODE, A.STATUS, A.REMARK, A.COMPANY_ID, A.CREATE_USER, A.CREATE_DATE, A.MOD_USER, ")
            sb.Append("A.MOD_DATE, A.SHIP_NO, A.SHIP_DATE, A.SHIP_NOTE,  A.CARTON_NO, A.STORE_ID, A.TOT_CARTON, A.NET_WEIGHT , A.EXPECT_ARR_DATE, A.TXN_DATE, ")
            sb.Append("A.TO_CUSTOMER_ID, A.TO_ADDR_ID, A.GROSS_WEIGHT, A.WEIGHT_UNIT, A.DEL_LOC, A.CONTACT_PERSON_ID, A.NOTE3, A.SALES_USR_ID , " & _
                      "(Select SO_ID  from SALES_ORDER where SO_NO  = A.SO_NO) as SO_ID,A.STORE_ID, ")
            sb.Append("A.SALES_PERSON_ID, A.SALESMAN_ID,B.ADDRESS1 as ADDR1,B.ADDRESS2 as ADDR2,B.ADDRESS3 as ADDR3,B.ADDRESS4 as ADDR4,B.CONTACT_PERSON as CONTACT_PERSON, " & _
                      " A.NOTE, A.NOTE1, A.NOTE2, A.NOTE3 " & _
                      "FROM PACK_LIST A , CUSTOMER_ADDR B ")
            sb.Append("WHERE A.TO_ADDR_ID=B.CUST_ADDR_ID AND A.COMPANY_ID= '" & company_id & "'")
            If strSearchCriteria.Trim <> String.Empty Then
                sb.Append(strSearchCriteria)
            End If
            ' ORDER BY has to follow the optional criteria, so it is appended last.
            sb.Append(" order by A.CREATE_DATE desc")

            Me.m_DBSetting.OpenDB()
            da.SelectCommand.Connection = Me.m_DBSetting.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            da.Fill(GetSalesPickingDetailByPackList, TABLE_NAME)

            da.Dispose()
            Me.m_DBSetting.CloseDB()
            sb = Nothing

        Catch ex As Exception
            da.Dispose()
            Me.m_DBSetting.CloseDB()
            sb = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Picking header search. Unlike the other two searches, strSoNo is taken here as an exact
    ''' comma list rather than as a prefix.
    ''' </summary>
    Public Function GetSalesPickingDetail(ByVal company_id As Integer, SearchSalesPickingCriteria As clsNewSalesPicking.SearchSalesPickingCriteria) As DataSet

        Dim da As SqlDataAdapter = Nothing
        GetSalesPickingDetail = Nothing
        Dim sb As StringBuilder = Nothing

        Try

            da = New SqlDataAdapter
            da.SelectCommand = New SqlClient.SqlCommand
            GetSalesPickingDetail = New DataSet
            sb = New StringBuilder

            '========== Start search criteria ==========
            Dim strSearchCriteria As String = String.Empty
            If SearchSalesPickingCriteria.strSoNo.Trim <> String.Empty Then
                strSearchCriteria = strSearchCriteria + " and A.SO_NO in (" + AddInListParameters(da.SelectCommand, SearchSalesPickingCriteria.strSoNo, "SO_NO") + ") "
            End If

            If SearchSalesPickingCriteria.strCustomer.Trim <> String.Empty Then
                strSearchCriteria = strSearchCriteria + " AND B.ADDRESS1 LIKE '" + FixSQLString(SearchSalesPickingCriteria.strCustomer) + "%' "
            End If

            If SearchSalesPickingCriteria.strPickingNo.Trim <> String.Empty Then
                ' This is a second list on the same command, and the different prefix keeps the
                ' parameter names apart, giving @SO_NO0 and @PICKING_NO0 instead of two clashing
                ' names.
                strSearchCriteria = strSearchCriteria + " and A.PICKING_NO in (" + AddInListParameters(da.SelectCommand, SearchSalesPickingCriteria.strPickingNo, "PICKING_NO") + ") "
            End If

            If SearchSalesPickingCriteria.strStatus.Trim <> String.Empty Then
                strSearchCriteria = strSearchCriteria + " and A.STATUS = '" + FixSQLString(SearchSalesPickingCriteria.strStatus) + "' "
            End If

            If SearchSalesPickingCriteria.CustomerName.Trim <> String.Empty Then
                strSearchCriteria = strSearchCriteria + " AND A.CUSTOMER_CODE LIKE '" + FixSQLString(SearchSalesPickingCriteria.CustomerName) + "%' "
            End If

            If SearchSalesPickingCriteria.CreatorUser.Trim <> String.Empty Then
                strSearchCriteria = strSearchCriteria + " AND A.CREATE_USER LIKE '" + FixSQLString(SearchSalesPickingCriteria.CreatorUser) + "%' "
            End If

            If SearchSalesPickingCriteria.ModUser.Trim <> String.Empty Then
                strSearchCriteria = strSearchCriteria + " AND A.MOD_USER LIKE '" + FixSQLString(SearchSalesPickingCriteria.ModUser) + "%' "
            End If

            If SearchSalesPickingCriteria.SalesPerson.Trim <> String.Empty Then
                strSearchCriteria = strSearchCriteria + " AND A.SALES_USR_ID LIKE '" + FixSQLString(SearchSalesPickingCriteria.SalesPerson) + "%' "
            End If

            If IsDate(SearchSalesPickingCriteria.TxnDateFrom) = True AndAlso IsDate(SearchSalesPickingCriteria.TxnDateTo) = True Then
                If SearchSalesPickingCriteria.TxnDateFrom <> CDate("#12:00:00 AM#") AndAlso SearchSalesPickingCriteria.TxnDateTo <> CDate("#12:00:00 AM#") Then
                    strSearchCriteria = strSearchCriteria + " AND A.TXN_DATE BETWEEN '" + Format(SearchSalesPickingCriteria.TxnDateFrom, datetimeformat_24hour) + "' AND '" + Format(SearchSalesPickingCriteria.TxnDateTo, datetimeformat_24hour) + "' "
                End If
            End If
            '========== End search criteria ==========


            sb.Append("SELECT A.PICKING_ID, A.PICKING_NO, A.SO_NO, A.CUSTOMER_CODE, A.TXN_DATE, A.PICKING_DATE, A.PICKING_ADJ, ")
            sb.Append("A.PICK_DUE_DATE, A.EXPECT_ARR_DATE, A.DEL_LOC, A.STATUS, A.REMARK, A.CONTACT_PERSON_ID, A.COMPANY_ID, ")
            sb.Append("A.STORE_ID, A.SALES_USR_ID, A.TO_CUSTOMER_ID, A.TO_ADDR_ID, ")
            sb.Append("A.CREATE_USER, A.CREATE_DATE, A.MOD_USER, A.MOD_DATE, A.SALES_PERSON_ID, A.SALESMAN_ID,B.ADDRESS1 as ADDR1,B.ADDRESS2 as ADDR2,B.ADDRESS3 as ADDR3,B.ADDRESS4 as ADDR4,B.CONTACT_PERSON as CONTACT_PERSON, " & _
                      " A.NOTE, A.NOTE1, A.NOTE2, A.NOTE3 " & _
                      "FROM PICKING A , CUSTOMER_ADDR B ")
            sb.Append("WHERE A.TO_ADDR_ID=B.CUST_ADDR_ID AND A.COMPANY_ID= '" & company_id & "'")
            If strSearchCriteria.Trim <> String.Empty Then
                sb.Append(strSearchCriteria)
            End If

            Me.m_DBSetting.OpenDB()
            da.SelectCommand.Connection = Me.m_DBSetting.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            da.Fill(GetSalesPickingDetail, TABLE_NAME)

            da.Dispose()
            Me.m_DBSetting.CloseDB()
            sb = Nothing

        Catch ex As Exception
            da.Dispose()
            Me.m_DBSetting.CloseDB()
            sb = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns every PICKING column for one company with no other filter. Unlike the searches,
    ''' errors are rethrown after cleanup, so the caller has to catch them.
    ''' </summary>
    Public Shared Function Lookup_PickingList(ByRef dbset As DBsetting, ByVal company_id As Integer) As DataSet

        Dim da As SqlDataAdapter = Nothing
        Lookup_PickingList = Nothing
        Dim sb As StringBuilder = Nothing

        Try

            da = New SqlDataAdapter
            Lookup_PickingList = New DataSet
            sb = New StringBuilder


            sb.Append("SELECT  * ")
            sb.Append("FROM    PICKING a ")
            sb.Append("WHERE    ")
            sb.Append("a.COMPANY_ID= '" + CStr(company_id) + "'")

            dbset.OpenDB()
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = dbset.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            da.Fill(Lookup_PickingList, USP_TABLE_NAME)

            da.Dispose()
            dbset.CloseDB()
            sb = Nothing

        Catch ex As Exception
            da.Dispose()
            dbset.CloseDB()
            sb = Nothing
            ' Throw without an argument keeps the original exception and its stack trace.
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Lists the company's sales orders that are neither CLOSED nor CANCEL and have no picking yet,
    ''' which makes them candidates for a new picking. Errors are rethrown after cleanup.
    ''' </summary>
    Public Shared Function Lookup_PickingSO(ByRef dbset As DBsetting, ByVal company_id As Integer, Customer As String) As DataSet

        Dim da As SqlDataAdapter = Nothing
        Lookup_PickingSO = Nothing
        Dim sb As StringBuilder = Nothing

        Try

            da = New SqlDataAdapter
            Lookup_PickingSO = New DataSet
            sb = New StringBuilder


            sb.Append("SELECT  * ")
            sb.Append("FROM    SALES_ORDER a ")
            sb.Append("WHERE    a.STATUS <>'CLOSED'   AND  a.STATUS <>'CANCEL'  ")
            ' The subquery reads SO_NO from PICKING without a company filter, so a picking in any
            ' company excludes that order number.
            sb.Append(" and    a.SO_NO not in (Select SO_NO FROM PICKING ) ")
            sb.Append("AND    a.COMPANY_ID= '" + CStr(company_id) + "'")

            dbset.OpenDB()
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = dbset.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            da.Fill(Lookup_PickingSO, USP_TABLE_NAME)

            da.Dispose()
            dbset.CloseDB()
            sb = Nothing

        Catch ex As Exception
            da.Dispose()
            dbset.CloseDB()
            sb = Nothing
            Throw
        End Try

    End Function

    Private Shared Function AddInListParameters(ByVal cmd As SqlCommand, ByVal strList As String, ByVal strPrefix As String) As String
        Dim sbNames As New StringBuilder
        Dim intIndex As Integer = 0
        For Each strItem As String In strList.Split(","c)
            Dim strValue As String = strItem.Trim
            ' The length check keeps a lone quote from counting as both ends, so "'" is passed
            ' through unchanged.
            If strValue.Length >= 2 AndAlso strValue.StartsWith("'") AndAlso strValue.EndsWith("'") Then
                strValue = strValue.Substring(1, strValue.Length - 2).Replace("''", "'")
            End If
            ' The index restarts at 0 on every call, so two calls on one command need different
            ' prefixes to avoid duplicate parameter names.
            Dim strName As String = "@" & strPrefix & intIndex.ToString
            cmd.Parameters.AddWithValue(strName, strValue)
            If intIndex > 0 Then sbNames.Append(", ")
            sbNames.Append(strName)
            intIndex += 1
        Next
        Return sbNames.ToString
    End Function

End Class

' Builds SQL text for lookups and keyword searches, runs each query through a SqlDataAdapter into
' a new DataSet, and returns it under a fixed table name that callers read it by. Each query
' method works on the DBConnection of the DBsetting passed in. Some bracket the fill with OpenDB
' and CloseDB, while others leave the connection as the caller has it and rely on Fill's own open
' and close. Values are concatenated into the SQL. Keyword searches double single quotes and wrap
' the keyword in % for a contains match, and GetIItemTypeWhereClauseString supplies an extra AND
' fragment for the item search.
Imports System.Data.SqlClient
Partial Public Class Common

#Region "Lookup Data"

    ''' <summary>
    ''' Opens the connection, fills every stage of one company in Sequence order into the table
    ''' "ProductStageHistory", then closes the connection. CompanyID is passed ByRef but is only
    ''' read.
    ''' </summary>
    Public Shared Function LookupProductStageHistory(ByRef DBSet As DBsetting, ByRef CompanyID As Integer) As DataSet

        Dim dsList As New DataSet
        Dim sqlDA As New SqlClient.SqlDataAdapter
        DBSet.OpenDB()
        sqlDA.SelectCommand = New SqlClient.SqlCommand

        sqlDA.SelectCommand.Connection = DBSet.DBConnection
        sqlDA.SelectCommand.CommandType = CommandType.Text
        sqlDA.SelectCommand.CommandText = "SELECT * FROM T_ProductStage Where CompanyID=" & CompanyID & " ORDER BY Sequence"
        sqlDA.Fill(dsList, "ProductStageHistory")
        sqlDA.Dispose()
        DBSet.CloseDB()

        Return dsList

    End Function

    ''' <summary>
    ''' Returns the company's suppliers ordered by SupplierCode. A non-empty strwherecause narrows
    ''' them to the DefaultSupplierID of the t_item row it picks, and an empty one returns them all.
    ''' </summary>
    Public Overloads Shared Function LookupSupplierByItem(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, ByVal strwherecause As String) As DataSet

        Dim dsList As New DataSet
        Dim sqlDA As New SqlClient.SqlDataAdapter
        Dim sqlQuery As String = "SELECT * FROM T_Supplier where CompanyID=" & CompanyID
        If strwherecause.ToString <> String.Empty Then
            ' The subquery's opening parenthesis is not closed here, so a non-empty strwherecause
            ' must end with ")" before ORDER BY is appended. For example, "ItemID=5)" gives "...
            ' and SupplierID = (select DefaultSupplierID from t_item where ItemID=5) ORDER BY
            ' SupplierCode". Because "=" is used, the subquery must return at most one row or SQL
            ' Server raises an error.
            sqlQuery = sqlQuery & " and SupplierID = (select DefaultSupplierID from t_item where " & strwherecause.ToString
        End If
        sqlQuery = sqlQuery & " ORDER BY SupplierCode"
        sqlDA.SelectCommand = New SqlClient.SqlCommand

        ' There is no OpenDB here. SqlDataAdapter.Fill opens a closed connection for the fill and
        ' closes it again, and it leaves an already open connection open.
        sqlDA.SelectCommand.Connection = DBSet.DBConnection
        sqlDA.SelectCommand.CommandType = CommandType.Text
        sqlDA.SelectCommand.CommandText = sqlQuery
        sqlDA.Fill(dsList, "Supplier")
        sqlDA.Dispose()

        Return dsList

    End Function


    Public Overloads Shared Function LookupItemBySupplier(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, ByVal strwherecause As String) As DataSet

        Dim dsList As New DataSet
        Dim sqlDA As New SqlClient.SqlDataAdapter
        Dim sqlQuery As String = "SELECT * FROM T_Item where CompanyID=" & CompanyID
        If strwherecause.ToString <> String.Empty Then
            ' IN accepts any number of matching suppliers. As above, strwherecause must supply the
            ' closing parenthesis, for example "SupplierCode='S1')".
            sqlQuery = sqlQuery & " and DefaultSupplierID in (select SupplierID from t_Supplier where " & strwherecause.ToString
        End If
        sqlQuery = sqlQuery & " ORDER BY ItemCode"

        sqlDA.SelectCommand = New SqlClient.SqlCommand

        sqlDA.SelectCommand.Connection = DBSet.DBConnection
        sqlDA.SelectCommand.CommandType = CommandType.Text
        sqlDA.SelectCommand.CommandText = sqlQuery
        sqlDA.Fill(dsList, "Item")
        sqlDA.Dispose()
        Return dsList

    End Function

    ''' <summary>
    ''' Same shape as LookupItemBySupplier, with the subquery run over t_Customer. The result table
    ''' is also named "Item".
    ''' </summary>
    Public Overloads Shared Function LookupItemByCustomer(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, ByVal strwherecause As String) As DataSet

        Dim dsList As New DataSet
        Dim sqlDA As New SqlClient.SqlDataAdapter
        Dim sqlQuery As String = "SELECT * FROM T_Item where CompanyID=" & CompanyID
        If strwherecause.ToString <> String.Empty Then
            sqlQuery = sqlQuery & " and SupplierID in (select customerID from t_Customer where " & strwherecause.ToString
        End If
        sqlQuery = sqlQuery & " ORDER BY ItemCode"

        sqlDA.SelectCommand = New SqlClient.SqlCommand

        sqlDA.SelectCommand.Connection = DBSet.DBConnection
        sqlDA.SelectCommand.CommandType = CommandType.Text
        sqlDA.SelectCommand.CommandText = sqlQuery
        sqlDA.Fill(dsList, "Item")
        sqlDA.Dispose()
        Return dsList

    End Function

    ''' <summary>
    ''' When AddEmptyRow is True, a blank row is placed first so a bound list can show "no
    ''' selection" ahead of the real groups.
    ''' </summary>
    Public Shared Function LookupSupplierGroup(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, ByVal AddEmptyRow As Boolean) As DataSet

        Dim dsList As New DataSet
        Dim sqlDA As New SqlClient.SqlDataAdapter
        sqlDA.SelectCommand = New SqlClient.SqlCommand

        sqlDA.SelectCommand.Connection = DBSet.DBConnection
        sqlDA.SelectCommand.CommandType = CommandType.Text
        sqlDA.SelectCommand.CommandText = "SELECT * FROM T_SupplierGroup where CompanyID=" & CompanyID & " ORDER BY GroupCode"
        sqlDA.Fill(dsList, "SupplierGroup")

        '111113 - Add Empty row
        If AddEmptyRow Then
            ' NewRow gives a row with this table's columns. Only GroupCode is set, and the other
            ' columns stay at their defaults or DBNull.
            Dim dtRow As DataRow = dsList.Tables("SupplierGroup").NewRow
            dtRow("GroupCode") = String.Empty
            dsList.Tables("SupplierGroup").Rows.InsertAt(dtRow, 0)
            ' AcceptChanges marks the inserted row Unchanged rather than Added, so later change
            ' tracking does not treat the blank row as new data.
            dsList.Tables("SupplierGroup").AcceptChanges()
        End If


        sqlDA.Dispose()

        Return dsList

    End Function

    ''' <summary>
    ''' Only staff flagged IsCurrentSaleStaff=1 are returned, ordered by StaffCode, with an optional
    ''' blank first row as in LookupSupplierGroup.
    ''' </summary>
    Public Shared Function LookupSalesInCharge(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, ByVal AddEmptyRow As Boolean) As DataSet

        Dim dsList As New DataSet
        Dim sqlDA As New SqlClient.SqlDataAdapter
        sqlDA.SelectCommand = New SqlClient.SqlCommand

        sqlDA.SelectCommand.Connection = DBSet.DBConnection
        sqlDA.SelectCommand.CommandType = CommandType.Text
        sqlDA.SelectCommand.CommandText = "SELECT * FROM T_Staff where CompanyID=" & CompanyID & " and IsCurrentSaleStaff=1 and CompanyID=" & CompanyID & " ORDER BY StaffCode"
        sqlDA.Fill(dsList, "Staff")

        '111113 - Add Empty row
        If AddEmptyRow Then
            Dim dtRow As DataRow = dsList.Tables("Staff").NewRow
            dtRow("StaffCode") = String.Empty
            dsList.Tables("Staff").Rows.InsertAt(dtRow, 0)
            dsList.Tables("Staff").AcceptChanges()
        End If


        sqlDA.Dispose()

        Return dsList

    End Function

    ''' <summary>
    ''' Same pattern as LookupSupplierGroup, over T_CustomerGroup.
    ''' </summary>
    Public Shared Function LookupCustomerGroup(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, ByVal AddEmptyRow As Boolean) As DataSet

        Dim dsList As New DataSet
        Dim sqlDA As New SqlClient.SqlDataAdapter
        sqlDA.SelectCommand = New SqlClient.SqlCommand

        sqlDA.SelectCommand.Connection = DBSet.DBConnection
        sqlDA.SelectCommand.CommandType = CommandType.Text
        sqlDA.SelectCommand.CommandText = "SELECT * FROM T_CustomerGroup where CompanyID=" & CompanyID & " ORDER BY GroupCode"
        sqlDA.Fill(dsList, "CustomerGroup")

        '111113 - Add Empty row
        If AddEmptyRow Then
            Dim dtRow As DataRow = dsList.Tables("CustomerGroup").NewRow
            dtRow("GroupCode") = String.Empty
            dsList.Tables("CustomerGroup").Rows.InsertAt(dtRow, 0)
            dsList.Tables("CustomerGroup").AcceptChanges()
        End If


        sqlDA.Dispose()

        Return dsList

    End Function

    ''' <summary>
    ''' Returns a fragment that starts with " AND " so it can be appended after an existing WHERE.
    ''' It references T_ItemTypeGroup, so the query must join that table, as LookupItembyKeyword
    ''' does.
    ''' </summary>
    Public Shared Function GetIItemTypeWhereClauseString(ByVal ItemType As ItemType) As String

        Dim StrWhereCondition As String = String.Empty
        ' ItemType.All, and any value not listed below, leaves the fragment empty, so no type
        ' filter is applied.
        Select Case ItemType

            Case Chronos.EStockCard.ItemType.All
                StrWhereCondition = String.Empty
            Case Chronos.EStockCard.ItemType.Inventory
                StrWhereCondition = " AND T_ItemTypeGroup.Code='INV' "
            Case Chronos.EStockCard.ItemType.NonInventoryItems
                StrWhereCondition = " AND T_ItemTypeGroup.Code='NI' "
            Case Chronos.EStockCard.ItemType.Services
                StrWhereCondition = " AND T_ItemTypeGroup.Code='SI' "

        End Select
        Return StrWhereCondition

    End Function

    ''' <summary>
    ''' The default of -1 means every status is returned. Any other value filters to that one
    ''' StatusID.
    ''' </summary>
    Public Shared Function LookupStatusTable(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, Optional ByVal intStatusID As Integer = -1) As DataSet

        Dim dsList As New DataSet
        Dim sqlDA As New SqlClient.SqlDataAdapter
        Dim strSql As String = "SELECT * FROM T_Status "
        ' For example, intStatusID 3 gives "SELECT * FROM T_Status  where StatusID=3 order by
        ' Level".
        If intStatusID <> -1 Then
            strSql &= " where StatusID=" & intStatusID
        End If
        strSql &= " order by Level "

        '170912
        DBSet.OpenDB()
        sqlDA.SelectCommand = New SqlClient.SqlCommand

        sqlDA.SelectCommand.Connection = DBSet.DBConnection
        sqlDA.SelectCommand.CommandType = CommandType.Text
        sqlDA.SelectCommand.CommandText = strSql
        sqlDA.Fill(dsList, "Status")
        sqlDA.Dispose()
        DBSet.CloseDB()

        Return dsList

    End Function

#End Region

#Region "Search"

    ''' <summary>
    ''' Table_Name is placed into the SQL as is, so the named table must have CompanyID, Code and
    ''' description columns. Rows match on Code only but are sorted by description, and they land in
    ''' a table named "Table".
    ''' </summary>
    Public Shared Function SearchCodeAndDescbyKeyword(ByRef dbconn As DBsetting, ByVal CompanyID As Integer, ByVal Table_Name As String, ByVal keyword As String) As DataSet
        Dim dslist As New DataSet
        Dim das As New SqlClient.SqlDataAdapter

        dbconn.OpenDB()

        ' A blank or whitespace keyword returns a DataSet with no tables, not an empty table, and
        ' no query is run. The same rule holds in every keyword search below.
        If keyword.Trim = String.Empty Then
            Return dslist
        End If

        das.SelectCommand = New SqlClient.SqlCommand
        das.SelectCommand.Connection = dbconn.DBConnection
        das.SelectCommand.CommandType = CommandType.Text
        ' Doubling quotes keeps the keyword inside the SQL literal, so O'Brien becomes
        ' '%O''Brien%'. The characters % and _ typed in the keyword are not escaped and still act
        ' as LIKE wildcards.
        das.SelectCommand.CommandText = "SELECT * FROM " & Table_Name & " Where CompanyID=" & CompanyID & " AND ( Code Like '%" & keyword.Replace("'", "''") & "%' ) ORDER BY description"
        das.Fill(dslist, "Table")
        das.Dispose()
        dbconn.CloseDB()

        Return dslist

    End Function

    ''' <summary>
    ''' Matches the keyword anywhere in ItemCode or ItemDescription. The type filter defaults to
    ''' Inventory, so callers must pass ItemType.All to search every type.
    ''' </summary>
    Public Shared Function LookupItembyKeyword(ByRef dbconn As DBsetting, ByVal CompanyID As Integer, ByVal keyword As String, Optional ByVal ItemType As ItemType = Chronos.EStockCard.ItemType.Inventory) As DataSet
        Dim dslist As New DataSet
        Dim das As New SqlClient.SqlDataAdapter

        dbconn.OpenDB()

        If keyword.Trim = String.Empty Then
            Return dslist
        End If

        das.SelectCommand = New SqlClient.SqlCommand
        das.SelectCommand.Connection = dbconn.DBConnection
        das.SelectCommand.CommandType = CommandType.Text

        ' The left joins keep items that have no type row, but the type fragment then tests
        ' T_ItemTypeGroup.Code, which is NULL for those items. They are therefore dropped by any
        ' filter other than All.
        das.SelectCommand.CommandText = "SELECT * FROM T_Item " _
                                        & "left join T_ItemType on T_Item.TypeID = T_ItemType.ItemTypeID " _
                                        & "left join T_ItemTypeGroup on T_ItemType.GroupID = T_ItemTypeGroup.GroupID " _
                                        & "where T_Item.CompanyID = " & CompanyID _
                                        & " AND ( ItemCode Like '%" & keyword.Replace("'", "''") & "%' OR ItemDescription Like '%" & keyword.Replace("'", "''") & "%') " _
                                        & GetIItemTypeWhereClauseString(ItemType) _
                                        & " ORDER BY ItemCode"
        das.Fill(dslist, "T_Item")
        das.Dispose()
        dbconn.CloseDB()

        Return dslist

    End Function

    ''' <summary>
    ''' When OpenConnection is False, the caller must already have the connection in the state it
    ''' wants, and this method neither opens nor closes it.
    ''' </summary>
    Public Shared Function LookupSerialCompleteInfo(ByRef dbconn As DBsetting, ByVal CompanyID As Integer, ByVal SerialNo As String, Optional ByVal OpenConnection As Boolean = True) As DataSet
        Dim dslist As New DataSet
        Dim das As New SqlClient.SqlDataAdapter

        If OpenConnection Then
            dbconn.OpenDB()
        End If

        das.SelectCommand = New SqlClient.SqlCommand
        das.SelectCommand.Connection = dbconn.DBConnection
        das.SelectCommand.CommandType = CommandType.Text
        ' This is an exact match on SerialNo rather than a LIKE search, so it returns only the
        ' rows for that one serial.
        das.SelectCommand.CommandText = "SELECT * FROM vw_SerialNumberComplete Where CompanyID=" & CompanyID & " AND SerialNo='" & SerialNo.Replace("'", "''") & "'"
        das.Fill(dslist, "ScanSerialNo")
        das.Dispose()
        If OpenConnection Then
            dbconn.CloseDB()
        End If

        Return dslist

    End Function


    ''' <summary>
    ''' Finds serials containing the keyword in the same view that LookupSerialCompleteInfo reads,
    ''' ordered by SerialNo into the table "T_Serial".
    ''' </summary>
    Public Shared Function LookupSerialNobyKeyword(ByRef dbconn As DBsetting, ByVal CompanyID As Integer, ByVal keyword As String) As DataSet
        Dim dslist As New DataSet
        Dim das As New SqlClient.SqlDataAdapter

        dbconn.OpenDB()

        If keyword.Trim = String.Empty Then
            Return dslist
        End If

        das.SelectCommand = New SqlClient.SqlCommand
        das.SelectCommand.Connection = dbconn.DBConnection
        das.SelectCommand.CommandType = CommandType.Text
        das.SelectCommand.CommandText = "SELECT * FROM vw_SerialNumberComplete Where CompanyID=" & CompanyID & " AND ( SerialNo Like '%" & keyword.Replace("'", "''") & "%' ) ORDER BY SerialNo"
        das.Fill(dslist, "T_Serial")
        das.Dispose()
        dbconn.CloseDB()

        Return dslist

    End Function


    ''' <summary>
    ''' Matches the keyword in either SupplierCode or SupplierName.
    ''' </summary>
    Public Shared Function LookupSupplierbyKeyword(ByRef dbconn As DBsetting, ByVal CompanyID As Integer, ByVal keyword As String) As DataSet
        Dim dslist As New DataSet
        Dim das As New SqlClient.SqlDataAdapter

        dbconn.OpenDB()

        If keyword.Trim = String.Empty Then
            Return dslist
        End If

        das.SelectCommand = New SqlClient.SqlCommand
        das.SelectCommand.Connection = dbconn.DBConnection
        das.SelectCommand.CommandType = CommandType.Text
        das.SelectCommand.CommandText = "SELECT * FROM T_Supplier Where CompanyID=" & CompanyID & " AND ( SupplierCode Like '%" & keyword.Replace("'", "''") & "%' OR SupplierName Like '%" & keyword.Replace("'", "''") & "%' ) ORDER BY SupplierCode"
        das.Fill(dslist, "T_Supplier")
        das.Dispose()
        dbconn.CloseDB()

        Return dslist

    End Function

    ''' <summary>
    ''' Unlike LookupSalesInCharge, this search does not restrict rows to current sales staff, and
    ''' it matches StaffCode only.
    ''' </summary>
    Public Shared Function LookupSalespersonbyKeyword(ByRef dbconn As DBsetting, ByVal CompanyID As Integer, ByVal keyword As String) As DataSet
        Dim dslist As New DataSet
        Dim das As New SqlClient.SqlDataAdapter

        dbconn.OpenDB()

        If keyword.Trim = String.Empty Then
            Return dslist
        End If

        das.SelectCommand = New SqlClient.SqlCommand
        das.SelectCommand.Connection = dbconn.DBConnection
        das.SelectCommand.CommandType = CommandType.Text
        das.SelectCommand.CommandText = "SELECT * FROM T_Staff Where CompanyID=" & CompanyID & " AND ( StaffCode Like '%" & keyword.Replace("'", "''") & "%' ) ORDER BY StaffCode"
        das.Fill(dslist, "T_Staff")
        das.Dispose()
        dbconn.CloseDB()

        Return dslist

    End Function

    ''' <summary>
    ''' Matches the keyword in either CustomerCode or CustomerName. The result has every column of
    ''' T_Customer.
    ''' </summary>
    Public Shared Function LookupCustomerbyKeyword(ByRef dbconn As DBsetting, ByVal CompanyID As Integer, ByVal keyword As String) As DataSet
        Dim dslist As New DataSet
        Dim das As New SqlClient.SqlDataAdapter

        dbconn.OpenDB()

        If keyword.Trim = String.Empty Then
            Return dslist
        End If

        das.SelectCommand = New SqlClient.SqlCommand
        das.SelectCommand.Connection = dbconn.DBConnection
        das.SelectCommand.CommandType = CommandType.Text
        das.SelectCommand.CommandText = "SELECT * FROM T_Customer Where CompanyID=" & CompanyID & " AND ( CustomerCode Like '%" & keyword.Replace("'", "''") & "%' OR CustomerName Like '%" & keyword.Replace("'", "''") & "%' ) ORDER BY CustomerCode"
        das.Fill(dslist, "T_Customer")
        das.Dispose()
        dbconn.CloseDB()

        Return dslist

    End Function

    Public Shared Function LookupCustomerDetailsbyKeyword(ByRef dbconn As DBsetting, ByVal CompanyID As Integer, ByVal keyword As String) As DataSet
        Dim dslist As New DataSet
        Dim das As New SqlClient.SqlDataAdapter

        dbconn.OpenDB()

        If keyword.Trim = String.Empty Then
            Return dslist
        End If

        das.SelectCommand = New SqlClient.SqlCommand
        das.SelectCommand.Connection = dbconn.DBConnection
        das.SelectCommand.CommandType = CommandType.Text
        ' ISNULL keeps a NULL address line from turning the whole CustomerAddress NULL. For lines
        ' "1 Main St", NULL, "Town" and NULL, the result is "1 Main St  Town ", with a double
        ' space and a trailing space.
        das.SelectCommand.CommandText = "SELECT T_Customer.CustomerID, T_Customer.CustomerCode, ISNULL(T_Customer.CustomerName, '') AS CustomerName, T_Customer.AddressLine1, T_Customer.AddressLine2, T_Customer.AddressLine3, T_Customer.Attn, T_Customer.Phone, " _
                                        & "T_Customer.fax, T_Customer.AddressLine4 , ISNULL(T_Customer.AddressLine1, '') + ' ' + ISNULL(T_Customer.AddressLine2, '') + ' ' + ISNULL(T_Customer.AddressLine3, '') + ' ' + ISNULL(T_Customer.AddressLine4, '') AS CustomerAddress " _
                                        & "FROM         T_Customer " _
                                        & "Where T_Customer.CompanyID = " & CompanyID _
                                        & " AND ( CustomerCode Like '%" & keyword.Replace("'", "''") & "%' OR CustomerName Like '%" & keyword.Replace("'", "''") & "%' ) " _
                                        & "ORDER BY CustomerCode"
        das.Fill(dslist, "T_Customer")
        das.Dispose()
        dbconn.CloseDB()

        Return dslist

    End Function

    ''' <summary>
    ''' Returns cycle-count transactions whose number contains the keyword, in the table
    ''' "vw_CycleCountTxnComplete".
    ''' </summary>
    Public Shared Function LookupCycleCountTxnNoByKeyword(ByRef dbconn As DBsetting, ByVal CompanyID As Integer, ByVal keyword As String) As DataSet

        Dim dslist As New DataSet
        Dim das As New SqlClient.SqlDataAdapter

        dbconn.OpenDB()

        If keyword.Trim = String.Empty Then
            Return dslist
        End If

        das.SelectCommand = New SqlClient.SqlCommand
        das.SelectCommand.Connection = dbconn.DBConnection
        das.SelectCommand.CommandType = CommandType.Text
        ' Each condition sits in its own parentheses. CycleCountTxnNo is compared as text, so
        ' partial numbers such as "00" match anywhere in it.
        das.SelectCommand.CommandText = "SELECT * FROM vw_CycleCountTxnComplete WHERE (CompanyID=" & CompanyID _
                                            & ") AND (CycleCountTxnNo LIKE '%" & keyword.Replace("'", "''") & "%') ORDER BY CycleCountTxnNo"
        das.Fill(dslist, "vw_CycleCountTxnComplete")
        das.Dispose()
        dbconn.CloseDB()

        Return dslist

    End Function

#End Region

End Class

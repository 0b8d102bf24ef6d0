' Reads item, packing, alternate-item, location and color/size rows from SQL Server into DataSets
' for lookups. Each method opens the shared DBsetting connection and builds one SELECT on a
' SqlDataAdapter. It then fills a single named table inside a Try whose Finally disposes the
' adapter and closes the connection, so a failed Fill still releases it. Company IDs and row
' limits are concatenated into the SQL as integers, code values go through parameters, and
' Condition arguments are appended verbatim as ready SQL fragments. Callers must read the filled
' table by its name: "ITEM", "LOCATION" or "Ds".
Partial Public Class Common
    ''' <summary>
    ''' Returns tblCompanyItem rows of one company ordered by description. With OnlyVoidItem it
    ''' keeps only RECORDSTATUS 'N'; otherwise it keeps 'A' and 'E', so rows with any other status
    ''' appear in neither result.
    ''' </summary>
    Public Shared Function LookupItem(ByRef dbconn As DBsetting, ByVal CompanyID As Integer, Optional ByVal OnlyVoidItem As Boolean = False, Optional ByVal intRowLimit As Integer = -1) As DataSet
        dbconn.OpenDB()
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter
        Try

        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = dbconn.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        Dim strSelLimit As String = ""
        ' Only -1 disables the limit. For example, 50 gives "SELECT TOP 50 C.*", while 0 gives TOP
        ' 0 and the table comes back with columns but no rows.
        If intRowLimit <> -1 Then strSelLimit = "TOP " & intRowLimit

        If OnlyVoidItem Then
            da.SelectCommand.CommandText = "SELECT " & strSelLimit & " C.* FROM tblCompanyItem AS C WHERE RECORDSTATUS = 'N' AND CompanyID = " & CompanyID & " ORDER BY C.ITEMDESCRIPTION"
            da.Fill(ds, "ITEM")
        Else
            da.SelectCommand.CommandText = "SELECT " & strSelLimit & " C.* FROM tblCompanyItem AS C WHERE RECORDSTATUS IN ('A','E') AND CompanyID = " & CompanyID & " ORDER BY C.ITEMDESCRIPTION"
            da.Fill(ds, "ITEM")
        End If
        Finally
            da.Dispose()
            dbconn.CloseDB()
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Reads the ITEM table rather than tblCompanyItem, leaves out rows whose ItmsGrpCod is 149,
    ''' and orders by ItemName. It uses the same -1 convention for intRowLimit as LookupItem.
    ''' </summary>
    Public Shared Function LookupItemBasic(ByRef dbSet As DBsetting, ByVal CompanyID As Integer, Optional ByVal intRowLimit As Integer = -1) As DataSet
        dbSet.OpenDB()
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter

        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = dbSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        Dim strSelLimit As String = ""
        If intRowLimit <> -1 Then strSelLimit = "TOP " & intRowLimit

        da.SelectCommand.CommandText = "SELECT " & strSelLimit & " I.* FROM ITEM AS I WHERE ItmsGrpCod <> 149 AND CompanyID = " & CompanyID & " ORDER BY I.ItemName"
        Try
            da.Fill(ds, "ITEM")
        Finally
            da.Dispose()
            dbSet.CloseDB()
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' A code that is Nothing means no filter on that column. An empty string still filters, for
    ''' example on GROUPCODE = ''.
    ''' </summary>
    Public Shared Function LookupItem(ByRef dbconn As DBsetting, ByVal CompanyID As Integer, ByVal ItemCategory As String, ByVal ItemGroup As String) As DataSet
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter

        dbconn.OpenDB()

        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = dbconn.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        If Not ItemCategory Is Nothing AndAlso Not ItemGroup Is Nothing Then
            da.SelectCommand.CommandText = "SELECT I.* FROM tblCompanyItem AS I WHERE CompanyID = " & CompanyID & " AND CATEGORYCODE = @CategoryCode AND GROUPCODE = @GroupCode ORDER BY I.ITEMDESCRIPTION"
            da.SelectCommand.Parameters.AddWithValue("@CategoryCode", ItemCategory)
            da.SelectCommand.Parameters.AddWithValue("@GroupCode", ItemGroup)
        ElseIf ItemCategory Is Nothing And Not ItemGroup Is Nothing Then
            da.SelectCommand.CommandText = "SELECT I.* FROM tblCompanyItem AS I WHERE CompanyID = " & CompanyID & " AND GROUPCODE = @GroupCode ORDER BY I.ITEMDESCRIPTION"
            da.SelectCommand.Parameters.AddWithValue("@GroupCode", ItemGroup)
        ElseIf ItemGroup Is Nothing And Not ItemCategory Is Nothing Then
            da.SelectCommand.CommandText = "SELECT I.* FROM tblCompanyItem AS I WHERE CompanyID = " & CompanyID & " AND CATEGORYCODE = @CategoryCode ORDER BY I.ITEMDESCRIPTION"
            da.SelectCommand.Parameters.AddWithValue("@CategoryCode", ItemCategory)
        Else
            ' With neither code given, no query runs. The caller gets an "ITEM" table with no
            ' columns and no rows, so reading a column by name from it fails.
            ds.Tables.Add("ITEM")
            ' The connection was opened above and the Finally below is never reached on this path,
            ' so it has to be closed here before returning.
            dbconn.CloseDB()
            Return ds
        End If

        Try
            da.Fill(ds, "ITEM")
        Finally
            da.Dispose()
            dbconn.CloseDB()
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Returns only the ITEMCODE and EPC columns of rows whose EPC equals ItemEPC exactly as
    ''' passed. The value is neither trimmed nor upper-cased.
    ''' </summary>
    Public Shared Function LookupItemByEPC(ByRef dbconn As DBsetting, ByVal CompanyID As Integer, ByVal ItemEPC As String) As DataSet
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter

        dbconn.OpenDB()

        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = dbconn.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT I.ITEMCODE, I.EPC FROM tblCompanyItem AS I WHERE EPC = @EPC "
        da.SelectCommand.Parameters.AddWithValue("@EPC", ItemEPC)

        Try
            da.Fill(ds, "ITEM")
        Finally
            da.Dispose()
            dbconn.CloseDB()
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' Filters tblCompanyItem by one record status and uses the same -1 row-limit convention as
    ''' LookupItem.
    ''' </summary>
    Public Shared Function LookupItemByStatus(ByRef dbconn As DBsetting, ByVal CompanyID As Integer, Optional ByVal StatusID As Integer = 1, Optional ByVal intRowLimit As Integer = -1) As DataSet
        dbconn.OpenDB()
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter

        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = dbconn.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        Dim strSelLimit As String = ""
        If intRowLimit <> -1 Then strSelLimit = "TOP " & intRowLimit

        da.SelectCommand.CommandText = "SELECT " & strSelLimit & " C.* FROM tblCompanyItem AS C " _
                & "WHERE CompanyID = " & CompanyID & " AND RECORDSTATUS = @StatusID ORDER BY C.ITEMDESCRIPTION"
        ' CStr sends StatusID as a string parameter, so the default 1 is compared as '1', in the
        ' same way as the text codes 'A', 'E' and 'N' used by LookupItem.
        da.SelectCommand.Parameters.AddWithValue("@StatusID", CStr(StatusID))
        Try
            da.Fill(ds, "ITEM")
        Finally
            da.Dispose()
            dbconn.CloseDB()
        End Try
        Return ds
    End Function

#Region "Item Packing Table"
    ''' <summary>
    ''' Value is an item code. With FromPacking False, the method returns the distinct packing codes
    ''' of that item, with PACKINGDETAIL returned as an empty string. With FromPacking True, Value
    ''' is trimmed, so it must not be Nothing, and a blank Value drops the item filter.
    ''' </summary>
    Public Shared Function LookupItemPacking(ByRef dbSet As DBsetting, ByVal Value As String, ByVal CompanyID As Integer, ByVal FromPacking As Boolean, Optional ByVal Condition As String = Nothing) As DataSet
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter

        dbSet.OpenDB()
        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = dbSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text

        ' In this branch Value goes into the parameter untrimmed, so " A1" does not match "A1".
        If Not FromPacking Then
            da.SelectCommand.CommandText = "SELECT DISTINCT PACKINGCODE, PACKINGDESCRIPTION, '' PACKINGDETAIL FROM tblPacking WHERE COMPANYID =" & CompanyID _
                & " AND COMPANYID = " & CompanyID & " AND ITEMCODE = @ItemCode ORDER BY PACKINGCODE"
            da.SelectCommand.Parameters.AddWithValue("@ItemCode", Value)

        ElseIf Not Condition Is Nothing AndAlso Not Condition.Trim = String.Empty Then
            ' Condition is placed after the ItemCode test and before the second company filter. It
            ' must therefore start with a connector, for example " AND PACKINGCODE LIKE 'P%'".
            If Not Value.Trim = String.Empty Then
                da.SelectCommand.CommandText = "SELECT DISTINCT PACKINGCODE, PACKINGDESCRIPTION, '' PACKINGDETAIL FROM tblPacking WHERE COMPANYID =" & CompanyID _
                    & " AND ITEMCODE = @ItemCode " & Condition & " AND COMPANYID =" & CompanyID & " ORDER BY PACKINGCODE"
                da.SelectCommand.Parameters.AddWithValue("@ItemCode", Value.Trim)
            Else
                ' With no item code, Condition follows the company filter directly, so the same
                ' leading connector is required here too.
                da.SelectCommand.CommandText = "SELECT DISTINCT PACKINGCODE, PACKINGDESCRIPTION, '' PACKINGDETAIL FROM tblPacking WHERE COMPANYID =" & CompanyID _
                    & " " & Condition & " ORDER BY PACKINGCODE"
            End If
        Else
            ' This branch returns the real PACKINGDETAIL column, not the empty placeholder. A
            ' blank Value returns every packing row of the company, without ordering.
            If Not Value.Trim = String.Empty Then
                da.SelectCommand.CommandText = "SELECT I.PACKINGCODE, I.PACKINGDESCRIPTION, I.PACKINGDETAIL FROM tblPacking AS I WHERE COMPANYID = " _
                   & CompanyID & " AND COMPANYID = " & CompanyID & " AND ITEMCODE = @ItemCode ORDER BY I.PACKINGCODE"
                da.SelectCommand.Parameters.AddWithValue("@ItemCode", Value.Trim)
            Else : da.SelectCommand.CommandText = "SELECT I.PACKINGCODE, I.PACKINGDESCRIPTION, I.PACKINGDETAIL FROM tblPacking AS I WHERE COMPANYID = " & CompanyID & " "
            End If
        End If

        Try
            da.Fill(ds, "ITEM")
        Finally
            da.Dispose()
            dbSet.CloseDB()
        End Try
        Return ds
    End Function

#End Region

#Region "Define Packing Table"

    ''' <summary>
    ''' Returns every column of the company's tblPacking rows as table "ITEM". There is no ORDER BY,
    ''' so row order is up to the server.
    ''' </summary>
    Public Shared Function LookupPackingByStatus(ByRef dbSet As DBsetting, ByVal CompanyID As Integer, Optional ByVal OnlyVoidRecord As Boolean = False) As DataSet
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter

        dbSet.OpenDB()
        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = dbSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text

        Try
        If Not OnlyVoidRecord Then
            da.SelectCommand.CommandText = "SELECT * FROM tblPacking " _
                & "WHERE COMPANYID = " & CompanyID & ""
            da.Fill(ds, "ITEM")
        Else
            da.SelectCommand.CommandText = "SELECT * FROM tblPacking " _
                & "WHERE COMPANYID = " & CompanyID & ""
            da.Fill(ds, "ITEM")
        End If
        Finally
            da.Dispose()
            dbSet.CloseDB()
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' With PackingCode Nothing, all of the company's packing rows are returned. Any other value,
    ''' including an empty string, adds an exact-match parameter filter.
    ''' </summary>
    Public Shared Function LookupPacking(ByRef dbSet As DBsetting, ByVal CompanyID As Integer, Optional ByVal PackingCode As String = Nothing) As DataSet
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter

        dbSet.OpenDB()
        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = dbSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text

        da.SelectCommand.CommandText = "SELECT * FROM tblPacking " _
               & "WHERE COMPANYID = " & CompanyID & ""

        If Not PackingCode Is Nothing Then
            da.SelectCommand.CommandText += " AND PACKINGCODE = @PackingCode "
            da.SelectCommand.Parameters.AddWithValue("@PackingCode", PackingCode)
        End If

        Try
            da.Fill(ds, "ITEM")
        Finally
            da.Dispose()
            dbSet.CloseDB()
        End Try
        Return ds
    End Function

    'Refresh Packing Detail
    Public Shared Function LookupPackingDetail(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, ByVal value As String) As DataSet
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter

        ' TOP 1 without ORDER BY means that when several rows share a PACKINGCODE, for example one
        ' per item, the server decides which single row comes back.
        Dim strSql As String = "SELECT TOP 1 * FROM tblPacking " _
            & "WHERE COMPANYID = " & CompanyID & " AND PACKINGCODE = @PackingCode "

        DBSet.OpenDB()
        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text

        da.SelectCommand.CommandText = strSql
        da.SelectCommand.Parameters.AddWithValue("@PackingCode", value)

        Try
            da.Fill(ds, "Ds")
        Finally
            da.Dispose()
            DBSet.CloseDB()
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' With fromAlternate False, the method returns alternates whose REFERENCECODE equals ItemCode
    ''' as passed. With True, ItemCode is trimmed and upper-cased, so it must not be Nothing, and
    ''' the results are ordered by LMU descending.
    ''' </summary>
    Public Shared Function LookupItemAlternate(ByRef dbSet As DBsetting, ByVal ItemCode As String, ByVal CompanyID As Integer, _
            ByVal fromAlternate As Boolean, Optional ByVal Condition As String = Nothing) As DataSet
        dbSet.OpenDB()
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter
        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = dbSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text

        If Not fromAlternate Then
            ' The parameter is not trimmed here, unlike the fromAlternate branches, so surrounding
            ' spaces prevent a match.
            da.SelectCommand.CommandText = "SELECT A.* FROM tblItemAlternate AS A WHERE REFERENCECODE = @ItemCode AND COMPANYID = " & CompanyID & " ORDER BY A.REFERENCECODE"
            da.SelectCommand.Parameters.AddWithValue("@ItemCode", ItemCode)
        Else
            If Not Condition Is Nothing AndAlso Not Condition.Trim = String.Empty Then
                ' The one @ItemCode parameter feeds both tests. Without % or _ in the value, the
                ' LIKE acts as equality, so "ab1" becomes "AB1" and both columns must equal "AB1".
                ' Condition is inserted inside the parentheses after the LIKE group, so it needs a
                ' leading " AND" or " OR".
                da.SelectCommand.CommandText = "SELECT A.* FROM tblItemAlternate AS A " _
                & "WHERE (REFERENCECODE = @ItemCode" _
                & " AND (ITEMCODE LIKE @ItemCode)" & Condition & ") AND COMPANYID = " & CompanyID _
                & " ORDER BY LMU DESC "
                da.SelectCommand.Parameters.AddWithValue("@ItemCode", ItemCode.Trim.ToUpper)
            Else
                da.SelectCommand.CommandText = "SELECT A.* FROM tblItemAlternate AS A " _
                                            & "WHERE (REFERENCECODE = @ItemCode" _
                                            & " AND (ITEMCODE LIKE @ItemCode)) AND COMPANYID = " & CompanyID & " " _
                                            & "ORDER BY LMU DESC "
                da.SelectCommand.Parameters.AddWithValue("@ItemCode", ItemCode.Trim.ToUpper)
            End If
        End If

        Try
            da.Fill(ds, "ITEM")
        Finally
            da.Dispose()
            dbSet.CloseDB()
        End Try
        Return ds
    End Function
#End Region
#Region "tblLocation"
    ''' <summary>
    ''' Reads locations of every company with RECORDSTATUS 1 or 4, capped by RecordLimit (2000 by
    ''' default). Condition follows an AND, so it must be a bare predicate without a leading
    ''' connector. It is checked only for Nothing, not for blank text as in LookupItemPacking.
    ''' </summary>
    Public Shared Function LookupLocation(ByRef dbSet As DBsetting, Optional ByVal RecordLimit As Integer = 2000, Optional ByVal Condition As String = Nothing) As DataSet
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter

        dbSet.OpenDB()
        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = dbSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text

        If Not Condition Is Nothing Then
            da.SelectCommand.CommandText = "SELECT TOP " & RecordLimit & " L.* FROM tblLocation AS L WHERE RECORDSTATUS IN (1,4) AND " & Condition & " ORDER BY L.LOCATIONCODE"
        Else
            da.SelectCommand.CommandText = "SELECT TOP " & RecordLimit & " L.* FROM tblLocation AS L WHERE RECORDSTATUS IN (1,4) ORDER BY L.LOCATIONCODE"
        End If

        Try
            da.Fill(ds, "LOCATION")
        Finally
            da.Dispose()
            dbSet.CloseDB()
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' Reads the LOCATION table ordered by LocCode, with no status or company filter. Only
    ''' intRowLimit -1 removes the TOP clause.
    ''' </summary>
    Public Shared Function LookupLocationBasic(ByRef dbSet As DBsetting, Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter

        dbSet.OpenDB()
        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = dbSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        Dim strSelLimit As String = ""
        If intRowLimit <> -1 Then strSelLimit = "TOP " & intRowLimit

        da.SelectCommand.CommandText = "SELECT " & strSelLimit & " L.* FROM LOCATION AS L ORDER BY L.LocCode"

        Try
            da.Fill(ds, "LOCATION")
        Finally
            da.Dispose()
            dbSet.CloseDB()
        End Try
        Return ds
    End Function

    'IF COMPANYID AS INDEX FOR LOCATION LOOKUP AS FIXED ITEM are in same company
    Public Shared Function LookupLocationFixedItem(ByRef dbSet As DBsetting, ByVal CompanyID As Integer) As DataSet
        ' This uses the same status filter as LookupLocation but is limited to one company and has
        ' no row cap.
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter

        dbSet.OpenDB()
        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = dbSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT L.* FROM tblLocation AS L WHERE RECORDSTATUS IN (1,4) AND COMPANYID = " & CompanyID & " ORDER BY L.LOCATIONCODE"


        Try
            da.Fill(ds, "LOCATION")
        Finally
            da.Dispose()
            dbSet.CloseDB()
        End Try
        Return ds
    End Function
#End Region
#Region "Maintain Table"
    'Retrieve Default Color/Size
    Public Shared Function LookupLabel(ByRef dbSet As DBsetting, ByRef CompanyID As Integer, ByVal TableType As String) As DataSet
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter
        dbSet.OpenDB()
        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = dbSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        ' The comparison is exact and case-sensitive. Any other TableType, including "color" or
        ' Nothing, reads code and description columns from tblSize instead of tblColor.
        If TableType = "COLOR" Then
            da.SelectCommand.CommandText = "SELECT COLORCODE,COLORDESCRIPTION FROM tblColor " _
           & "WHERE COMPANYID = " & CompanyID & " "
        Else
            da.SelectCommand.CommandText = "SELECT SIZECODE, SIZEDESCRIPTION FROM tblSize " _
           & "WHERE COMPANYID = " & CompanyID & " "
        End If


        Try
            da.Fill(ds, "Ds")
        Finally
            da.Dispose()
            dbSet.CloseDB()
        End Try
        Return ds
    End Function
#End Region
End Class

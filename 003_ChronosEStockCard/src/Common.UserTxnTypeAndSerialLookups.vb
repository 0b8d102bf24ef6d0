' Reads user and group security data, transaction type definitions, items filtered by category,
' group and item type, item stock level and shelf life, serial numbers, server collations and
' alert descriptions. Most methods build SQL text around the company id, open the DBsetting
' connection and fill a named DataSet table inside Try/Finally. The Finally disposes the adapter
' and closes the connection even when Fill throws. Two scalar helpers translate between a
' transaction type's Description and its AltDescp code with a SqlDataReader, and
' GetTxnTaskCodeFromDesc can run on a connection the caller already opened. String filter values
' are passed through Functions.MakeSafeQuery and wrapped in single quotes before concatenation.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Public Class Common

#Region "CommonFunc/Call From Various Function"
    ''' <summary>
    ''' WhichTable selects which of four queries to run. All runs the four in sequence on one
    ''' adapter and connection, producing tables "User", "Group", "UserGroupRelation" and
    ''' "GroupPrivileges". These are the same names the single cases use, so callers index tables
    ''' the same way in either mode. A WhichTable value matching none of the branches returns an
    ''' empty DataSet.
    ''' </summary>
    Public Shared Function LookupUserManager(ByRef DbSet As DBsetting, ByRef CompanyID As Integer, ByVal WhichTable As UserManagerTable) As DataSet
        Dim ds As New DataSet
        Dim da As New SqlDataAdapter

        DbSet.OpenDB()
        Try
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = DbSet.DBConnection
        If WhichTable = UserManagerTable.User Then
            da.SelectCommand.CommandType = CommandType.Text
            da.SelectCommand.CommandText = "SELECT UserID,Name,Description,Status " & _
                                           "FROM SRUser WHERE CompanyID = " & CompanyID & " ORDER BY UserID ASC"
            da.Fill(ds, "User")

        ElseIf WhichTable = UserManagerTable.Group Then
            da.SelectCommand.CommandType = CommandType.Text
            da.SelectCommand.CommandText = "SELECT Name As GroupName FROM SRGroup WHERE CompanyID = " & CompanyID & " ORDER BY GroupName ASC"
            da.Fill(ds, "Group")
        ElseIf WhichTable = UserManagerTable.UserGroupRelation Then
            da.SelectCommand.CommandType = CommandType.Text
            ' The LEFT JOIN keeps every membership row from VwSRGroupUser even when no SRUser row
            ' matches, in which case UserName is NULL. The company test sits in the ON clause so
            ' only users of the same company are joined.
            da.SelectCommand.CommandText = "SELECT ug.UserID,u.Name UserName," & _
                                            "ug.GroupNAme FROM VwSRGroupUser ug " & _
                                            "LEFT JOIN SRUser u ON u.CompanyID = " & CompanyID & " AND ug.UserID = u.UserID " & _
                                            "WHERE ug.CompanyID = " & CompanyID & " ORDER By UserID, GroupName ASC"
            da.Fill(ds, "UserGroupRelation")
        ElseIf WhichTable = UserManagerTable.GroupPrivileges Then
            da.SelectCommand.CommandType = CommandType.Text
            da.SelectCommand.CommandText = "SELECT GroupName, PrivilegeName FROM VwSRGroupPrivileges WHERE CompanyID = " & CompanyID & _
                                           " ORDER BY GroupName,PrivilegeName ASC"
            da.Fill(ds, "GroupPrivileges")
        ElseIf WhichTable = UserManagerTable.All Then
            da.SelectCommand.CommandType = CommandType.Text
            da.SelectCommand.CommandText = "SELECT UserID,Name,Description,Status " & _
                                           "FROM SRUser WHERE CompanyID = " & CompanyID & " ORDER BY UserID ASC"
            da.Fill(ds, "User")
            da.SelectCommand.CommandText = "SELECT Name As GroupName FROM SRGroup WHERE CompanyID = " & CompanyID & " ORDER BY GroupName ASC"
            da.Fill(ds, "Group")
            da.SelectCommand.CommandText = "SELECT ug.UserID,u.Name UserName," & _
                                            "ug.GroupNAme FROM VwSRGroupUser ug " & _
                                            "LEFT JOIN SRUser u ON u.CompanyID = " & CompanyID & " AND ug.UserID = u.UserID " & _
                                            "WHERE ug.CompanyID = " & CompanyID & " ORDER By UserID, GroupName ASC"
            da.Fill(ds, "UserGroupRelation")
            da.SelectCommand.CommandText = "SELECT GroupName, PrivilegeName FROM VwSRGroupPrivileges WHERE CompanyID = " & CompanyID & _
                                           " ORDER BY GroupName,PrivilegeName ASC"
            da.Fill(ds, "GroupPrivileges")

        End If
        Finally
            da.Dispose()
            DbSet.CloseDB()
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' With the default False, all transaction types of the company are returned by RowNum. With
    ''' True, only types whose RowNum appears as intSrTxnTypeID in tblSrTxnType with Deleted = 1 are
    ''' returned. That mode also adds the Code and [Desc] aliases, so the column set differs between
    ''' the two modes.
    ''' </summary>
    Public Shared Function LookupSRTxnTypeByStatus(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, _
                                                  Optional ByVal OnlyVoidRecord As Boolean = False) As DataSet
        Dim ds As New DataSet
        Dim da As New SqlDataAdapter
        Dim strSql As String = String.Empty


        DBSet.OpenDB()
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text

        Try
        If OnlyVoidRecord = False Then
            strSql = "SELECT RowNUM,Description,TableName,IsVoidStock FROM TSRSRTxnType Where CompanyID = " & CompanyID
            strSql += " Order By RowNum ASC"
            da.SelectCommand.CommandText = strSql
            da.Fill(ds, "TSRSRTxnType")
        Else
            strSql = "SELECT RowNUM,Description,TableName,IsVoidStock,AltDescp AS Code,Description AS [Desc] FROM TSRSRTxnType Where CompanyID = " & CompanyID & " AND RowNum IN (SELECT intSrTxnTypeID FROM tblSrTxnType WHERE Deleted = 1)"
            strSql += " Order By RowNum ASC"
            da.SelectCommand.CommandText = strSql
            da.Fill(ds, "TSRSRTxnType")
        End If
        Finally
            da.Dispose()
            DBSet.CloseDB()
        End Try
        Return ds
    End Function

    ''' <summary>lookup TSRSRTxnType table transaction records</summary>
    ''' <param name="IncludeAddNewItem">optional parameter.Include additional "Add New"
    ''' record in the list. Return 0 in the RowNum field if UserSelect = "Add New" </param>
    ''' <param name="strwhereclause">optional parameter. String for WHERE upon lookup</param>
    Public Shared Function LookupSRTxnType(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, _
                            Optional ByVal IncludeAddNewItem As Boolean = False, Optional ByVal strwhereclause As String = "") As DataSet
        Dim ds As New DataSet
        Dim da As New SqlDataAdapter
        Dim strSql As String

        ' strwhereclause is raw SQL appended after AND. For example, "IsVoidStock = 1" for company
        ' 4 gives "... WHERE CompanyID = 4 AND IsVoidStock = 1 Order By Description ASC". A blank
        ' value adds nothing, and Nothing would fail on Trim.
        strSql = "Select RowNum,Description,TableName,OuterJoinTable,IsVoidStock,IsLimited,AltDescp,AltDescp AS Code,Description AS [Desc] " & _
                "FROM TSRSRTxnType Where CompanyID = " & CompanyID

        If strwhereclause.Trim <> String.Empty Then
            strSql = strSql & " AND " & strwhereclause
        End If
        strSql += " Order By Description ASC"

        'Begin Lookup
        DBSet.OpenDB()
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = strSql
        Try
            da.Fill(ds, "TSRSRTxnType")
        Finally
            da.Dispose()
            DBSet.CloseDB()
        End Try

        ' The "Add New" row is inserted at index 0 after the sorted fill, so it sits above the
        ' alphabetical list with RowNum 0. Its other columns, including Code and [Desc], stay
        ' DBNull. Tables(0) is the TSRSRTxnType table because it is the only table filled.
        If IncludeAddNewItem = True Then
            Dim dr As DataRow
            dr = ds.Tables(0).NewRow
            dr("RowNum") = 0
            dr("Description") = "Add New"
            dr("AltDescp") = "ADD NEW"
            ds.Tables(0).Rows.InsertAt(dr, 0)
        End If
        Return ds
    End Function

    ''' <summary>
    ''' Returns AltDescp for the type whose Description matches, falling back to Description when
    ''' AltDescp is NULL or empty. It returns String.Empty when no row matches. The description is
    ''' escaped and then upper-cased, so "Stock In" is sent as 'STOCK IN'. With OpenConnection
    ''' False, the caller must already have opened DBSet and stays responsible for closing it.
    ''' </summary>
    Public Shared Function GetTxnTaskCodeFromDesc(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, _
                                                  ByVal Description As String, Optional ByVal OpenConnection As Boolean = True) As String
        'Derive Txny Task CODE : AltDescp From TSRSRTxnType
        Dim strTxnTaskCode As String = String.Empty
        Dim cmdSR As New SqlCommand
        Dim drSR As SqlDataReader
        Dim strSQL As String = "SELECT (Case When ISNULL(AltDescp,'') = '' Then Description Else AltDescp END) " & _
                  "FROM TSRSRTxnType WHERE CompanyID = " & CompanyID & " AND Description = '" & Functions.MakeSafeQuery(Description).ToUpper & "'"
        If OpenConnection Then DBSet.OpenDB()
        Try
        cmdSR.Connection = DBSet.DBConnection
        cmdSR.CommandType = CommandType.Text
        cmdSR.CommandText = strSQL
        drSR = cmdSR.ExecuteReader
        ' Read moves to the first row and HasRows then tells whether one exists. Only that first
        ' row is used if several types share the description.
        drSR.Read()
        If drSR.HasRows Then
            If Not drSR.IsDBNull(0) Then
                strTxnTaskCode = drSR.GetString(0)
            End If
        End If
        Finally
            ' The reader is closed before the connection, because an open reader keeps the
            ' connection busy.
            If drSR IsNot Nothing Then drSR.Close()
            If OpenConnection Then DBSet.CloseDB()
            cmdSR.Dispose()
        End Try
        Return strTxnTaskCode
    End Function
    ''' <summary>
    ''' This is the reverse of GetTxnTaskCodeFromDesc: it returns the Description whose AltDescp
    ''' equals the upper-cased code, or String.Empty. A code produced by the Description fallback
    ''' finds nothing here unless some row's AltDescp holds that same text. This method always opens
    ''' and closes the connection itself.
    ''' </summary>
    Public Shared Function GetTxnTaskDescFromCode(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, _
                                                        ByVal TxnTaskCode As String) As String

        'Derive Txny Task DESC : FromDescription From TSRSRTxnType
        Dim strTxnTaskDesc As String = String.Empty
        Dim cmdSR As New SqlCommand
        Dim drSR As SqlDataReader
        Dim strSQL As String = "SELECT Description FROM TSRSRTxnType " & _
                                "WHERE CompanyID = " & CompanyID & _
                                " AND AltDescp = '" & Functions.MakeSafeQuery(TxnTaskCode).ToUpper & "'"

        DBSet.OpenDB()
        Try
        cmdSR.Connection = DBSet.DBConnection
        cmdSR.CommandType = CommandType.Text
        cmdSR.CommandText = strSQL
        drSR = cmdSR.ExecuteReader
        drSR.Read()
        If drSR.HasRows Then
            If Not drSR.IsDBNull(0) Then
                strTxnTaskDesc = drSR.GetString(0)
            End If
        End If
        Finally
            If drSR IsNot Nothing Then drSR.Close()
            DBSet.CloseDB()
            cmdSR.Dispose()
        End Try
        Return strTxnTaskDesc

    End Function

    Public Shared Function LookupSRTxnTypeDetail(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, _
                                                 ByVal value As String) As DataSet
        Dim ds As New DataSet
        Dim da As New SqlDataAdapter
        Dim strSql As String
        ' Matches Description exactly after escaping and, unlike GetTxnTaskCodeFromDesc, without
        ' upper-casing. It returns every column of the matching rows ordered by RowNum.
        strSql = "Select * from TSRSRTxnType where CompanyID = " & CompanyID & " and " & _
                  "Description='" & Functions.MakeSafeQuery(value) & "' order by RowNum"
        DBSet.OpenDB()
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = strSql
        Try
            da.Fill(ds, "TSRSRTxnType")
        Finally
            da.Dispose()
            DBSet.CloseDB()
        End Try
        Return ds
    End Function
    Public Shared Function LookupItembyGroupAndCategory(ByRef dbconn As DBsetting, ByVal CompanyID As Integer, _
                                                        ByVal arrItemCategory As ArrayList, ByVal arrItemGroup As ArrayList, _
                                                        Optional ByVal ItemType As ItemType = ItemType.Inventory) As DataSet

        Dim ds As New DataSet
        Dim da As New SqlDataAdapter
        Dim ctr As Integer

        ' When both lists are Nothing, an empty DataSet with no tables is returned without opening
        ' the connection.
        If arrItemCategory Is Nothing And arrItemGroup Is Nothing Then
            Return ds
        End If

        dbconn.OpenDB()

        Dim strItemCategoryCode As New System.Text.StringBuilder
        Dim strItemGroupCode As New System.Text.StringBuilder

        If arrItemGroup IsNot Nothing Then
            ' Each code is escaped, quoted and comma-joined. For example, ["G1","G2"] becomes
            ' 'G1','G2' for the IN list.
            For ctr = 0 To arrItemGroup.Count - 1
                If strItemGroupCode.ToString <> String.Empty Then
                    strItemGroupCode.Append(",")
                End If
                strItemGroupCode.Append("'" & Functions.MakeSafeQuery(arrItemGroup(ctr).ToString) & "'")
            Next
        End If


        If arrItemCategory IsNot Nothing Then
            For ctr = 0 To arrItemCategory.Count - 1
                If strItemCategoryCode.ToString <> String.Empty Then
                    strItemCategoryCode.Append(",")
                End If
                strItemCategoryCode.Append("'" & Functions.MakeSafeQuery(arrItemCategory(ctr).ToString) & "'")
            Next
        End If

        ' the item types' groups that GetIItemTypeWhereClauseString names, joined as LookupItembyKeyword joins them
        Dim strItemTypeJoin As String = "left join T_ItemType on TSRItem.TypeID = T_ItemType.ItemTypeID " & _
                                     "left join T_ItemTypeGroup on T_ItemType.GroupID = T_ItemTypeGroup.GroupID "
        'Begin Lookup
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = dbconn.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        ' The branch is chosen by which lists produced text. Lists that are present but empty fall
        ' through to the last branch, which filters only by company and item type. The text from
        ' GetIItemTypeWhereClauseString follows a complete condition and precedes Order By, so it
        ' has to be empty or start with its own AND.
        If strItemCategoryCode.ToString <> String.Empty And strItemGroupCode.ToString <> String.Empty Then
            da.SelectCommand.CommandText = "SELECT TSRItem.* FROM TSRItem " & strItemTypeJoin & "WHERE CompanyID = " & CompanyID & " AND UPPER(CategoryCode) in (" & _
                                            strItemCategoryCode.ToString & ") AND GroupCode in(" & _
                                             strItemGroupCode.ToString & ") " & GetIItemTypeWhereClauseString(ItemType) & " Order By Code Asc"

        ElseIf strItemCategoryCode.ToString <> String.Empty And strItemGroupCode.ToString = String.Empty Then
            da.SelectCommand.CommandText = "SELECT TSRItem.* FROM TSRItem " & strItemTypeJoin & "WHERE CompanyID = " & CompanyID & _
                                             " AND UPPER(CategoryCode) in (" & strItemCategoryCode.ToString & ") " & _
                                             GetIItemTypeWhereClauseString(ItemType) & " Order By Code Asc"
        ElseIf strItemCategoryCode.ToString = String.Empty And strItemGroupCode.ToString <> String.Empty Then
            da.SelectCommand.CommandText = "SELECT TSRItem.* FROM TSRItem " & strItemTypeJoin & "WHERE CompanyID = " & CompanyID & _
                                       " AND UPPER(GroupCode) in (" & strItemGroupCode.ToString & ") " & _
                                       GetIItemTypeWhereClauseString(ItemType) & " Order By Code Asc"
        Else
            da.SelectCommand.CommandText = "SELECT TSRItem.* FROM TSRItem " & strItemTypeJoin & "WHERE CompanyID = " & CompanyID & _
                                        " " & GetIItemTypeWhereClauseString(ItemType) & " Order By Code Asc"
        End If


        Try
            da.Fill(ds, "TSRItem")
        Finally
            da.Dispose()
            dbconn.CloseDB()
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' With arrItemCode Nothing or empty, every item of the company is returned. Otherwise
    ''' ["A1","B2"] adds "AND A.ItemCode in('A1','B2')". ItemCode is aliased ITEM_CODE and the rows
    ''' are ordered by it.
    ''' </summary>
    Public Shared Function LookupItemLevelAndShelfLife(ByRef dbconn As DBsetting, ByVal CompanyID As Integer, Optional ByVal arrItemCode As ArrayList = Nothing) As DataSet

        Dim ds As New DataSet
        Dim da As New SqlDataAdapter

        Dim sql As New System.Text.StringBuilder
        Dim strItemCode As New System.Text.StringBuilder
        Dim ctr As Integer

        If arrItemCode IsNot Nothing Then
            For ctr = 0 To arrItemCode.Count - 1
                If strItemCode.ToString <> String.Empty Then
                    strItemCode.Append(",")
                End If
                strItemCode.Append("'" & Functions.MakeSafeQuery(arrItemCode(ctr).ToString) & "'")
            Next
        End If

        sql.Append("SELECT A.ItemCode AS ITEM_CODE, A.Item_ID, A.CreateDate,A.BaseLevel,A.ItemLevel, ")
        sql.Append("A.LastUpdateDate, A.DateMonitorDisplay  from vw_ItemLevelAndShelfLife A ")
        sql.Append("WHERE A.Companyid = " & CompanyID)
        If strItemCode.ToString <> String.Empty Then
            sql.Append(" AND A.ItemCode in(" & strItemCode.ToString & ")")
        End If
        sql.Append(" ORDER BY A.ItemCode")
        dbconn.OpenDB()
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = dbconn.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = sql.ToString
        Try
            da.Fill(ds, "ItemLevelAndShelfLife")
        Finally
            da.Dispose()
            dbconn.CloseDB()
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' A RowLimit of -1 omits TOP. For example, RowLimit 50 with IncludeZeroQty False for company 7
    ''' gives "SELECT Top 50 SN,ItemCode,Description FROM TSRSerialNo WHERE CurQty &gt; 0 AND
    ''' Companyid = 7 Order By SN Desc". Because of the descending sort, TOP keeps the highest
    ''' serial numbers, and RowLimit 0 returns no rows.
    ''' </summary>
    Public Shared Function LookupSerialNoBasic(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, Optional ByVal RowLimit As Integer = -1, Optional ByVal IncludeZeroQty As Boolean = False) As DataSet
        Dim strSQL As String = ""
        Dim ds As New DataSet
        Dim da As New SqlDataAdapter
        Dim contraint As String = ""

        DBSet.OpenDB()
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text

        strSQL = "SELECT"
        If RowLimit <> -1 Then
            strSQL = strSQL & " Top " & RowLimit
        End If

        strSQL += " SN,ItemCode,Description FROM TSRSerialNo WHERE"
        If IncludeZeroQty = False Then
            strSQL += " CurQty > 0 AND"
        End If
        strSQL = strSQL & " Companyid = " & CompanyID & " Order By SN Desc"
        da.SelectCommand.CommandText = strSQL.Trim
        Try
            da.Fill(ds, "SerialNo")
        Finally
            da.Dispose()
            DBSet.CloseDB()
        End Try

        Return ds
    End Function

#End Region

    Public Shared Sub LookupDatabaseCollation(ByRef DBSet As DBsetting, ByRef glk As GridLookUpEdit)
        Dim ds As New DataSet
        Dim da As New SqlDataAdapter

        ' Collations are loaded only when the control has no DataSource yet, so later calls reuse
        ' the bound list without querying again.
        If glk.Properties.DataSource Is Nothing Then
            Try
                'Begin Lookup
                DBSet.OpenDB()
                da.SelectCommand = New SqlCommand
                da.SelectCommand.Connection = DBSet.DBConnection
                da.SelectCommand.CommandType = CommandType.Text
                da.SelectCommand.CommandText = "SELECT name,description FROM sys.fn_helpcollations()"
                da.Fill(ds, "Collation")
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                da.Dispose()
                DBSet.CloseDB()
                ' Binding happens in Finally, even after the error message. If Fill failed,
                ' ds.Tables("Collation") is Nothing, so the DataSource stays empty and the next
                ' call tries the query again. The collation name serves as both the displayed text
                ' and the value.
                glk.Properties.DataSource = ds.Tables("Collation")
                glk.Properties.DisplayMember = "name"
                glk.Properties.ValueMember = "name"
                glk.Properties.PopupFormMinSize = Functions._MinimumLookupPopUpSize
            End Try
        End If
    End Sub

    Public Shared Function LookupAlertEvent(ByRef DBSet As DBsetting, ByRef CompanyID As Integer) As DataSet
        Dim ds As New DataSet
        Dim da As New SqlDataAdapter
        DBSet.OpenDB()
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        ' Reads AlertDesc from every row of Tsralertmaster into the TSRAlertMaster table, with no
        ' company condition in the query.
        da.SelectCommand.CommandText = "Select AlertDesc from Tsralertmaster"
        Try
            da.Fill(ds, "TSRAlertMaster")
        Finally
            da.Dispose()
            DBSet.CloseDB()
        End Try
        Return ds
    End Function


End Class

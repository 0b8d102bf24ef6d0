' Reads company, admin, unit-of-measure and system-setting records, and answers whether a sales
' order number, a supplier, customer or item code, an item EPC, a task description or a general
' code already exists for a company. Most methods follow one pattern: call OpenDB on the DBsetting
' passed in, build a text SQL command on its DBConnection, fill a DataSet or read a SqlDataReader,
' then dispose and call CloseDB before returning. Callers therefore get a disconnected DataSet or
' a plain Boolean rather than a live reader. GetExistAdmin calls LookupExistAdmin with the
' session's gc_dbSet and gn_company_id and writes the result into two globals. Text values go
' through CPMEncStr before they are quoted into the SQL.
#Region "Imports"

Imports System.Data.SqlClient
Imports System.Media
Imports System.Web.HttpUtility
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns

#End Region

Partial Public Class Common

    'Validated if existing admin
    Public Shared Function GetExistAdmin() As Boolean


        ' Starts as False, so the caller sees False when no active user is found or the lookup
        ' throws. In either case the two globals keep whatever they held before.
        GetExistAdmin = False

        Try

            ' Uses the session's gc_dbSet and gn_company_id, so the answer is always for the
            ' currently loaded company.
            Dim ds As DataSet = Common.LookupExistAdmin(gc_dbSet, gn_company_id)

            Dim dr As DataRow
            If IsDataSetHasRows(ds) Then

                ' Only the first row is read. LookupExistAdmin already limits the result to one
                ' row: the active user with the lowest ID.
                dr = ds.Tables(0).Rows(0)

                ' DataRow column lookup by name falls back to a case-insensitive match, so
                ' "Username" finds the selected UserName column. FullName is FirstName + ' ' +
                ' LastName; for example "Ann" and "Lee" give "Ann Lee".
                gn_get_exist_username = dr("Username").ToString
                gn_getexist_loginName = dr("FullName").ToString
                GetExistAdmin = True

            End If

        Catch ex As Exception
            ' Any failure, including failing to open the database, is reported as "no admin"
            ' rather than rethrown.
            GetExistAdmin = False

        End Try

    End Function

    'Lookup Exist Admin
    Public Shared Function LookupExistAdmin(ByRef dbset As DBsetting, ByVal company_id As Integer) As DataSet

        dbset.OpenDB()
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter
        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = dbset.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        ' TOP 1 with ORDER BY ID makes the pick deterministic: the lowest-ID user whose Active
        ' flag is 'Y'. The result table is named "Username", but GetExistAdmin reads it by index
        ' 0.
        da.SelectCommand.CommandText = "Select top 1 UserName, (FirstName+' '+LastName)as FullName from tbUser where CompanyID=" & _
                                        company_id & _
                                        " and Active='Y' Order by ID"
        da.Fill(ds, "Username")
        da.Dispose()
        dbset.CloseDB()
        Return ds

    End Function
    ''' <summary>
    ''' Returns one table, "tpCompanyProfile", holding the tbCompany row whose ID is company_id, or
    ''' no rows when none matches. Name, TelNo, FaxNo and DisplayAddress are selected a second time
    ''' under the aliases CompanyName, Telephone, Fax and Address. A consumer bound to either set of
    ''' names therefore finds its column.
    ''' </summary>
    Public Shared Function LookupCompanyProfile(ByRef dbSet As DBsetting, ByVal company_id As Integer) As DataSet

        dbSet.OpenDB()
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter
        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = dbSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT [Name],[CompanyNo],[ContactPerson],[TelNo] " & _
                                        ",[TelNo2] ,[FaxNo],[DisplayAddress] " & _
                                        ",[Name] AS CompanyName,[TelNo] AS Telephone,[FaxNo] AS Fax,[DisplayAddress] AS Address " & _
                                        ",[Address2],[Address3],[Address4],[Postal],[City],[State],[Region] FROM [tbCompany] where ID=" & company_id

        da.Fill(ds, "tpCompanyProfile")
        da.Dispose()
        dbSet.CloseDB()
        Return ds


    End Function

    'Get UOM
    Public Shared Function LookupUOM(ByRef dbSet As DBsetting, ByVal CompanyID As Integer, Optional ByVal OnlyVoidRecord As Boolean = False) As DataSet
        dbSet.OpenDB()
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter
        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = dbSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        ' Both branches leave out the row with ID 1 and list the highest IDs first.
        ' OnlyVoidRecord=True narrows the list to rows with Void=1, while the default returns
        ' voided and non-voided rows alike. Either way the result lands in a table named "tbUOM".
        If OnlyVoidRecord = False Then
            da.SelectCommand.CommandText = "Select * from tbUOM Where CompanyID=" & CompanyID & " AND ID <> 1 order by ID DESC"
            da.Fill(ds, "tbUOM")
        Else
            da.SelectCommand.CommandText = "Select * from tbUOM Where CompanyID=" & CompanyID & " AND ID <> 1  AND Void=1 order by ID DESC"
            da.Fill(ds, "tbUOM")
        End If
        da.Dispose()
        dbSet.CloseDB()
        Return ds

    End Function

    'To retrieve the details of selected uom
    Public Shared Function LookupUOMDetail(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, ByVal value As String) As DataSet
        Dim DataSet As New DataSet
        Dim DataAdapter As New SqlClient.SqlDataAdapter
        Dim strSQL As String

        value = CPMEncStr(value)

        ' Matches the exact UOM text within the company and returns at most one row (ID, UOM,
        ' Description). CompanyID is passed ByRef but only read here.
        strSQL = "SELECT TOP (1) UOM.ID, UOM.UOM, UOM.Description " & _
                 "FROM tbUOM AS UOM " & _
                 "WHERE UOM.CompanyID = " & CompanyID & _
                 " AND UOM.UOM = '" & value & "'"


        'Open database connection
        DBSet.OpenDB()

        DataAdapter.SelectCommand = New SqlClient.SqlCommand
        DataAdapter.SelectCommand.Connection = DBSet.DBConnection
        DataAdapter.SelectCommand.CommandType = CommandType.Text
        DataAdapter.SelectCommand.CommandText = strSQL
        DataAdapter.Fill(DataSet, "tbUOM")

        DataAdapter.Dispose()

        'Close database connection
        DBSet.CloseDB()

        'Return the lookup result
        Return DataSet

    End Function

    'Lookup System Setting Value for Picking Label Type
    Public Shared Function LookupSystemPickingLabelSetting(ByRef dbSet As DBsetting, ByVal CompanyID As Integer, ByVal Type As String) As DataSet

        dbSet.OpenDB()
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter
        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = dbSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        ' Rows are matched on both CompanyID and Name = Type. Every returned row shares that one
        ' name, so ORDER BY Name does not fix the order among duplicates.
        da.SelectCommand.CommandText = "select * from tbSysSetting where CompanyID = " & CompanyID & " and Name = '" & CPMEncStr(Type) & "'" & _
                                        " order by Name asc"
        da.Fill(ds, "tbSysSetting")

        da.Dispose()
        dbSet.CloseDB()

        Return ds

    End Function

    'Check if sales order no is duplicated
    Public Shared Function IsValidSalesOrderNo(ByRef Dbset As DBsetting, ByVal SalesOrder As String, ByVal CompanyID As Integer) As Boolean
        Dbset.OpenDB()
        Dim Ds As New DataSet
        Dim Da As New SqlClient.SqlDataAdapter
        Da.SelectCommand = New SqlClient.SqlCommand
        Da.SelectCommand.Connection = Dbset.DBConnection
        Da.SelectCommand.CommandType = CommandType.Text
        ' Returns True when the number is already in use. The number is trimmed and upper-cased
        ' first, so " so-001 " is looked up as "SO-001".
        Da.SelectCommand.CommandText = "Select ID from tbSalesOrder where SalesOrderNo = '" & CPMEncStr(SalesOrder.Trim.ToUpper) & "' and CompanyId='" & CompanyID & "'"
        Da.Fill(Ds)

        ' Both exits call CloseDB and dispose the adapter and DataSet before returning, so neither
        ' path leaves them to the caller.
        If Ds.Tables(0).Rows.Count > 0 Then
            Dbset.CloseDB()
            Da.Dispose()
            Ds.Dispose()
            Return True
        End If

        Dbset.CloseDB()
        Da.Dispose()
        Ds.Dispose()
        Return False
    End Function

    'Check if supplier code is duplicated
    Public Shared Function IsSupplierCodeDuplicate(ByRef Dbset As DBsetting, ByVal SuppCode As String, ByVal CompanyID As Integer) As Boolean
        Dim Ds As New DataSet
        Dim Da As New SqlClient.SqlDataAdapter
        Da.SelectCommand = New SqlClient.SqlCommand
        ' No OpenDB call comes before this. SqlDataAdapter.Fill opens a closed connection itself
        ' and returns it to its prior state afterwards.
        Da.SelectCommand.Connection = Dbset.DBConnection
        Da.SelectCommand.CommandType = CommandType.Text
        ' Uses the same trim and upper-case rule as the sales order check: "ab12 " is checked as
        ' "AB12".
        Da.SelectCommand.CommandText = "Select ID from tbSupplier where SuppCode = '" & CPMEncStr(SuppCode.Trim.ToUpper) & "' and CompanyId='" & CompanyID & "'"
        Da.Fill(Ds)

        If Ds.Tables(0).Rows.Count > 0 Then
            Dbset.CloseDB()
            Da.Dispose()
            Ds.Dispose()
            Return True
        End If

        Dbset.CloseDB()
        Da.Dispose()
        Ds.Dispose()
        Return False
    End Function

    'Check if txn task description is duplicated
    Public Shared Function IsTxnTaskDescriptionDuplicate(ByRef Dbset As DBsetting, ByVal TxnTxnDesc As String, ByVal CompanyID As Integer) As Boolean

        Dim objCmd As New SqlCommand
        ' Only the presence of a row matters. HasRows is tested without calling Read, and the
        ' description is trimmed and upper-cased the same way as the codes above.
        IsTxnTaskDescriptionDuplicate = False
        Dbset.OpenDB()
        objCmd.Connection = Dbset.DBConnection
        objCmd.CommandType = CommandType.Text
        Dim objDr As SqlDataReader
        objCmd.CommandText = "Select ID from tbTxnTask where Description = '" & CPMEncStr(TxnTxnDesc.Trim.ToUpper) & "'" & _
                             " and CompanyId=" & CompanyID

        objDr = objCmd.ExecuteReader

        If objDr.HasRows Then
            IsTxnTaskDescriptionDuplicate = True
        Else
            IsTxnTaskDescriptionDuplicate = False
        End If

        ' The reader is closed before CloseDB, because a connection with an open reader cannot run
        ' other commands.
        objDr.Close()
        Dbset.CloseDB()
        objCmd.Dispose()
    End Function

    'Check if item has been defined with category.
    '1 = undefined [Only 1 category already assigned to this item]
    '0 = defined
    Public Shared Function IsItemCategoryDefined(ByRef dbset As DBsetting, ByVal CompanyId As Integer, ByVal ItemCode As String) As Boolean
        Dim objCmd As New SqlClient.SqlCommand
        Dim objDr As SqlDataReader


        dbset.OpenDB()

        objCmd.CommandType = CommandType.Text
        objCmd.Connection = dbset.DBConnection
        ' vwItemCateory supplies a count per item code.
        objCmd.CommandText = "SELECT CountValue FROM [vwItemCateory] WHERE CompanyID = " & CompanyId & " AND ItemCode = '" & CPMEncStr(ItemCode) & "'"
        objDr = objCmd.ExecuteReader

        objDr.Read()
        ' The result is inverted relative to the count: CountValue 2 gives False, while 0 or no
        ' row at all gives True. AndAlso keeps GetInt32 from running when Read found no row.
        If objDr.HasRows AndAlso objDr.GetInt32(0) > 0 Then
            IsItemCategoryDefined = False
        Else
            IsItemCategoryDefined = True
        End If

        objDr.Close()
        objCmd.Dispose()
        dbset.CloseDB()
    End Function
    ''' <summary>
    ''' Reads the AllowedShowCustomizeReportMenu setting with no CompanyID filter, so the first row
    ''' the server returns decides. A Value above zero gives True; zero, a negative value or no row
    ''' gives False.
    ''' </summary>
    Public Shared Function IsAllowedShowCustomizeReportMenu(ByRef dbset As DBsetting) As Boolean
        Dim objCmd As New SqlClient.SqlCommand
        Dim objDr As SqlDataReader


        dbset.OpenDB()

        objCmd.CommandType = CommandType.Text
        objCmd.Connection = dbset.DBConnection
        objCmd.CommandText = "SELECT Value FROM tbSysSetting WHERE name ='AllowedShowCustomizeReportMenu'"
        objDr = objCmd.ExecuteReader

        objDr.Read()
        If objDr.HasRows AndAlso objDr.GetInt32(0) > 0 Then
            IsAllowedShowCustomizeReportMenu = True
        Else
            IsAllowedShowCustomizeReportMenu = False
        End If

        objDr.Close()
        objCmd.Dispose()
        dbset.CloseDB()
    End Function

    'Check if Customer code is duplicated
    Public Shared Function IsCustomerCodeDuplicate(ByRef dbset As DBsetting, ByVal CustCode As String, ByVal CompanyID As Integer) As Boolean
        Dim Ds As New DataSet
        Dim Da As New SqlClient.SqlDataAdapter
        Da.SelectCommand = New SqlClient.SqlCommand
        dbset.OpenDB()
        Da.SelectCommand.Connection = dbset.DBConnection
        Da.SelectCommand.CommandType = CommandType.Text
        ' Trims and upper-cases the code the same way as the supplier check. Unlike that method,
        ' this one opens the connection explicitly before filling.
        Da.SelectCommand.CommandText = "Select ID from tbCustomer where CustCode = '" & CPMEncStr(CustCode.Trim.ToUpper) & "' and CompanyId='" & CompanyID & "'"
        Da.Fill(Ds)

        If Ds.Tables(0).Rows.Count > 0 Then
            Da.Dispose()
            dbset.CloseDB()
            Return True
        End If
        Da.Dispose()
        dbset.CloseDB()
        Return False
    End Function

    'Check if ItemCode is duplicated
    Public Shared Function IsItemCodeDuplicate(ByRef Dbset As DBsetting, ByVal ItemCode As String, ByVal CompanyID As Integer) As Boolean
        'Do not check duplicate if empty data
        If ItemCode Is Nothing OrElse ItemCode.Trim = String.Empty Then
            ' An empty or whitespace-only code returns False without touching the database.
            Return False
        End If

        Dim Ds As New DataSet
        Dim Da As New SqlClient.SqlDataAdapter
        Dbset.OpenDB()
        Da.SelectCommand = New SqlClient.SqlCommand
        Da.SelectCommand.Connection = Dbset.DBConnection
        Da.SelectCommand.CommandType = CommandType.Text
        ' Unlike the supplier and customer checks, the code is neither trimmed nor upper-cased
        ' here, so the value is matched as given.
        Da.SelectCommand.CommandText = "Select ID from tbItem where (ItemCode = '" & CPMEncStr(ItemCode) & "')" & _
                                       " and CompanyId='" & CompanyID & "'"
        Da.Fill(Ds)

        If Ds.Tables(0).Rows.Count > 0 Then
            Da.Dispose()
            Dbset.CloseDB()
            Return True
        End If

        Da.Dispose()
        Dbset.CloseDB()
        Return False
    End Function

    'Check if Item EPC is duplicated
    Public Shared Function IsItemEpcDuplicated(ByRef Dbset As DBsetting, ByVal ItemEPC As String, ByVal CompanyID As Integer, Optional ByVal ItemCode As String = Nothing) As Boolean
        'Do not check duplicate if empty data
        If ItemEPC Is Nothing OrElse ItemEPC.Trim = String.Empty Then
            ' A missing or blank EPC counts as not duplicated and skips the query.
            Return False
        End If

        Dim Ds As New DataSet
        Dim Da As New SqlClient.SqlDataAdapter
        Dbset.OpenDB()
        Da.SelectCommand = New SqlClient.SqlCommand
        Da.SelectCommand.Connection = Dbset.DBConnection
        Da.SelectCommand.CommandType = CommandType.Text
        ' When ItemCode is given, rows whose trimmed ItemCode equals that code upper-cased and
        ' trimmed are excluded. An item being edited therefore does not count its own EPC. For
        ' example, an EPC stored only on item "IT01", checked with ItemCode "it01 ", filters out
        ' that row and yields False.
        Da.SelectCommand.CommandText = "Select ID from tbItem where ItemEPC = '" & CPMEncStr(ItemEPC) & "'" & _
                                       " and CompanyId='" & CompanyID & "'" & _
                                       IIf(ItemCode Is Nothing, "", " AND RTRIM(LTRIM(ItemCode)) <> '" & CPMEncStr(ItemCode).ToUpper.Trim & "'").ToString
        Da.Fill(Ds)

        If Ds.Tables(0).Rows.Count > 0 Then
            Da.Dispose()
            Dbset.CloseDB()
            Return True
        End If

        Da.Dispose()
        Dbset.CloseDB()
        Return False
    End Function

    ''' <summary>
    ''' GeneralOption selects which table and column the code is checked against, and the code is
    ''' trimmed but not upper-cased. "Issue Reason" and "Adjustment Reason" run the identical
    ''' tbGeneral.GCode query. The "Item Custom" branch matches tbItemCustom.ItemCode without a
    ''' CompanyID filter.
    ''' </summary>
    Public Shared Function IsGeneralCodeDuplicated(ByRef dbset As DBsetting, ByVal GeneralOption As String, ByVal GeneralCode As String, ByVal CompanyID As Integer) As Boolean
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter
        da.SelectCommand = New SqlClient.SqlCommand
        dbset.OpenDB()
        da.SelectCommand.Connection = dbset.DBConnection
        da.SelectCommand.CommandType = CommandType.Text

        If GeneralOption = "Supplier" Then
            da.SelectCommand.CommandText = "SELECT Top 1 ID FROM [tbSupplier] where SuppCode = '" & CPMEncStr(GeneralCode.Trim) & _
                                           "' and CompanyId='" & CompanyID & "'"
        ElseIf GeneralOption = "Customer" Then
            da.SelectCommand.CommandText = "SELECT Top 1 ID FROM [tbCustomer] where CustCode = '" & CPMEncStr(GeneralCode.Trim) & _
                                           "' and CompanyId='" & CompanyID & "'"
        ElseIf GeneralOption = "UOM" Then
            da.SelectCommand.CommandText = "SELECT Top 1 ID FROM [tbUOM] where UOM = '" & CPMEncStr(GeneralCode.Trim) & _
                                           "' and CompanyId='" & CompanyID & "'"
        ElseIf GeneralOption = "Item Category" Then
            da.SelectCommand.CommandText = "SELECT Top 1 ID FROM [tbCustomer] where CategoryType = '" & CPMEncStr(GeneralCode.Trim) & _
                                           "' and CompanyId='" & CompanyID & "'"
        ElseIf GeneralOption = "Issue Reason" Then
            da.SelectCommand.CommandText = "SELECT Top 1 ID FROM [tbGeneral] where GCode = '" & CPMEncStr(GeneralCode.Trim) & _
                                           "' and CompanyId='" & CompanyID & "'"
        ElseIf GeneralOption = "Item Custom" Then
            da.SelectCommand.CommandText = "SELECT Top 1 ID FROM [tbItemCustom] where ItemCode = '" & CPMEncStr(GeneralCode.Trim) & "'"

        ElseIf GeneralOption = "Adjustment Reason" Then
            da.SelectCommand.CommandText = "SELECT Top 1 ID FROM [tbGeneral] where GCode = '" & CPMEncStr(GeneralCode.Trim) & _
                                           "' and CompanyId='" & CompanyID & "'"

        ElseIf GeneralOption = "Load Document" Then
            da.SelectCommand.CommandText = "SELECT Top 1 ID FROM [tbLoadDocument] where LoadDNo = '" & CPMEncStr(GeneralCode.Trim) & _
                                           "' and CompanyId='" & CompanyID & "'"

        End If

        ' TOP 1 keeps the result to at most one row, enough to answer whether the code exists.
        da.Fill(ds)

        ' Both branches dispose the adapter and call CloseDB before returning the answer.
        If ds.Tables(0).Rows.Count > 0 Then
            da.Dispose()
            dbset.CloseDB()
            Return True
        Else
            da.Dispose()
            dbset.CloseDB()
            Return False
        End If
    End Function

End Class

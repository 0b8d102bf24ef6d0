' Resolves lookup codes to numeric IDs and loads code and description lists from lookup tables
' into DataSets, mostly for filling drop-down lists. Each method follows the same path: it opens
' the connection held by the passed DBsetting, attaches a SqlDataAdapter or SqlCommand to that
' shared DBConnection, runs one SELECT, and closes the connection before returning. Several list
' queries add a RecordStatus column, set to 0 for rows from a main table and 2 for rows from its
' matching status table, and sort on it first so that main rows come before status rows. The ID
' lookups return -1 when no row matches the code.
Imports System.Data.SqlClient

Partial Public Class Common

#Region "Update Sequence Lookup Table"


    ''' <summary>
    ''' Get ID value by passing Value from lookup table
    ''' </summary>
    ''' <param name="TableName">Lookup table name</param>
    ''' <param name="value">Value</param>
    Public Shared Function GetIDValue(ByRef dbset As DBsetting, ByVal TableName As String, ByVal value As String, ByVal CompanyID As Integer) As Integer
        ' The connection is opened first because the adapter below borrows dbset.DBConnection. The
        ' found and not-found branches close it again before they return.
        dbset.OpenDB()

        Dim Result As DataSet = New DataSet
        Dim ID As Integer
        Dim dataAdapter As SqlClient.SqlDataAdapter

        dataAdapter = New SqlClient.SqlDataAdapter()
        dataAdapter.SelectCommand = New SqlClient.SqlCommand()
        dataAdapter.SelectCommand.Connection = dbset.DBConnection
        dataAdapter.SelectCommand.CommandType = CommandType.Text

        ' Doubles single quotes so that a code such as O'NEIL becomes O''NEIL inside the literal
        ' SQL strings built below. The two parameterised branches undo this doubling, because
        ' parameters need the raw text.
        value = value.Replace("'", "''")

        ' TableName picks both the table and the ID column, so it must be one of the names listed
        ' here. Most branches also filter by CompanyID, but ItemDepartment and EquipmentFamily
        ' match on Code alone. The concatenated branches trim and upper-case the code, so " abc "
        ' is searched as 'ABC'.
        Select Case TableName
            Case "ItemGroup"
                dataAdapter.SelectCommand.CommandText = "Select ItemGroupID FROM tblITemGroup WHERE Code='" & value.Trim.ToUpper & "' AND COmpanyID='" & CompanyID & "'"

            Case "ItemDepartment"
                dataAdapter.SelectCommand.CommandText = "SELECT DepartmentID FROM tblDepartment WHERE CODE='" & value.Trim.ToUpper & "'"

            Case "ItemSubCategory"
                dataAdapter.SelectCommand.CommandText = "SELECT SubCategoryID FROM tblSubCategory WHERE Code='" & value.ToUpper.Trim & "' AND Companyid='" & CompanyID & "'"

            Case "ItemBrand"
                dataAdapter.SelectCommand.CommandText = "SELECT BrandID FROM tblBrand WHERE CODE='" & value.ToUpper.Trim & "' AND CompanyID='" & CompanyID & "'"

            Case "ItemModel"
                dataAdapter.SelectCommand.CommandText = "SELECT ModelID FROM tblModel WHERE CODE='" & value.Trim.ToUpper & "' AND CompanyID='" & CompanyID & "'"

            Case "PMGroup"
                dataAdapter.SelectCommand.CommandText = "SELECT PMGroupID FROM tblPMGroup Where Code='" & value.Trim.ToUpper & "' AND Companyid='" & CompanyID & "'"

            Case "Verb"
                dataAdapter.SelectCommand.CommandText = "SELECT VerbID From tblVerb Where Code='" & value.Trim.ToUpper & "' AND CompanyID='" & CompanyID & "'"

            Case "Action"
                dataAdapter.SelectCommand.CommandText = "SELECT ActionID FROM tblAction WHERE Code='" & value.Trim.ToUpper & "' AND CompanyID='" & CompanyID & "'"

            Case "Condition"
                dataAdapter.SelectCommand.CommandText = "SELECT ConditionID FROM tblCondition WHERE Code='" & value.Trim.ToUpper & "' AND companyid='" & CompanyID & "'"

            Case "EquipmentType"
                dataAdapter.SelectCommand.CommandText = "SELECT EqTypeID FROM tblEquipmentType WHERE Code='" & value.Trim.ToUpper & "' AND CompanyID='" & CompanyID & "'"

            Case "EquipmentFamily"
                dataAdapter.SelectCommand.CommandText = "SELECT EqFamilyID FROM tblEquipmentFamily WHERE Code='" & value.Trim.ToUpper & "'"

            Case "StorageLocation"
                dataAdapter.SelectCommand.CommandText = "SELECT StoragelocationID FROM tblStorageLocation WHERE Code='" & value.Trim.ToUpper & "' AND CompanyID='" & CompanyID & "'"

            Case "BinLocation"
                dataAdapter.SelectCommand.CommandText = "SELECT BinLocationID FROM tblBinlocation WHERE Code='" & value.Trim.ToUpper & "' AND CompanyID='" & CompanyID & "'"

            Case "PurchaseUOM"
                dataAdapter.SelectCommand.CommandText = "SELECT UOMid FROM tblUOM WHERE Code='" & value.Trim.ToUpper & "' AND CompanyID='" & CompanyID & "'"

            Case "Period"
                dataAdapter.SelectCommand.CommandText = "SELECT PeriodID FROM tblPeriod WHERE Code='" & value.Trim.ToUpper & "' AND CompanyID='" & CompanyID & "'"

            Case "Currency"
                dataAdapter.SelectCommand.CommandText = "SELECT CurrencyID FROM tblCurrency WHERE Code='" & value.Trim.ToUpper & "' AND CompanyID='" & CompanyID & "'"

            Case "ProcurementType"
                dataAdapter.SelectCommand.CommandText = "SELECT ProcurementTypeID FROM tblProcurementType WHERE Code='" & value.Trim.ToUpper & "' AND CompanyID='" & CompanyID & "'"

            Case "intCustID"
                ' The customer the customer screen has just saved (XtraFrmCustomer.SaveCurPos).
                dataAdapter.SelectCommand.CommandText = "SELECT intCustID FROM CustomerInfo WHERE strCustCode=@code AND intCompanyID=@company"
                ' Replacing '' with ' restores the caller's text, so O'NEIL reaches the parameter
                ' unchanged. This branch trims the value but does not upper-case it.
                dataAdapter.SelectCommand.Parameters.AddWithValue("@code", value.Replace("''", "'").Trim)
                dataAdapter.SelectCommand.Parameters.AddWithValue("@company", CompanyID)

            Case "LabelActive"
                ' The label of the library the label summary links to an operation (XtraFrmLabelSummary.SaveLabel).
                dataAdapter.SelectCommand.CommandText = "SELECT LabelID FROM IN_REPLABEL WHERE LABEL_NAME=@name AND CompanyID=@company"
                ' Undoes the quote doubling in the same way as the customer branch. Label names
                ' are trimmed but keep their original case.
                dataAdapter.SelectCommand.Parameters.AddWithValue("@name", value.Replace("''", "'").Trim)
                dataAdapter.SelectCommand.Parameters.AddWithValue("@company", CompanyID)
        End Select


        ' Fill creates a table named ID in Result. Only the first column of the first row is read,
        ' so if several rows share the code, the first row returned wins.
        dataAdapter.Fill(Result, "ID")

        ' There are three outcomes. A non-null first value is returned as an Integer, no rows
        ' gives -1, and a row whose value is DBNull falls through to the final Return.
        If Result.Tables.Count > 0 AndAlso Result.Tables(0).Rows.Count > 0 Then
            If Not Convert.IsDBNull(Result.Tables("ID").Rows(0).Item(0)) Then
                dbset.CloseDB()
                ' The connection is closed first because this Return exits before the disposal
                ' steps further down.
                Return CInt(Result.Tables("ID").Rows(0).Item(0))
            End If
        Else
            dbset.CloseDB()
            Return -1
        End If

        Result.Dispose()
        dataAdapter.Dispose()

        ' Only reached when a row exists but its ID is DBNull. ID was never assigned, so the
        ' method returns 0, which is distinct from the -1 of the not-found branch.
        Return ID
    End Function

    ''' <summary>
    ''' Get ID value by passing Value of the named field (the company profile reads its new company's ID by code)
    ''' </summary>
    Public Shared Function GetIDValue(ByRef dbset As DBsetting, ByVal TableName As String, ByVal value As String, ByVal FieldName As String) As Integer
        ' For any table other than Company, the fourth argument is a company ID in text form. CInt
        ' turns "12" into 12 and delegates to the Integer overload; text that is not a number
        ' makes CInt throw.
        If TableName <> "Company" Then Return GetIDValue(dbset, TableName, value, CInt(FieldName))
        dbset.OpenDB()
        ' For Company, FieldName names the column to match and is spliced into the SQL, because
        ' column names cannot be passed as parameters. Only the value travels as @value, trimmed.
        Using cmd As New SqlClient.SqlCommand("SELECT intCompanyID FROM tblCompany WHERE " & FieldName & " = @value", dbset.DBConnection)
            cmd.Parameters.AddWithValue("@value", value.Trim)
            ' ExecuteScalar returns the first column of the first row. It yields Nothing when no
            ' row matches and DBNull when the column is null, and both become -1 below. The
            ' connection is closed before the check, so both return paths leave it closed.
            Dim ID As Object = cmd.ExecuteScalar()
            dbset.CloseDB()
            If ID Is Nothing OrElse Convert.IsDBNull(ID) Then Return -1
            Return CInt(ID)
        End Using
    End Function
#End Region

#Region "General Matser Function (For DropListBox) "

    ''' <summary>
    ''' Get Payment Status. Used in Payment Transaction
    ''' </summary>
    ''' <param name="StatusID">Get Payment Status </param>
    ''' <returns>DESC</returns>
    Public Shared Function GetStatusDesc(ByRef dbSet As DBsetting, ByVal StatusID As Integer) As String

        ' StatusID is an Integer, so concatenating it into the WHERE clause gives a numeric
        ' comparison such as Code=3.
        dbSet.OpenDB()
        Dim result As DataSet = New DataSet
        Dim dataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter()

        dataAdapter.SelectCommand = New SqlClient.SqlCommand()
        dataAdapter.SelectCommand.Connection = dbSet.DBConnection
        dataAdapter.SelectCommand.CommandType = CommandType.Text

        dataAdapter.SelectCommand.CommandText = "Select DESC_1 From tblTransactionStatus Where Code=" & StatusID

        dataAdapter.Fill(result, "status")

        ' The connection is closed right after Fill because the result is read from the
        ' disconnected DataSet. An empty result or a null DESC_1 both give an empty string rather
        ' than Nothing.
        dbSet.CloseDB()
        If (Not (result.Tables) Is Nothing) AndAlso result.Tables.Count > 0 AndAlso result.Tables(0).Rows.Count > 0 Then
            If Not Convert.IsDBNull(result.Tables(0).Rows(0)("DESC_1")) Then
                Return result.Tables(0).Rows(0)("DESC_1").ToString()

            End If
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Returns either the active payment terms from tblPaymentTerm or, when OnlyVoidRecord is True,
    ''' the rows of tblPaymentTermStatus, never both. Both queries alias to the same columns and
    ''' fill a table named PaymentTerm, so callers can bind either result the same way. RecordStatus
    ''' is the same for every row of one call, so the order is in effect by Code.
    ''' </summary>
    Public Shared Function LookupPaymentTermByStatus(ByRef dbSet As DBsetting, Optional ByVal OnlyVoidRecord As Boolean = False) As DataSet
        Dim result As DataSet = New DataSet
        Dim dataAdapter As New SqlClient.SqlDataAdapter
        dbSet.OpenDB()

        dataAdapter.SelectCommand = New SqlClient.SqlCommand()
        dataAdapter.SelectCommand.Connection = dbSet.DBConnection
        dataAdapter.SelectCommand.CommandType = CommandType.Text
        If OnlyVoidRecord = False Then
            dataAdapter.SelectCommand.CommandText = "Select a.* FROM (Select PaymentTermID as ID, Code, DESC_1 AS [Desc], DESC_2, 0 As RecordStatus FROM tblPaymentTerm) a ORDER BY a.RecordStatus, a.Code"
            dataAdapter.Fill(result, "PaymentTerm")
        Else
            dataAdapter.SelectCommand.CommandText = "Select a.* FROM (Select PaymentTermID as ID, Code, DESC_1 AS [Desc], DESC_2, 2 AS RecordStatus FROM tblPaymentTermStatus) a ORDER BY a.RecordStatus, a.Code "
            dataAdapter.Fill(result, "PaymentTerm")
        End If
        dataAdapter.Dispose()
        dbSet.CloseDB()
        Return result
    End Function

    ''' <summary>
    ''' Give the whole of shipping method list
    ''' </summary>
    ''' <param name="DBSet">Lookup from Specific Company Database</param>
    ''' <param name="Value">Shippingmethod Name</param>
    ''' <returns> List of shipping method</returns>
    Public Shared Function LookupShippingMethodDetail(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, ByVal Value As String) As DataSet
        Dim result As DataSet = New DataSet
        Dim dataAdapter As New SqlClient.SqlDataAdapter

        DBSet.OpenDB()

        dataAdapter.SelectCommand = New SqlClient.SqlCommand()
        dataAdapter.SelectCommand.Connection = DBSet.DBConnection
        dataAdapter.SelectCommand.CommandType = CommandType.Text

        ' Value must exactly match Desc_1 after its quotes are doubled, so a name like Land 'n Sea
        ' is sent as 'Land ''n Sea'. An empty table means no shipping method has that description.
        dataAdapter.SelectCommand.CommandText = "Select a.* FROM (SELECT ShippingMethodID as ID, Code, DESC_1, Desc_2, 0 AS RecordStatus FROM tblShippingMethod WHERE Desc_1='" & Replace(Value, "'", "''") & _
                                                "') a Order By a.RecordStatus, a.code"
        dataAdapter.Fill(result, "ShippingMethod")

        dataAdapter.Dispose()
        DBSet.CloseDB()

        Return result
    End Function

    ''' <summary>
    ''' Look up PaymentTerm
    ''' </summary>
    ''' <param name="value">PaymentTerm Desc</param>
    Public Shared Function LookupPaymentTermDetail(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, ByVal Value As String) As DataSet
        Dim result As DataSet = New DataSet
        Dim dataAdapter As New SqlClient.SqlDataAdapter

        DBSet.OpenDB()

        dataAdapter.SelectCommand = New SqlClient.SqlCommand()
        dataAdapter.SelectCommand.Connection = DBSet.DBConnection
        dataAdapter.SelectCommand.CommandType = CommandType.Text

        ' Has the same shape as the shipping method lookup: an exact Desc_1 match with quotes
        ' doubled, returning ID, Code and both descriptions, with RecordStatus fixed at 0.
        dataAdapter.SelectCommand.CommandText = "SELECT a.* FROM (SELECT PaymentTermID as ID, Code, DESC_1, Desc_2, 0 AS RecordStatus FROM tblPaymentTerm WHERE Desc_1='" & Replace(Value, "'", "''") & _
                                                "') a ORDER BY a.RecordStatus, a.code"
        dataAdapter.Fill(result, "PaymentTerm")

        dataAdapter.Dispose()
        DBSet.CloseDB()
        Return result
    End Function

    ''' <summary>
    ''' Lookup Payment list
    ''' </summary>
    Public Shared Function LookupPaymentTerm(ByRef dbSet As DBsetting) As DataSet
        dbSet.OpenDB()

        Dim dsResult As DataSet = New DataSet
        Dim dataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter()
        Dim dtRow As DataRow

        dataAdapter.SelectCommand = New SqlClient.SqlCommand

        dataAdapter.SelectCommand.Connection = dbSet.DBConnection
        dataAdapter.SelectCommand.CommandType = CommandType.Text

        ' UNION ALL keeps rows from both tables, so a term present in both tblPaymentTerm and
        ' tblPaymentTermStatus appears twice, once with RecordStatus 0 and once with 2. Sorting on
        ' RecordStatus puts all active terms before the status rows, and each group is ordered by
        ' code.
        dataAdapter.SelectCommand.CommandText = "SELECT A.* FROM (SELECT PaymentTermID as ID,Code, Desc_1, Desc_2,DESC_3, 0 AS RecordStatus From tblPaymentTerm UNION ALL SELECT PaymentTermsStatus as ID,Code, Desc_1, Desc_2,DESC_3, 2 AS RecordStatus FROM tblPaymentTermStatus) AS A ORDER BY a.RecordStatus, a.code"

        dataAdapter.Fill(dsResult, "PaymentTerm")

        ' A placeholder row is inserted at position 0 only when the query returned rows, giving
        ' the drop-down an empty first entry. An empty result stays empty, with no placeholder.
        If dsResult.Tables.Count > 0 AndAlso dsResult.Tables(0).Rows.Count > 0 Then
            dtRow = dsResult.Tables(0).NewRow
            dtRow(0) = String.Empty
            dtRow(0) = String.Empty
            dsResult.Tables(0).Rows.InsertAt(dtRow, 0)
            ' AcceptChanges marks the inserted row as Unchanged, so if this DataSet is later
            ' passed to an adapter Update, the placeholder is not written back as a new record.
            dsResult.Tables(0).AcceptChanges()
        End If

        dataAdapter.Dispose()
        dbSet.CloseDB()
        Return dsResult
    End Function


    ''' <summary>
    ''' Get PaymentType list
    ''' </summary>
    ''' <param name="dbSet">Database connection</param>
    ''' <returns>PaymentType list </returns>
    ''' <remarks>Lookup PaymentType </remarks>
    Public Shared Function LookupPaymentType(ByRef dbSet As DBsetting) As DataSet
        dbSet.OpenDB()

        Dim dsResult As DataSet = New DataSet
        Dim dataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter()
        Dim dtRow As DataRow

        dataAdapter.SelectCommand = New SqlClient.SqlCommand

        dataAdapter.SelectCommand.Connection = dbSet.DBConnection
        dataAdapter.SelectCommand.CommandType = CommandType.Text

        ' Mirrors LookupPaymentTerm for payment types: active rows from tblPaymentType with
        ' RecordStatus 0, followed by tblPaymentTypeStatus rows with 2, each group sorted by code.
        dataAdapter.SelectCommand.CommandText = "SELECT a.* FROM (SELECT PaymentTypeID AS ID, Code, Desc_1, Desc_2, DESC_3, 0 AS RecordStatus From tblPaymentType " & _
                                                " UNION ALL SELECT PaymentTypeStatus AS ID, Code, Desc_1, Desc_2, DESC_3, 2 AS RecordStatus From tblPaymentTypeStatus) a ORDER BY a.RecordStatus, a.code"
        dataAdapter.Fill(dsResult, "PaymentType")

        ' Adds the same empty first entry as the payment term list, only when at least one row
        ' came back, and then accepts it so it is not a pending insert.
        If dsResult.Tables.Count > 0 AndAlso dsResult.Tables(0).Rows.Count > 0 Then
            dtRow = dsResult.Tables(0).NewRow
            dtRow(0) = String.Empty
            dtRow(0) = String.Empty
            dsResult.Tables(0).Rows.InsertAt(dtRow, 0)
            dsResult.Tables(0).AcceptChanges()
        End If

        dataAdapter.Dispose()
        dbSet.CloseDB()
        Return dsResult
    End Function

    ''' <summary>
    ''' Loopup Currency to dropdownlist
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Shared Function LookupCurrency(ByRef dbSet As DBsetting) As DataSet
        dbSet.OpenDB()

        Dim dsResult As DataSet = New DataSet
        Dim dataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter()
        Dim dtRow As DataRow

        dataAdapter.SelectCommand = New SqlClient.SqlCommand

        dataAdapter.SelectCommand.Connection = dbSet.DBConnection
        dataAdapter.SelectCommand.CommandType = CommandType.Text

        ' Currencies come from tblCurrency with RecordStatus 0 and from tblCurrencyStatus with 2.
        ' These rows carry Blank_1 where the payment lists return DESC_3.
        dataAdapter.SelectCommand.CommandText = "SELECT a.* FROM (SELECT CurrencyID as 'ID', Code, DESC_1, DESC_2, Blank_1, 0 as RecordStatus From tblCurrency " & _
                                                "UNION ALL SELECT CurrencyStatus as 'ID', Code, DESC_1, DESC_2, Blank_1, 2 as RecordStatus From tblCurrencyStatus) a ORDER BY a.RecordStatus, a.code"

        dataAdapter.Fill(dsResult, "Currency")

        If dsResult.Tables.Count > 0 AndAlso dsResult.Tables(0).Rows.Count > 0 Then
            dtRow = dsResult.Tables(0).NewRow
            ' Unlike the payment lists, the placeholder row is prepared by
            ' AddDBNullValueIntoDataRow rather than by setting its first column directly. As in
            ' those lists, it is inserted only when the result has rows.
            AddDBNullValueIntoDataRow(dtRow)
            dsResult.Tables(0).Rows.InsertAt(dtRow, 0)
            dsResult.Tables(0).AcceptChanges()
        End If

        dataAdapter.Dispose()
        dbSet.CloseDB()

        Return dsResult
    End Function

    ''' <summary>
    ''' Look the CurrencyConvert from main database
    ''' </summary>
    ''' <param name="dbSet">DB Connection To Main Database</param>
    ''' <returns> CurrencyCode List</returns>
    Public Shared Function LookupCurrencyConvert(ByRef dbSet As DBsetting) As DataSet
        dbSet.OpenDB()

        Dim dsResult As DataSet = New DataSet
        Dim dataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter()

        dataAdapter.SelectCommand = New SqlClient.SqlCommand

        dataAdapter.SelectCommand.Connection = dbSet.DBConnection
        dataAdapter.SelectCommand.CommandType = CommandType.Text

        ' Columns are shifted into the ID, Code and Desc layout of the other lists. tblCurrency
        ' supplies CurrencyCode as ID and desc_1 as Code, while tblCurrency_temp rows get ID 0.
        ' RecordStatus here is reversed from the other lists: 0 for the temp table and 2 for
        ' tblCurrency, so temp rows sort first.
        dataAdapter.SelectCommand.CommandText = "SELECT a.* FROM (SELECT CurrencyCode as ID, desc_1 AS Code, Desc_2 AS Desc_1, Blank_1 AS Desc_2, Blank_2 as Desc_3, " & _
                                                " 2 AS RecordStatus FROM tblCurrency  UNION ALL SELECT 0 AS ID, desc_1 AS Code, blank_1 AS Desc_1, Desc_2, Blank_2 AS Desc_3, 0 as RecordStatus From tblCurrency_temp ) a" & _
                                                " ORDER BY a.RecordStatus, a.CODE"

        ' No placeholder row is added, so the table named CurrencyCode holds exactly the rows the
        ' query returned.
        dataAdapter.Fill(dsResult, "CurrencyCode")

        dataAdapter.Dispose()
        dbSet.CloseDB()

        Return dsResult
    End Function

    ''' <summary>
    ''' Look up the currency Convert from main database
    ''' </summary>
    ''' <param name="dbSet">DBConnection to main database</param>
    ''' <param name="CurrencyCode">Currencycode</param>
    ''' <returns>Search result</returns>
    Public Shared Function LookupCurrencyConvertDetail(ByRef dbSet As DBsetting, ByVal CurrencyCode As String, ByVal CompanyID As Integer) As DataSet
        dbSet.OpenDB()

        Dim dsResult As DataSet = New DataSet
        Dim dataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter()

        dataAdapter.SelectCommand = New SqlClient.SqlCommand

        dataAdapter.SelectCommand.Connection = dbSet.DBConnection
        dataAdapter.SelectCommand.CommandType = CommandType.Text

        ' Uses the same column mapping as LookupCurrencyConvert, but reads only tblCurrency,
        ' filtered by Code and by company. Code goes in as a parameter, while CompanyID is
        ' concatenated inside quotes.
        dataAdapter.SelectCommand.CommandText = "SELECT a.*  FROM (SELECT CurrencyCode as ID, Desc_1 AS code, Desc_2 AS Desc_1, blank_1 AS Desc_2, Blank_2 AS Desc_3, 2 as RecordStatus" & _
                                                " from tblCurrency WHERE Code=@CurrencyCode AND CompanyID='" & CompanyID & "') a " & _
                                                " ORDER BY a.RecordStatus, a.Code"
        ' The code is upper-cased and trimmed before binding, so " usd " is searched as "USD".
        dataAdapter.SelectCommand.Parameters.AddWithValue("@CurrencyCode", CurrencyCode.ToUpper.Trim)

        dataAdapter.Fill(dsResult, "CurrencyCodeList")

        dataAdapter.Dispose()
        dbSet.CloseDB()
        Return dsResult
    End Function

    ''' <summary>
    ''' Look up SQLServer Connection Status
    ''' </summary>
    Public Shared Function LookupSQLServerConnStatus(ByRef dbSet As DBsetting) As DataSet
        dbSet.OpenDB()
        Dim ds As DataSet = New DataSet
        Dim dataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter()

        dataAdapter.SelectCommand = New SqlClient.SqlCommand

        dataAdapter.SelectCommand.Connection = dbSet.DBConnection
        dataAdapter.SelectCommand.CommandType = CommandType.Text

        ' Active connection statuses carry RecordStatus 0 and rows from tblSQLServerConStatus
        ' carry 2. Within each group, rows sort by Desc_1 rather than by code as in the other
        ' lists, and no placeholder row is added.
        dataAdapter.SelectCommand.CommandText = "Select A.* From (Select SQLServerConnectionStatusID as ID, Code, Desc_1, Desc_2,Desc_3, 0 as RecordStatus From tblSQLServerConnectionStatus" & _
                                                " Union All Select SQLServerConnectionStatus as ID , Code,Desc_1,Desc_2,Desc_3 , 2 as RecordStatus from tblSQLServerConStatus) a" & _
                                                " Order By a.RecordStatus, a.Desc_1"

        dataAdapter.Fill(ds, "SQLServerConnection")

        dataAdapter.Dispose()
        dbSet.CloseDB()
        Return ds
    End Function

    ''' <summary>
    ''' Look CompanyList
    ''' </summary>
    ''' <param name="dbSet">DBSetting</param>
    ''' <param name="OnlyVoidRecord">VoidRecord</param>
    Public Shared Function LookupCompany(ByRef dbSet As DBsetting, Optional ByVal OnlyVoidRecord As Boolean = False) As DataSet
        Dim ds As DataSet = New DataSet
        Dim dataAdapter As New SqlClient.SqlDataAdapter
        dbSet.OpenDB()

        dataAdapter.SelectCommand = New SqlClient.SqlCommand
        dataAdapter.SelectCommand.Connection = dbSet.DBConnection
        dataAdapter.SelectCommand.CommandType = CommandType.Text

        ' As in LookupPaymentTermByStatus, the flag chooses one table: tblCompany with
        ' RecordStatus 0 by default, or tblCompanyStatus with 2 when OnlyVoidRecord is True. Both
        ' queries return Desc_1 through Desc_4 and fill a table named Company, so callers can bind
        ' either result the same way.
        If OnlyVoidRecord = False Then
            dataAdapter.SelectCommand.CommandText = "SELECT a.* FROM (SELECT CompanyID as ID,Code, Desc_1,DESC_2,desc_3,desc_4, 0 as RecordStatus FROM tblCompany) a ORDER BY a.RecordStatus,a.code "

            dataAdapter.Fill(ds, "Company")
        Else
            dataAdapter.SelectCommand.CommandText = "SELECT a.* FROM (SELECT CompanyStatus as ID, Code, Desc_1, Desc_2,Desc_3, Desc_4,2 AS RecordStatus From tblCompanyStatus) a ORDER BY a.recordStatus,a.code"
            dataAdapter.Fill(ds, "Company")
        End If

        dataAdapter.Dispose()
        dbSet.CloseDB()
        Return ds
    End Function

#End Region
End Class

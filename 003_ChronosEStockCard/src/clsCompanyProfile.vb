''' <summary>
''' Stores, changes, deletes and reads company profile rows in the SQL Server table tblCompany
''' through the connection held by the shared DBsetting. Callers queue rows with AddRow or
''' AddUpdateRow, then call Save or Update. Those methods turn the whole queue into one text batch,
''' run it between separate BEGIN TRAN and COMMIT or ROLLBACK commands on the same connection, and
''' empty the queue. For each new company, Save also adds a customer/supplier row and a bank row,
''' both tied to the 'Main' branch and the 'admin' user. Void deletes rows directly, and the lookups
''' fill a DataSet table named "Company". Each public method opens the connection first and closes
''' it before returning a message or DataSet.
''' </summary>
Public Class clsCompanyProfile

    ''' <summary>
    ''' One company record as Save and Update use it; field names match the tblCompany columns they
    ''' are written to.
    ''' </summary>
    Public Structure CompanyTable
        Public StrCompanyCode As String
        Public StrCompanyName As String
        Public StrCompanyURL As String
        Public StrStreet1 As String
        Public StrStreet2 As String
        Public StrStreet3 As String
        Public StrStreet4 As String
        Public StrCity As String
        Public StrState As String
        Public StrCountry As String
        Public StrPhoneNo As String
        Public StrFaxNo As String
        Public StrPostCode As String
        Public StrContactPerson As String
        Public StrContactEmail As String
        Public StrContactPosition As String
        ''' <summary>
        ''' Used only by Update, as the key of its WHERE clause; Save leaves the ID to the database.
        ''' </summary>
        Public intCompanyID As Integer
        ''' <summary>
        ''' Written into the SQL unquoted, as a number, by both Save and Update.
        ''' </summary>
        Public btImag As Int64
        Public boolIsOverwrite As Boolean
    End Structure

    ''' <summary>
    ''' Source of the connection; every method calls OpenDB before building commands and CloseDB
    ''' before it returns.
    ''' </summary>
    Private dbSetting As DBsetting
    ''' <summary>
    ''' Rows waiting for Save; Save empties the list each time it has rows to write.
    ''' </summary>
    Private arrCompany As ArrayList
    ''' <summary>
    ''' Rows waiting for Update; kept apart from arrCompany so inserts and updates are flushed by
    ''' their own calls.
    ''' </summary>
    Private arrCompanyUpdate As ArrayList

    ''' <summary>
    ''' Both queues start empty, so Save or Update called before any Add only opens and closes the
    ''' connection.
    ''' </summary>
    Public Sub New(ByRef dbSetting As DBsetting)
        Me.dbSetting = dbSetting
        Me.arrCompany = New ArrayList
        Me.arrCompanyUpdate = New ArrayList
    End Sub

    ''' <summary>
    ''' Queues the row without touching the database; nothing is written until Save runs.
    ''' </summary>
    Public Sub AddRow(ByVal AddRow As CompanyTable)
        arrCompany.Add(AddRow)

    End Sub

    ''' <summary>
    ''' Queues the row for Update, which matches it to an existing record by intCompanyID.
    ''' </summary>
    Public Sub AddUpdateRow(ByVal AddUpdateRow As CompanyTable)
        arrCompanyUpdate.Add(AddUpdateRow)

    End Sub
    ''' <summary>
    ''' Writes all queued rows in one batch inside a transaction and returns a status message; an
    ''' empty queue also returns the success message.
    ''' </summary>
    Public Function Save() As String
        Dim da As SqlClient.SqlDataAdapter
        Dim intValue As Integer
        Dim i As Integer
        Dim objCompany As CompanyTable
        Dim sb As New System.Text.StringBuilder

        ' The connection is opened before the count check, so CloseDB is called on both branches
        ' below.
        dbSetting.OpenDB()
        If arrCompany.Count > 0 Then
            da = New SqlClient.SqlDataAdapter

            ' begin a transaction
            da.InsertCommand = New SqlClient.SqlCommand
            ' The transaction lives in the connection's session, so BEGIN TRAN, the batch and
            ' COMMIT must all run on this one connection while it stays open.
            da.InsertCommand.Connection = dbSetting.DBConnection
            da.InsertCommand.CommandType = CommandType.Text
            da.InsertCommand.CommandText = "BEGIN TRAN"
            da.InsertCommand.ExecuteNonQuery()

            ' insert record(s)
            For i = 0 To arrCompany.Count - 1
                ' ArrayList holds Object, so the stored structure is converted back to
                ' CompanyTable here.
                objCompany = arrCompany(i)

                ' Column names are listed in the same order as the values appended next, because
                ' the values are matched to columns by position.
                sb.Append("INSERT INTO [tblCompany](" & _
                                               "[StrCompanyCode]" & _
                                              ",[StrCompanyName]" & _
                                              ",[StrStreet1]" & _
                                              ",[StrStreet2]" & _
                                              ",[StrStreet3]" & _
                                              ",[StrStreet4]" & _
                                              ",[StrCity]" & _
                                              ",[StrState]" & _
                                              ",[StrCountry]" & _
                                              ",[StrPhoneNo]" & _
                                              ",[StrFaxNo]" & _
                                              ",[StrCompanyURL]" & _
                                              ",[StrContactPerson]" & _
                                              ",[StrContactEmail]" & _
                                              ",[StrContactPosition]" & _
                                              ",[StrPostCode]" & _
                                              ",[btImag]" & _
                                          ") ")
                ' Each text field goes through ES so it becomes a quoted literal. For example, a
                ' code of ABC is written as 'ABC', while btImag is appended as a bare number.
                sb.Append("VALUES (" & ES(objCompany.StrCompanyCode) & "," & _
                                     ES(objCompany.StrCompanyName) & "," & _
                                      ES(objCompany.StrStreet1) & "," & _
                                      ES(objCompany.StrStreet2) & "," & vbCrLf & _
                                      ES(objCompany.StrStreet3) & "," & _
                                      ES(objCompany.StrStreet4) & "," & _
                                      ES(objCompany.StrCity) & "," & _
                                      ES(objCompany.StrState) & "," & vbCrLf & _
                                      ES(objCompany.StrCountry) & "," & _
                                      ES(objCompany.StrPhoneNo) & "," & _
                                      ES(objCompany.StrFaxNo) & "," & _
                                      ES(objCompany.StrCompanyURL) & "," & vbCrLf & _
                                      ES(objCompany.StrContactPerson) & "," & _
                                      ES(objCompany.StrContactEmail) & "," & _
                                      ES(objCompany.StrContactPosition) & "," & _
                                      ES(objCompany.StrPostCode) & "," & vbCrLf & _
                                      objCompany.btImag & ")" & vbCrLf)


                sb.Append("" & vbCrLf)

                ' T-SQL lets a variable be declared only once per batch, so the DECLARE is emitted
                ' only for the first row; later rows reuse the variable and reassign it.
                If i = 0 Then sb.Append("DECLARE @intBranchID int" & vbCrLf)
                ' If no branch is described as 'Main', the SELECT assigns nothing and @intBranchID
                ' keeps its earlier value, which is NULL on the first row.
                sb.Append("SELECT @intBranchID = intBranchID FROM tblBranch WHERE StrBranchDesc ='Main'" & vbCrLf)
                sb.Append("" & vbCrLf)

                If i = 0 Then sb.Append("DECLARE @intUserID int" & vbCrLf)
                ' Resolved the same way as the branch: the user named 'admin' supplies @intUserID
                ' for both inserts below.
                sb.Append("SELECT @intUserID = intUserID FROM tblUser WHERE StrUserName = 'admin'" & vbCrLf)
                sb.Append("" & vbCrLf)

                ' Adds a customer/supplier entry with short name and name "Main" for each company
                ' inserted, and ties it to the branch and user found above.
                sb.Append("INSERT INTO [tblCustomerSupplier](" & _
                                              "[intCompanyBranchID]" & _
                                             ",[intUserID]" & _
                                             ",[StrShortName]" & _
                                             ",[StrName]" & _
                                             ",[StrRegistrationNo]" & _
                                             ",[IntClassID]" & _
                                             ",[EnumType]" & _
                                             ",[StrBIRDTIN]" & _
                                             ",[LngARAPAccountID]" & _
                                             ",[StrContactPerson]" & _
                                             ",[StrContactPersonMobile]" & _
                                             ",[StrContactPersonEmail]" & _
                                             ",[StrOfficeTel1]" & _
                                             ",[StrOfficeTel2]" & _
                                             ",[StrOfficeFax]" & _
                                             ",[StrEmail]" & _
                                             ",[StrWebPage]" & _
                                             ",[StrAddressStreet1]" & _
                                             ",[StrAddressStreet2]" & _
                                             ",[StrAddressStreet3]" & _
                                             ",[StrAddressStreet4]" & _
                                             ",[StrAddressStreet5]" & _
                                             ",[StrAddressCity]" & _
                                             ",[StrAddressState]" & _
                                             ",[StrAddressCountry]" & _
                                             ",[StrAddressPostCode]" & _
                                             ",[EnumStatus]" & _
                                             ",[dtmLastUpdateBy]" & _
                                             ",[strLastUpdateStatus]" & _
                                           ") ")
                ' The values are positional and must stay in step with the column list above:
                ' branch and user variables, the two "Main" names, then fixed constants and empty
                ' strings up to the status fields.
                sb.Append("VALUES (@intBranchID ,@intUserID ," & ES("Main") & "," & ES("Main") & ",'',NULL,'1','',4,'','','','','','','','','','','','','','','','','',1,'GETDATE()','A')" & vbCrLf)
                sb.Append("" & vbCrLf)

                ' Adds a bank record for each company, with empty name and address fields and
                ' fixed codes, under the same branch and user.
                sb.Append("INSERT INTO [tblBank](" & _
                                              "[intCompanyBranchID]" & _
                                             ",[intUserID]" & _
                                             ",[enumPayType]" & _
                                             ",[StrBankName]" & _
                                             ",[StrBankAcctNo]" & _
                                             ",[StrBranchName]" & _
                                             ",[StrBranchAddress1]" & _
                                             ",[StrBranchAddress2]" & _
                                             ",[StrBranchAddress3]" & _
                                             ",[StrBranchAddress4]" & _
                                             ",[StrBranchPostCode]" & _
                                             ",[StrBranchCity]" & _
                                             ",[StrBranchState]" & _
                                             ",[StrBranchCountry]" & _
                                             ",[StrBranchPhoneNo]" & _
                                             ",[StrBranchFaxNo]" & _
                                             ",[LngCOAAccountID]" & _
                                             ",[enumStatus]" & _
                                             ",[dtmLastUpdateBy]" & _
                                             ",[strLastUpdateStatus]" & _
                                           ") ")
                ' Positional like the customer insert; the first six address-type values use
                ' ES(""), the rest are plain '' literals, followed by the fixed numeric codes and
                ' status text.
                sb.Append("VALUES (@intBranchID ,@intUserID ,1," & ES("") & "," & ES("") & "," & "" & ES("") & "," & ES("") & "," & ES("") & "," & ES("") & ",'' ,'' ,'' ,'' ,'' ,'' ,1,3,1,'GETDATE()','A')" & vbCrLf)
                sb.Append("" & vbCrLf)

            Next

            ' save record to database
            arrCompany.Clear()
            ' The queue was emptied just above, before the batch runs, so these rows are not sent
            ' again by a later Save whatever the outcome.
            da.InsertCommand.CommandText = sb.ToString
            sb = Nothing


            ' ExecuteNonQuery returns the rows affected across the whole batch; for one queued
            ' company that includes the three inserts.
            intValue = da.InsertCommand.ExecuteNonQuery
            ' Only -1 counts as failure here; any row count, including 0, goes on to COMMIT.
            If intValue = -1 Then
                ' rollback
                da.InsertCommand.CommandText = "ROLLBACK"
                da.InsertCommand.ExecuteNonQuery()

                da.Dispose()
                dbSetting.CloseDB()
                Return "Fail to save data"
            End If

            ' commit
            da.InsertCommand.CommandText = "COMMIT"
            ' Commits everything done since BEGIN TRAN, so the company, customer and bank rows
            ' become visible together.
            da.InsertCommand.ExecuteNonQuery()

            da.Dispose()
            dbSetting.CloseDB()
            Return "Successfully save record."
        Else
            ' Nothing was queued, so no transaction was started and the connection is just closed
            ' again.
            dbSetting.CloseDB()
            Return "Successfully save record."
        End If
    End Function

    ''' <summary>
    ''' Same shape as Save: one UPDATE per queued row in a single batch between BEGIN TRAN and
    ''' COMMIT, with the same success message when the queue is empty.
    ''' </summary>
    Public Function Update() As String


        Dim da As SqlClient.SqlDataAdapter
        Dim intValue As Integer
        Dim i As Integer
        Dim objCompany As CompanyTable
        Dim sb As New System.Text.StringBuilder

        dbSetting.OpenDB()
        ' The command is still assigned to InsertCommand even though it carries UPDATE statements;
        ' the adapter is used only as a holder for a command.
        If arrCompanyUpdate.Count > 0 Then
            da = New SqlClient.SqlDataAdapter

            ' begin a transaction
            da.InsertCommand = New SqlClient.SqlCommand
            da.InsertCommand.Connection = dbSetting.DBConnection
            da.InsertCommand.CommandType = CommandType.Text
            da.InsertCommand.CommandText = "BEGIN TRAN"
            da.InsertCommand.ExecuteNonQuery()

            ' insert record(s)
            For i = 0 To arrCompanyUpdate.Count - 1
                objCompany = arrCompanyUpdate(i)

                ' Every column but the ID is overwritten, so blank fields in the queued row blank
                ' the stored values. The ID is quoted in the WHERE, so intCompanyID 7 gives WHERE
                ' [intCompanyId] ='7', which SQL Server converts to compare with the integer
                ' column.
                sb.Append("UPDATE [tblCompany] SET " & _
                                                    "[StrCompanyName] = " & ES(objCompany.StrCompanyName) & "," & _
                                                    "[StrCompanyCode] = " & ES(objCompany.StrCompanyCode) & "," & _
                                                    "[StrCity] = " & ES(objCompany.StrCity) & "," & _
                                                    "[StrCompanyURL] = " & ES(objCompany.StrCompanyURL) & "," & _
                                                    "[StrContactEmail] = " & ES(objCompany.StrContactEmail) & "," & _
                                                    "[StrContactPerson] = " & ES(objCompany.StrContactPerson) & "," & _
                                                    "[StrContactPosition] = " & ES(objCompany.StrContactPosition) & "," & _
                                                    "[StrCountry] = " & ES(objCompany.StrCountry) & "," & _
                                                    "[StrFaxNo] = " & ES(objCompany.StrFaxNo) & "," & _
                                                    "[StrPhoneNo] = " & ES(objCompany.StrPhoneNo) & "," & _
                                                    "[StrState] = " & ES(objCompany.StrState) & "," & _
                                                    "[StrStreet1] = " & ES(objCompany.StrStreet1) & "," & _
                                                    "[StrStreet2] = " & ES(objCompany.StrStreet2) & "," & _
                                                    "[StrStreet3] = " & ES(objCompany.StrStreet3) & "," & _
                                                    "[StrStreet4] = " & ES(objCompany.StrStreet4) & "," & _
                                                    "[StrPostCode] = " & ES(objCompany.StrPostCode) & "," & _
                                                    "[btImag] = " & objCompany.btImag & " " & _
                                                " WHERE [intCompanyId] ='" & objCompany.intCompanyID & "'" & vbCrLf)

            Next

            ' save record to database
            arrCompanyUpdate.Clear()
            ' Like Save, the queue is emptied before the batch runs.
            da.InsertCommand.CommandText = sb.ToString
            sb = Nothing

            ' An update that matches no row adds 0 to the count rather than returning -1, so it
            ' still leads to COMMIT.
            intValue = da.InsertCommand.ExecuteNonQuery
            If intValue = -1 Then
                ' rollback
                da.InsertCommand.CommandText = "ROLLBACK"
                da.InsertCommand.ExecuteNonQuery()

                da.Dispose()
                dbSetting.CloseDB()
                Return "Fail to update data."
            End If

            ' commit
            da.InsertCommand.CommandText = "COMMIT"
            da.InsertCommand.ExecuteNonQuery()

            da.Dispose()
            dbSetting.CloseDB()
            Return "Successfully save record."
        Else
            dbSetting.CloseDB()
            Return "Successfully save record."
        End If
    End Function

    ''' <summary>
    ''' Deletes by ID alone, without a transaction, and reports the outcome as a message.
    ''' </summary>
    Public Function Void(ByVal CompanyID As Integer) As String

        Dim da As SqlClient.SqlDataAdapter
        Dim intValue As Integer


        dbSetting.OpenDB()

        da = New SqlClient.SqlDataAdapter

        da.InsertCommand = New SqlClient.SqlCommand
        da.InsertCommand.Connection = dbSetting.DBConnection
        da.InsertCommand.CommandType = CommandType.Text
        da.InsertCommand.CommandText = "DELETE FROM tblCompany " & _
                                       "WHERE intCompanyID='" & CompanyID & "'"

        intValue = da.InsertCommand.ExecuteNonQuery
        ' Any result other than -1 counts as success; for example, an ID with no matching row
        ' deletes 0 rows and still returns the success message.
        If intValue <> -1 Then
            da.Dispose()
            dbSetting.CloseDB()
            Return "Successfully delete record."
        End If

        da.Dispose()
        dbSetting.CloseDB()
        Return "Fail to delete data"

    End Function

    ''' <summary>
    ''' Deletes only when both the ID and the company code match, so a code that differs from the
    ''' stored one deletes 0 rows, which still reports success.
    ''' </summary>
    Public Function Void(ByVal v_CompanyCode As String, ByVal v_CompanyID As Integer) As String

        Dim da As SqlClient.SqlDataAdapter
        Dim intValue As Integer

        da = New SqlClient.SqlDataAdapter

        dbSetting.OpenDB()

        da.InsertCommand = New SqlClient.SqlCommand
        da.InsertCommand.Connection = dbSetting.DBConnection
        da.InsertCommand.CommandType = CommandType.Text
        ' The ID is quoted like in Update, and the code goes through ES to become a quoted
        ' literal.
        da.InsertCommand.CommandText = "DELETE FROM tblCompany " & _
                                    "WHERE intCompanyID='" & v_CompanyID & "' and strCompanyCode=" & ES(v_CompanyCode) & ""

        intValue = da.InsertCommand.ExecuteNonQuery
        If intValue <> -1 Then
            da.Dispose()
            dbSetting.CloseDB()
            Return "Successfully delete record."
        End If

        da.Dispose()
        dbSetting.CloseDB()
        Return "Fail to delete data"

    End Function

    ''' <summary>
    ''' Returns a DataSet with one table named "Company"; an ID that matches nothing gives that
    ''' table with no rows.
    ''' </summary>
    Public Function LookupCompanyDetail(ByVal v_companyId As Integer) As DataSet
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter

        dbSetting.OpenDB()
        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = dbSetting.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT * FROM tblCompany " & _
                               "WHERE intCompanyID='" & v_companyId & "'"

        ' Fill creates the "Company" table from the result's columns, so callers read the data as
        ' ds.Tables("Company").
        da.Fill(ds, "Company")
        da.Dispose()
        dbSetting.CloseDB()

        Return ds
    End Function

    ''' <summary>
    ''' Same as the ID lookup but with no filter, returning every company row in the "Company"
    ''' table.
    ''' </summary>
    Public Function LookupCompanyDetail() As DataSet
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter

        dbSetting.OpenDB()
        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = dbSetting.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT * FROM tblCompany"

        da.Fill(ds, "Company")
        da.Dispose()
        dbSetting.CloseDB()

        Return ds

    End Function

    ''' <summary>
    ''' Finds rows by company code instead of ID; since the code is not the key used by Update and
    ''' Void, the table may hold more than one row.
    ''' </summary>
    Public Function LookupCompanyDetailByCode(ByVal v_companyCode As String) As DataSet
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter

        dbSetting.OpenDB()
        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = dbSetting.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT * FROM tblCompany " & _
                               "WHERE StrCompanyCode=" & ES(v_companyCode) & ""

        da.Fill(ds, "Company")
        da.Dispose()
        dbSetting.CloseDB()

        Return ds
    End Function


    ''' <summary>The value as an SQL string literal, quotes included.</summary>
    Private Shared Function ES(ByVal value As Object) As String
        Return QuotedStr(value)
    End Function

    ''' <summary>The columns of the master list the viewer shows (RUN_NO: the record's ID, which Void takes).</summary>
    Public NotInheritable Class Column
        Public Const RUN_NO As String = "ID"
    End Class
End Class

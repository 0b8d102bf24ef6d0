' Persists tax-scheme rows to a TaxScheme SQL Server table through a shared DBsetting connection.
' Callers queue TaxSchemeTable values with AddRow or AddUpdateRow, then call Save or Update. Each
' of those turns its whole queue into one batch of INSERT or UPDATE statements, run between a
' begin tran and a commit or rollback on the same open connection. Void marks a single record
' inactive by its ID, and AddTaxOnFly queues and saves one new percentage charge in a single call.
' The queues belong to each instance, while the connection object is shared with whoever supplied
' the DBsetting.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.String


Public Class clsTaxScheme

    ''' <summary>
    ''' Connection holder shared with the caller; Save, Update and Void call OpenDB on it before
    ''' touching the queue or the database.
    ''' </summary>
    Dim objDBSet As DBsetting
    ''' <summary>
    ''' Rows waiting for Save. It is emptied before the batch runs, so a failed batch is not resent
    ''' by a later Save.
    ''' </summary>
    Dim ArrlstSave As ArrayList
    ''' <summary>
    ''' Rows waiting for Update, each matched to its database record by intTaxSchemeID.
    ''' </summary>
    Dim ArrlstUpdate As ArrayList


    ''' <summary>
    ''' One TaxScheme row in memory. intTaxSchemeID is read only by Update's WHERE clause and is
    ''' never written by Save. intCompanyID is written only on insert.
    ''' </summary>
    Public Structure TaxSchemeTable
        Public strTaxCode As String
        Public strTaxDesc As String
        Public intStatusID As Integer
        Public intTaxSchemeID As Integer
        Public dblValue As Double
        Public intCompanyID As Integer

        Public StrReserveCol1 As String
        Public StrReserveCol2 As String
        Public StrReserveCol3 As String
        Public StrReserveCol4 As String
        Public StrReserveCol5 As String
        Public StrReserveCol6 As String
        Public StrReserveCol7 As String
        Public StrReserveCol8 As String
        Public bReserveCol9 As Boolean
        Public bReserveCol10 As Boolean
        ''' <summary>
        ''' Date columns kept as text. Save and Update write NULL for missing, blank or default-date
        ''' values and otherwise send the text in quotes.
        ''' </summary>
        Public dtReserveCol11 As String
        Public dtReserveCol12 As String
        ''' <summary>
        ''' Despite the Str prefix, these two are Double and are written inside quotes without
        ''' FixQuote.
        ''' </summary>
        Public StrReserveCol13 As Double
        Public StrReserveCol14 As Double
        Public StrReserveCol15 As String
        Public StrValueType As String

    End Structure


    ''' <summary>
    ''' Keeps the caller's DBsetting and starts both queues empty.
    ''' </summary>
    Public Sub New(ByRef dbSetting As DBsetting)
        objDBSet = dbSetting
        ArrlstSave = New ArrayList
        ArrlstUpdate = New ArrayList
    End Sub

    Public Shared Function AddTaxOnFly(ByVal dbset As DBsetting, _
                                       ByVal Value As Double, _
                                       Optional ByVal ValueType As String = "bpv", _
                                       Optional ByVal TaxCode As String = Nothing, _
                                       Optional ByVal TaxDesc As String = Nothing) As TaxSchemeTable
        Dim TaxClass As clsTaxScheme
        Dim tax As TaxSchemeTable

        If TaxCode IsNot Nothing Then
            tax.strTaxCode = TaxCode
        Else
            tax.strTaxCode = "Charges @" + Value.ToString + "%"
        End If

        If TaxDesc IsNot Nothing Then
            tax.strTaxDesc = TaxDesc
        Else
            tax.strTaxDesc = "Charges @" + Value.ToString + "%"
        End If

        tax.StrValueType = ValueType
        tax.dblValue = Value
        tax.intStatusID = 1
        ' The company comes from the global gintCompanyID, not from a parameter.
        tax.intCompanyID = gintCompanyID

        TaxClass = New clsTaxScheme(dbset)
        TaxClass.AddRow(tax)
        TaxClass.Save()

        Return tax
    End Function

    ''' <summary>
    ''' Queues a copy of the structure, so later changes to the caller's variable do not reach the
    ''' queue.
    ''' </summary>
    Public Sub AddRow(ByVal AddRow As TaxSchemeTable)
        ArrlstSave.Add(AddRow)
    End Sub

    Public Sub AddUpdateRow(ByVal AddUpdateRow As TaxSchemeTable)
        ArrlstUpdate.Add(AddUpdateRow)
    End Sub

    ''' <summary>
    ''' Sends every queued insert in one command. Returns "done insert into TaxScheme" on commit,
    ''' "Error on TaxSchemeSave" after a rollback, or "no row added" when the queue was empty.
    ''' </summary>
    Public Function Save() As String
        Dim xTaxScheme As TaxSchemeTable
        Dim strSQL As New Text.StringBuilder

        objDBSet.OpenDB()
        If ArrlstSave.Count > 0 Then

            ' The adapter only holds the SqlCommand; no fill or update is done through it.
            Dim myInsrtCmd As New SqlDataAdapter
            myInsrtCmd.InsertCommand = New SqlCommand
            myInsrtCmd.InsertCommand.Connection = objDBSet.DBConnection
            myInsrtCmd.InsertCommand.CommandType = CommandType.Text
            ' Runs a count query and begin tran as one batch. The transaction stays open on this
            ' connection, so the inserts below join it until commit tran or rollback tran is sent
            ' over the same connection.
            myInsrtCmd.InsertCommand.CommandText = "select count(intTaxSchemeID) from TaxScheme begin tran"
            myInsrtCmd.InsertCommand.ExecuteNonQuery()

            Dim xReturnValue As Integer
            For inti As Integer = 0 To ArrlstSave.Count - 1
                xTaxScheme = CType(ArrlstSave(inti), TaxSchemeTable)
                ' Each row adds one INSERT ending in a semicolon, so the builder holds every row's
                ' statement in queue order. intTaxSchemeID is not in the column list.
                strSQL.Append("INSERT INTO TaxScheme (strTaxCode,strTaxDesc,intStatusID, StrReserveCol1, StrReserveCol2, StrReserveCol3, StrReserveCol4, ")
                strSQL.Append("StrReserveCol5, StrReserveCol6, StrReserveCol7, StrReserveCol8, bReserveCol9, bReserveCol10, ")
                strSQL.Append("dtReserveCol11, dtReserveCol12, StrReserveCol13, StrReserveCol14, StrReserveCol15, intCompanyID, dblValue, StrValueType ")
                strSQL.Append(") VALUES ('")
                strSQL.Append(FixQuote(xTaxScheme.strTaxCode))
                strSQL.Append("','")
                strSQL.Append(FixQuote(xTaxScheme.strTaxDesc))
                strSQL.Append("',")
                strSQL.Append(xTaxScheme.intStatusID)
                strSQL.Append(",'")
                strSQL.Append(FixQuote(xTaxScheme.StrReserveCol1))
                strSQL.Append("','")
                strSQL.Append(FixQuote(xTaxScheme.StrReserveCol2))
                strSQL.Append("','")
                strSQL.Append(FixQuote(xTaxScheme.StrReserveCol3))
                strSQL.Append("','")
                strSQL.Append(FixQuote(xTaxScheme.StrReserveCol4))
                strSQL.Append("','")
                strSQL.Append(FixQuote(xTaxScheme.StrReserveCol5))
                strSQL.Append("','")
                strSQL.Append(FixQuote(xTaxScheme.StrReserveCol6))
                strSQL.Append("','")
                strSQL.Append(FixQuote(xTaxScheme.StrReserveCol7))
                strSQL.Append("','")
                strSQL.Append(FixQuote(xTaxScheme.StrReserveCol8))
                strSQL.Append("',")
                ' Booleans go in as 0 or 1.
                If xTaxScheme.bReserveCol9 = False Then
                    strSQL.Append(0)
                Else : strSQL.Append(1)
                End If
                strSQL.Append(",")
                If xTaxScheme.bReserveCol10 = False Then
                    strSQL.Append(0)
                Else : strSQL.Append(1)
                End If

                ' NULL when the text is missing, only whitespace, or parses to the default Date
                ' that CDate(Nothing) yields (midnight, 1 January of year 1). Any other text goes
                ' through FixQuote and is quoted.
                If xTaxScheme.dtReserveCol11 Is Nothing OrElse xTaxScheme.dtReserveCol11.Trim = String.Empty OrElse _
                    (IsDate(xTaxScheme.dtReserveCol11) And _
                    CDate(xTaxScheme.dtReserveCol11) = CDate(Nothing)) Then
                    strSQL.Append(", NULL")
                Else
                    strSQL.Append(", '")
                    strSQL.Append(FixQuote(xTaxScheme.dtReserveCol11))
                    strSQL.Append("'")
                End If

                If xTaxScheme.dtReserveCol12 Is Nothing OrElse xTaxScheme.dtReserveCol12.Trim = String.Empty OrElse _
                    (IsDate(xTaxScheme.dtReserveCol12) And _
                    CDate(xTaxScheme.dtReserveCol12) = CDate(Nothing)) Then
                    strSQL.Append(", NULL")
                Else
                    strSQL.Append(", '")
                    strSQL.Append(FixQuote(xTaxScheme.dtReserveCol12))
                    strSQL.Append("'")
                End If

                ' The two Double fields are appended as their ToString text between quotes.
                strSQL.Append(", '")
                strSQL.Append(xTaxScheme.StrReserveCol13)
                strSQL.Append("', '")
                strSQL.Append(xTaxScheme.StrReserveCol14)
                strSQL.Append("', '")
                strSQL.Append(FixQuote(xTaxScheme.StrReserveCol15))
                strSQL.Append("', ")
                strSQL.Append(xTaxScheme.intCompanyID)
                strSQL.Append(", ")
                ' dblValue is written unquoted, as a number.
                strSQL.Append(xTaxScheme.dblValue)
                strSQL.Append(", '")
                strSQL.Append(FixQuote(xTaxScheme.StrValueType))
                strSQL.Append("'); ")
            Next


            ' The queue is cleared before execution, so its rows are gone whatever the outcome.
            ArrlstSave.Clear()
            myInsrtCmd.InsertCommand.CommandText = strSQL.ToString
            strSQL = Nothing
            xReturnValue = myInsrtCmd.InsertCommand.ExecuteNonQuery()
            ' ExecuteNonQuery returns -1 when the batch reports no affected-row count. That is
            ' treated as failure, and the transaction is rolled back.
            If xReturnValue = -1 Then
                myInsrtCmd.InsertCommand.CommandText = "rollback tran"
                myInsrtCmd.InsertCommand.ExecuteNonQuery()
                myInsrtCmd.Dispose()
                objDBSet.CloseDB()
                Return "Error on TaxSchemeSave"
            End If

            myInsrtCmd.InsertCommand.CommandText = "commit tran"
            myInsrtCmd.InsertCommand.ExecuteNonQuery()
            myInsrtCmd.Dispose()
            objDBSet.CloseDB()
            Return "done insert into TaxScheme"
        End If

        Return "no row added"
    End Function

    ''' <summary>
    ''' Uses the same batched, transactional pattern as Save, applied to the update queue. Returns
    ''' "Updated", "Error on TaxSchemeUpdate" after a rollback, or "Nothing to update" after closing
    ''' the connection when the queue is empty.
    ''' </summary>
    Public Function Update() As String

        Dim xTaxScheme As TaxSchemeTable
        Dim strSQL As New Text.StringBuilder

        objDBSet.OpenDB()

        If ArrlstUpdate.Count > 0 Then

            Dim myInsrtCmd As New SqlDataAdapter
            myInsrtCmd.InsertCommand = New SqlCommand
            myInsrtCmd.InsertCommand.Connection = objDBSet.DBConnection

            myInsrtCmd.InsertCommand.CommandType = CommandType.Text
            myInsrtCmd.InsertCommand.CommandText = "Select count(*) from TaxScheme begin tran"
            myInsrtCmd.InsertCommand.ExecuteNonQuery()

            Dim xReturnValue As Integer
            For inti As Integer = 0 To ArrlstUpdate.Count - 1
                xTaxScheme = CType(ArrlstUpdate(inti), TaxSchemeTable)
                ' One UPDATE per queued row, keyed by intTaxSchemeID, with statements separated by
                ' a space. intCompanyID is not in the SET list, so a row's company never changes
                ' here.
                strSQL.Append("UPDATE TaxScheme set strTaxCode = '")
                strSQL.Append(FixQuote(xTaxScheme.strTaxCode))
                strSQL.Append("', strTaxDesc = '")
                strSQL.Append(FixQuote(xTaxScheme.strTaxDesc))
                strSQL.Append("', intStatusID = ")
                strSQL.Append(xTaxScheme.intStatusID)
                strSQL.Append(", StrReserveCol1 = '")
                strSQL.Append(FixQuote(xTaxScheme.StrReserveCol1))
                strSQL.Append("', StrReserveCol2 = '")
                strSQL.Append(FixQuote(xTaxScheme.StrReserveCol2))
                strSQL.Append("', StrReserveCol3 = '")
                strSQL.Append(FixQuote(xTaxScheme.StrReserveCol3))
                strSQL.Append("', StrReserveCol4 = '")
                strSQL.Append(FixQuote(xTaxScheme.StrReserveCol4))
                strSQL.Append("', StrReserveCol5 = '")
                strSQL.Append(FixQuote(xTaxScheme.StrReserveCol5))
                strSQL.Append("', StrReserveCol6 = '")
                strSQL.Append(FixQuote(xTaxScheme.StrReserveCol6))
                strSQL.Append("', StrReserveCol7 = '")
                strSQL.Append(FixQuote(xTaxScheme.StrReserveCol7))
                strSQL.Append("', StrReserveCol8 = '")
                strSQL.Append(FixQuote(xTaxScheme.StrReserveCol8))
                strSQL.Append("', bReserveCol9 = ")
                If xTaxScheme.bReserveCol9 = False Then
                    strSQL.Append(0)
                Else : strSQL.Append(1)
                End If
                strSQL.Append(", bReserveCol10 = ")
                If xTaxScheme.bReserveCol10 = False Then
                    strSQL.Append(0)
                Else : strSQL.Append(1)
                End If

                ' The date columns follow the same NULL rule as in Save.
                If xTaxScheme.dtReserveCol11 Is Nothing OrElse xTaxScheme.dtReserveCol11.Trim = String.Empty OrElse _
                    (IsDate(xTaxScheme.dtReserveCol11) And _
                    CDate(xTaxScheme.dtReserveCol11) = CDate(Nothing)) Then
                    strSQL.Append(", dtReserveCol11 = NULL")
                Else
                    strSQL.Append(", dtReserveCol11 = '")
                    strSQL.Append(FixQuote(xTaxScheme.dtReserveCol11))
                    strSQL.Append("'")
                End If

                If xTaxScheme.dtReserveCol12 Is Nothing OrElse xTaxScheme.dtReserveCol12.Trim = String.Empty OrElse _
                    (IsDate(xTaxScheme.dtReserveCol12) And _
                    CDate(xTaxScheme.dtReserveCol12) = CDate(Nothing)) Then
                    strSQL.Append(", dtReserveCol12 = NULL")
                Else
                    strSQL.Append(", dtReserveCol12 = '")
                    strSQL.Append(FixQuote(xTaxScheme.dtReserveCol12))
                    strSQL.Append("'")
                End If

                strSQL.Append(", StrReserveCol13 = '")
                strSQL.Append(xTaxScheme.StrReserveCol13)
                strSQL.Append("', StrReserveCol14 = '")
                strSQL.Append(xTaxScheme.StrReserveCol14)
                strSQL.Append("', StrReserveCol15 = '")
                strSQL.Append(FixQuote(xTaxScheme.StrReserveCol15))
                strSQL.Append("', dblValue = ")
                strSQL.Append(xTaxScheme.dblValue)
                strSQL.Append(", StrValueType = '")
                strSQL.Append(FixQuote(xTaxScheme.StrValueType))
                strSQL.Append("' WHERE intTaxSchemeID = " & xTaxScheme.intTaxSchemeID & " ")
            Next

            ' Cleared before running, as in Save.
            ArrlstUpdate.Clear()
            myInsrtCmd.InsertCommand.CommandText = strSQL.ToString
            strSQL = Nothing

            xReturnValue = myInsrtCmd.InsertCommand.ExecuteNonQuery()

            If xReturnValue = -1 Then
                myInsrtCmd.InsertCommand.CommandText = "rollback tran"
                myInsrtCmd.InsertCommand.ExecuteNonQuery()
                myInsrtCmd.Dispose()
                objDBSet.CloseDB()
                Return "Error on TaxSchemeUpdate"
            End If

            myInsrtCmd.InsertCommand.CommandText = "commit tran"
            myInsrtCmd.InsertCommand.ExecuteNonQuery()
            myInsrtCmd.Dispose()
            objDBSet.CloseDB()

            Return "Updated"
        End If

        objDBSet.CloseDB()
        Return "Nothing to update"

    End Function

    ''' <summary>
    ''' Marks one record inactive by setting intStatusID to 0 rather than deleting it. On both
    ''' return paths it then disposes the adapter and closes the connection.
    ''' </summary>
    Public Function Void(ByVal TaxSchemeID As Integer) As String
        Dim myCmdVoid As New SqlDataAdapter

        objDBSet.OpenDB()
        myCmdVoid.InsertCommand = New SqlCommand
        myCmdVoid.InsertCommand.Connection = objDBSet.DBConnection
        myCmdVoid.InsertCommand.CommandType = CommandType.Text
        myCmdVoid.InsertCommand.CommandText = "update taxscheme set intStatusID = 0 WHERE intTaxSchemeID =" & TaxSchemeID & " "
        Dim xReturnVoid As Integer = myCmdVoid.InsertCommand.ExecuteNonQuery()
        If xReturnVoid <> -1 Then
            myCmdVoid.Dispose()
            objDBSet.CloseDB()
            Return "Error in VoidTaxScheme"
        End If
        myCmdVoid.Dispose()
        objDBSet.CloseDB()
        Return "done update TaxScheme"
    End Function


    ''' <summary>The columns of the master list the viewer shows (RUN_NO: the record's ID, which Void takes).</summary>
    Public NotInheritable Class Column
        ''' <summary>
        ''' The same column name that Update and Void match on in their WHERE clauses.
        ''' </summary>
        Public Const RUN_NO As String = "intTaxSchemeID"
    End Class
End Class

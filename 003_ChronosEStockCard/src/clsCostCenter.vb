Public Class clsCostCenter
    ''' <summary>
    ''' Supplies OpenDB, CloseDB and the DBConnection used by every command here. Each public
    ''' operation opens it and closes it again before returning.
    ''' </summary>
    Private conString As DBsetting
    ''' <summary>
    ''' Rows waiting for Save, kept in the order they were added. That order is the order of the
    ''' INSERT statements in the batch.
    ''' </summary>
    Private AddList As ArrayList
    ''' <summary>
    ''' Rows waiting for Update. Each row is matched to its record by intCostCenterID.
    ''' </summary>
    Private AddListUpdate As ArrayList

    ''' <summary>
    ''' The given DBsetting is kept and reused by every later call, so all commands run on the
    ''' connection it manages.
    ''' </summary>
    Public Sub New(ByRef dbSetting As DBsetting)
        conString = dbSetting
        AddList = New ArrayList
        AddListUpdate = New ArrayList
    End Sub

    ''' <summary>
    ''' Only queues the row. Nothing reaches the database until Save runs.
    ''' </summary>
    Public Sub AddRow(ByVal AddRow As CostCenterTable)
        AddList.Add(AddRow)
    End Sub

    Public Sub AddUpdateRow(ByVal AddUpdateRow As CostCenterTable)
        AddListUpdate.Add(AddUpdateRow)
    End Sub

    ''' <summary>
    ''' Builds one INSERT per queued row and runs them all as a single command between BEGIN
    ''' TRANSACTION and COMMIT or ROLLBACK. All the commands run on the same connection, so the
    ''' whole batch stands or falls together.
    ''' </summary>
    Public Function Save() As String
        Dim field As CostCenterTable
        Dim strSQL As New Text.StringBuilder

        ' The connection is opened before the count is checked, so the empty case still has to
        ' reach CloseDB at the end.
        conString.OpenDB()
        If AddList.Count > 0 Then
            ' The adapter only holds the command. Its InsertCommand is reused for the transaction
            ' start, the batch, and the commit or rollback.
            Dim CostCenterSet As New SqlClient.SqlDataAdapter
            CostCenterSet.InsertCommand = New SqlClient.SqlCommand
            CostCenterSet.InsertCommand.Connection = conString.DBConnection
            CostCenterSet.InsertCommand.CommandType = CommandType.Text
            ' DMY makes the server read quoted date text as day-month-year, so '03/04/2020' in
            ' dtReserveCol11 or dtReserveCol12 is stored as 3 April.
            CostCenterSet.InsertCommand.CommandText = "SET DATEFORMAT DMY BEGIN TRANSACTION"
            CostCenterSet.InsertCommand.ExecuteNonQuery()

            ' Two queued rows give one text holding two INSERT statements, which the single
            ' ExecuteNonQuery below sends together.
            For i As Integer = 0 To AddList.Count - 1
                field = AddList(i)
                strSQL.Append(" INSERT INTO CostCenter (CostCenterCode, Department  ,CostIN ,CostOut, StatusID, StrReserveCol1, StrReserveCol2, StrReserveCol3")
                strSQL.Append(" , StrReserveCol4, StrReserveCol5, StrReserveCol6, StrReserveCol7, StrReserveCol8, bReserveCol9")
                strSQL.Append(" , bReserveCol10, dtReserveCol11, dtReserveCol12, StrReserveCol13, StrReserveCol14, StrReserveCol15, sCompanyId )")
                strSQL.Append(" VALUES ('").Append(ReplaceSQLString(field.strCostCenterCode))
                strSQL.Append("','").Append(ReplaceSQLString(field.strDepartment))
                strSQL.Append("' ,").Append(field.decCostIN)
                strSQL.Append(" ,").Append(field.decCostOut)
                strSQL.Append(" ,").Append(field.intStatusID)
                strSQL.Append(" ,'").Append(ReplaceSQLString(field.StrReserveCol1))
                strSQL.Append("' ,'").Append(ReplaceSQLString(field.StrReserveCol2))
                strSQL.Append("' ,'").Append(ReplaceSQLString(field.StrReserveCol3))
                strSQL.Append("' ,'").Append(ReplaceSQLString(field.StrReserveCol4))
                strSQL.Append("' ,'").Append(ReplaceSQLString(field.StrReserveCol5))
                strSQL.Append("' ,'").Append(ReplaceSQLString(field.StrReserveCol6))
                strSQL.Append("' ,'").Append(ReplaceSQLString(field.StrReserveCol7))
                strSQL.Append("' ,'").Append(ReplaceSQLString(field.StrReserveCol8))
                strSQL.Append("',")
                ' Booleans are written as the literals 0 and 1.
                If field.bReserveCol9 = False Then
                    strSQL.Append(0)
                Else
                    strSQL.Append(1)
                End If
                strSQL.Append(",")
                If field.bReserveCol10 = False Then
                    strSQL.Append(0)
                Else
                    strSQL.Append(1)
                End If

                ' Nothing, blank text, or text whose parsed date equals "12:00:00 AM" compared as
                ' a Date is written as NULL. Any other text goes in quoted, for the server to
                ' parse under DMY.
                If field.dtReserveCol11 Is Nothing OrElse field.dtReserveCol11.Trim = String.Empty OrElse (IsDate(field.dtReserveCol11) AndAlso CDate(field.dtReserveCol11) = "12:00:00 AM") Then
                    strSQL.Append(",NULL")
                Else
                    strSQL.Append(",'").Append(ReplaceSQLString(field.dtReserveCol11)).Append("'")
                End If

                If field.dtReserveCol12 Is Nothing OrElse field.dtReserveCol12.Trim = String.Empty OrElse (IsDate(field.dtReserveCol12) AndAlso CDate(field.dtReserveCol12) = "12:00:00 AM") Then
                    strSQL.Append(",NULL")
                Else
                    strSQL.Append(",'").Append(ReplaceSQLString(field.dtReserveCol12)).Append("'")
                End If

                ' InvariantCulture keeps the decimal point, so 1234.5 is written as 1234.5
                ' whatever the machine's culture, and it goes in unquoted as a number.
                strSQL.Append(",").Append(field.StrReserveCol13.ToString(System.Globalization.CultureInfo.InvariantCulture))
                strSQL.Append(",").Append(field.StrReserveCol14.ToString(System.Globalization.CultureInfo.InvariantCulture))
                strSQL.Append(",'").Append(ReplaceSQLString(field.StrReserveCol15))
                strSQL.Append("',").Append(field.intCompanyID)
                strSQL.Append(" )")
            Next

            ' The queue is emptied before the batch runs. After a failure the rows are gone and
            ' must be queued again.
            AddList.Clear()
            CostCenterSet.InsertCommand.CommandText = strSQL.ToString
            strSQL = Nothing
            Dim r As Integer
            ' Any exception from the batch is turned into -1, so failure is reported through the
            ' return text rather than thrown.
            Try
                r = CostCenterSet.InsertCommand.ExecuteNonQuery()
            Catch ex As Exception
                r = -1
            End Try
            If r = -1 Then
                CostCenterSet.InsertCommand.CommandText = "ROLLBACK TRANSACTION"
                CostCenterSet.InsertCommand.ExecuteNonQuery()
                CostCenterSet.Dispose()
                conString.CloseDB()
                ' The {0} markers are left in the text for the caller to fill.
                Return "E,Error during insertion of data.{0}Please check all reserved column(s) have proper datatype and value not exceeding column max length.{0}Enquire your system supplier for more information."
            End If

            ' Reached only when the batch ran without an exception, so every queued INSERT is
            ' committed.
            CostCenterSet.InsertCommand.CommandText = "COMMIT TRANSACTION"
            CostCenterSet.InsertCommand.ExecuteNonQuery()
            CostCenterSet.Dispose()
            conString.CloseDB()
            Return "S,Cost Center Created Successfully"
        End If
        conString.CloseDB()
        ' Returned when nothing was queued. No transaction was opened in this case.
        Return "I," & "No Records to Insert"
    End Function

    ''' <summary>
    ''' Follows the same pattern as Save. The difference is that an exception from the batch is
    ''' rethrown after the rollback instead of being turned into an E result.
    ''' </summary>
    Public Function Update() As String
        Dim field As CostCenterTable
        Dim strSQL As New Text.StringBuilder

        conString.OpenDB()
        If AddListUpdate.Count > 0 Then
            Dim CostCenterSet As New SqlClient.SqlDataAdapter
            CostCenterSet.InsertCommand = New SqlClient.SqlCommand
            CostCenterSet.InsertCommand.Connection = conString.DBConnection
            CostCenterSet.InsertCommand.CommandType = CommandType.Text
            CostCenterSet.InsertCommand.CommandText = "SET DATEFORMAT DMY BEGIN TRANSACTION"
            CostCenterSet.InsertCommand.ExecuteNonQuery()

            For i As Integer = 0 To AddListUpdate.Count - 1
                field = AddListUpdate(i)
                ' Only the code, the department, the status and the reserve columns are rewritten.
                ' CostIN, CostOut and sCompanyId keep their stored values.
                strSQL.Append(" UPDATE CostCenter  SET CostCenterCode = '").Append(ReplaceSQLString(field.strCostCenterCode))
                strSQL.Append("' ,Department = '").Append(ReplaceSQLString(field.strDepartment))
                strSQL.Append("' ,StatusID = ").Append(field.intStatusID)
                strSQL.Append(" ,StrReserveCol1 = '").Append(ReplaceSQLString(field.StrReserveCol1))
                strSQL.Append("' ,StrReserveCol2 = '").Append(ReplaceSQLString(field.StrReserveCol2))
                strSQL.Append("' ,StrReserveCol3 = '").Append(ReplaceSQLString(field.StrReserveCol3))
                strSQL.Append("' ,StrReserveCol4 = '").Append(ReplaceSQLString(field.StrReserveCol4))
                strSQL.Append("' ,StrReserveCol5 = '").Append(ReplaceSQLString(field.StrReserveCol5))
                strSQL.Append("' ,StrReserveCol6 = '").Append(ReplaceSQLString(field.StrReserveCol6))
                strSQL.Append("' ,StrReserveCol7 = '").Append(ReplaceSQLString(field.StrReserveCol7))
                strSQL.Append("' ,StrReserveCol8 = '").Append(ReplaceSQLString(field.StrReserveCol8))
                strSQL.Append("'  ,bReserveCol9 = ")
                If field.bReserveCol9 = False Then
                    strSQL.Append(0)
                Else
                    strSQL.Append(1)
                End If
                strSQL.Append("  ,bReserveCol10 = ")
                If field.bReserveCol10 = False Then
                    strSQL.Append(0)
                Else
                    strSQL.Append(1)
                End If

                ' Applies the same NULL rule as Save: Nothing, blank, or a value equal to
                ' "12:00:00 AM" clears the column.
                If field.dtReserveCol11 Is Nothing OrElse field.dtReserveCol11.Trim = String.Empty OrElse (IsDate(field.dtReserveCol11) AndAlso CDate(field.dtReserveCol11) = "12:00:00 AM") Then
                    strSQL.Append(",dtReserveCol11 = NULL")
                Else
                    strSQL.Append("  ,dtReserveCol11 = '").Append(ReplaceSQLString(field.dtReserveCol11)).Append("'")
                End If

                If field.dtReserveCol12 Is Nothing OrElse field.dtReserveCol12.Trim = String.Empty OrElse (IsDate(field.dtReserveCol12) AndAlso CDate(field.dtReserveCol12) = "12:00:00 AM") Then
                    strSQL.Append(",dtReserveCol12 = NULL")
                Else
                    strSQL.Append("  ,dtReserveCol12 = '").Append(ReplaceSQLString(field.dtReserveCol12)).Append("'")
                End If

                ' Unlike Save, these two Double values are written inside quotes, using the
                ' default formatting of StringBuilder.Append.
                strSQL.Append("  ,StrReserveCol13 = '").Append(field.StrReserveCol13)
                strSQL.Append("' ,StrReserveCol14 = '").Append(field.StrReserveCol14)
                strSQL.Append("'  ,StrReserveCol15 = '").Append(ReplaceSQLString(field.StrReserveCol15))
                ' Each statement changes only the row whose CostCenterID equals the queued
                ' intCostCenterID. An ID that matches no row changes nothing and raises no error.
                strSQL.Append("' WHERE CostCenterID = " & field.intCostCenterID & "")
            Next
            ' As in Save, the queue is emptied before the batch runs.
            AddListUpdate.Clear()
            CostCenterSet.InsertCommand.CommandText = strSQL.ToString
            strSQL = Nothing
            Dim r As Integer
            Try
                r = CostCenterSet.InsertCommand.ExecuteNonQuery()
            Catch ex As Exception
                ' XtraFrmCostCenter takes only the insert failure text as a failure, so the error
                ' goes on to it once the update is rolled back and the connection closed.
                CostCenterSet.InsertCommand.CommandText = "ROLLBACK TRANSACTION"
                CostCenterSet.InsertCommand.ExecuteNonQuery()
                CostCenterSet.Dispose()
                conString.CloseDB()
                Throw
            End Try
            ' Only a return of -1 from the batch leads here. Rows-affected counts, including 0, go
            ' on to the commit.
            If r = -1 Then
                CostCenterSet.InsertCommand.CommandText = "ROLLBACK TRANSACTION"
                CostCenterSet.InsertCommand.ExecuteNonQuery()
                CostCenterSet.Dispose()
                conString.CloseDB()
                Return "E,Error during update of data.{0}Please check all reserved column(s) have proper datatype and value not exceeding column max length.{0}Enquire your system supplier for more information."
            End If

            ' Commits every UPDATE in the batch at once.
            CostCenterSet.InsertCommand.CommandText = "COMMIT TRANSACTION"
            CostCenterSet.InsertCommand.ExecuteNonQuery()
            CostCenterSet.Dispose()
            conString.CloseDB()
            Return "S,Cost Center Updated Successfully"
        End If
        conString.CloseDB()
        Return "I,No Records to Update"
    End Function

    ''' <summary>
    ''' Marks the record as voided by setting its StatusID to -99, and leaves the row in the table.
    ''' The statement runs on its own, outside any explicit transaction.
    ''' </summary>
    Public Function Void(ByVal CostCenterID As Integer) As String
        Dim CostCenterSet As New SqlClient.SqlDataAdapter
        Dim intResult As Integer

        conString.OpenDB()
        CostCenterSet.InsertCommand = New SqlClient.SqlCommand()
        CostCenterSet.InsertCommand.Connection = conString.DBConnection
        CostCenterSet.InsertCommand.CommandType = CommandType.Text
        ' The ID is written into the SQL text as an integer. REPEATABLEREAD is a table hint
        ' applied to this single statement.
        CostCenterSet.InsertCommand.CommandText = "UPDATE dbo.CostCenter WITH (REPEATABLEREAD)" & _
                                                    " SET StatusID = -99" & _
                                                    " WHERE CostCenterID = " & CostCenterID & ""
        intResult = CostCenterSet.InsertCommand.ExecuteNonQuery()
        ' Any count other than -1 counts as success. An ID with no matching row gives 0, so it
        ' still returns the S text.
        If intResult <> -1 Then
            CostCenterSet.Dispose()
            conString.CloseDB()
            Return "S,Cost Center Deleted Successfully"
        End If
        CostCenterSet.Dispose()
        conString.CloseDB()
        Return "E,Error during update of data"
    End Function

    ''' <summary>
    ''' One record's values as Save and Update write them. intCostCenterID is read only by Update,
    ''' and intCompanyID, decCostIN and decCostOut only by Save.
    ''' </summary>
    Public Structure CostCenterTable
        Public strCostCenterCode As String
        Public strDepartment As String
        Public intStatusID As Integer
        Public intCostCenterID As Integer
        Public intCompanyID As Integer
        Public decCostIN As Double
        Public decCostOut As Double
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
        ''' These two hold date text, not Date values, and are passed to the server under DMY, or as
        ''' NULL when blank.
        ''' </summary>
        Public dtReserveCol11 As String
        Public dtReserveCol12 As String
        ''' <summary>
        ''' These two are Doubles despite their prefix, and are written as numbers.
        ''' </summary>
        Public StrReserveCol13 As Double
        Public StrReserveCol14 As Double
        Public StrReserveCol15 As String
    End Structure

    ''' <summary>The columns of the master list the viewer shows (RUN_NO: the record's ID, which Void takes).</summary>
    Public NotInheritable Class Column
        ''' <summary>
        ''' The same column name that Update's WHERE clause and Void filter on.
        ''' </summary>
        Public Const RUN_NO As String = "CostCenterID"
    End Class

    ''' <summary>Text made safe between single quotes in the SQL text (each ' doubled).</summary>
    Private Shared Function ReplaceSQLString(ByVal value As Object) As String
        ' Shared and uses no instance state. Every quoted text value in Save and Update passes
        ' through here.
        Return FixQuote(value)
    End Function
End Class

' Queues payment-term rows in memory and writes them to the tbPaymentTerm table in batches.
' Callers build PaymentTermTable values, add them with AddInsertRow or AddModifiedRow, then call
' Save or Update. Each of those two methods opens the shared connection, runs every queued row as
' one SQL batch inside a transaction, empties its queue and returns a status message. Void works
' apart from the queues and sets one row's status at once by its ID. Each method opens the
' connection through the DBsetting object given to the constructor and closes it before returning
' a message or rethrowing a failed batch.
Imports System.Text
Imports System.Data.SqlClient

Public Class clsPaymentTerm
    ''' <summary>
    ''' Connection holder shared with the caller; each method opens it with OpenDB at the start and
    ''' closes it with CloseDB before leaving.
    ''' </summary>
    Dim objDBSetting As DBsetting
    ''' <summary>
    ''' Rows waiting for Save; Save empties it once the batch text is built.
    ''' </summary>
    Dim InsertRow As ArrayList
    ''' <summary>
    ''' Rows waiting for Update, matched in the database on intPaymentTermID; Update empties it once
    ''' the batch text is built.
    ''' </summary>
    Dim ModifidRow As ArrayList
    Dim dtDeleteRow As ArrayList

    ''' <summary>
    ''' One payment-term row as Save and Update read it. intPaymentTermID is used only by Update, as
    ''' the WHERE key, and neither method reads strOriginalCode. The two date fields are strings:
    ''' Nothing, blank or 30/12/1899 is written to the database as null.
    ''' </summary>
    Public Structure PaymentTermTable
        Public strCode As String
        Public strDesc As String
        Public intStatusID As Integer
        Public strOriginalCode As String
        Public intPaymentTermID As Integer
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
        Public dtReserveCol11 As String
        Public dtReserveCol12 As String
        Public StrReserveCol13 As Double
        Public StrReserveCol14 As Double
        Public StrReserveCol15 As String
    End Structure


    ''' <summary>
    ''' Keeps the given DBsetting and starts with empty queues, so Save and Update find nothing to
    ''' write until rows are added.
    ''' </summary>
    Public Sub New(ByRef dbSetting As DBsetting)
        objDBSetting = dbSetting
        InsertRow = New ArrayList
        ModifidRow = New ArrayList
        dtDeleteRow = New ArrayList

    End Sub

    ''' <summary>
    ''' The structure is queued as a copy, so changing the caller's variable afterwards doesn't
    ''' alter the queued row.
    ''' </summary>
    Public Sub AddInsertRow(ByVal InsertRow As PaymentTermTable)
        Me.InsertRow.Add(InsertRow)
    End Sub
    Public Sub AddModifiedRow(ByVal ModifedRow As PaymentTermTable)
        Me.ModifidRow.Add(ModifedRow)
    End Sub
    Public Sub AddDeleteRow(ByVal AddDeleteRow As PaymentTermTable)
        Me.dtDeleteRow.Add(AddDeleteRow)
    End Sub

    ''' <summary>
    ''' Builds one INSERT per queued row into a single command text, runs it inside a transaction,
    ''' then commits or rolls back from the row count and returns a message.
    ''' </summary>
    Public Function Save() As String
        Dim InsertTable As PaymentTermTable
        Dim sqlStr As New StringBuilder
        objDBSetting.OpenDB()
        ' With an empty queue no transaction is started, and the method falls through to the final
        ' message.
        If Me.InsertRow.Count > 0 Then
            ' insert
            Dim DACom As New SqlDataAdapter
            ' The adapter only serves as a holder for its InsertCommand, which runs every
            ' statement here.
            DACom.InsertCommand = New SqlCommand
            DACom.InsertCommand.Connection = objDBSetting.DBConnection
            DACom.InsertCommand.CommandType = CommandType.Text
            ' The transaction is opened by its own statement on the same connection, so the later
            ' batch, COMMIT and ROLLBACK all act on it while the connection stays open.
            DACom.InsertCommand.CommandText = "BEGIN TRANSACTION"
            DACom.InsertCommand.ExecuteNonQuery()

            ' Each row appends a full INSERT ending in a space, so N rows become one batch of N
            ' statements sent in a single ExecuteNonQuery.
            For i As Integer = 0 To Me.InsertRow.Count - 1
                InsertTable = CType(Me.InsertRow.Item(i), PaymentTermTable)
                sqlStr.Append("INSERT INTO tbPaymentTerm (strCode ,strDesc,intStatusID,")
                sqlStr.Append("StrReserveCol1, StrReserveCol2, StrReserveCol3 , StrReserveCol4, StrReserveCol5, StrReserveCol6, StrReserveCol7, StrReserveCol8, ")
                sqlStr.Append("bReserveCol9, bReserveCol10, dtReserveCol11, dtReserveCol12, StrReserveCol13,StrReserveCol14,StrReserveCol15) ")
                sqlStr.Append("VALUES('")
                ' Text values go through FixQuote and are wrapped in single quotes here, while
                ' intStatusID is written bare.
                sqlStr.Append(FixQuote(InsertTable.strCode))
                sqlStr.Append("','")
                sqlStr.Append(FixQuote(InsertTable.strDesc))
                sqlStr.Append("',")
                sqlStr.Append(InsertTable.intStatusID)
                sqlStr.Append(",'")
                sqlStr.Append(FixQuote(InsertTable.StrReserveCol1))
                sqlStr.Append("','")
                sqlStr.Append(FixQuote(InsertTable.StrReserveCol2))
                sqlStr.Append("','")
                sqlStr.Append(FixQuote(InsertTable.StrReserveCol3))
                sqlStr.Append("','")
                sqlStr.Append(FixQuote(InsertTable.StrReserveCol4))
                sqlStr.Append("','")
                sqlStr.Append(FixQuote(InsertTable.StrReserveCol5))
                sqlStr.Append("','")
                sqlStr.Append(FixQuote(InsertTable.StrReserveCol6))
                sqlStr.Append("','")
                sqlStr.Append(FixQuote(InsertTable.StrReserveCol7))
                sqlStr.Append("','")
                sqlStr.Append(FixQuote(InsertTable.StrReserveCol8))
                sqlStr.Append("',")
                ' Booleans become the bare literals 0 or 1.
                If InsertTable.bReserveCol9 = False Then
                    sqlStr.Append(0)
                Else
                    sqlStr.Append(1)
                End If
                sqlStr.Append(",")
                If InsertTable.bReserveCol10 = False Then
                    sqlStr.Append(0)
                Else
                    sqlStr.Append(1)
                End If
                ' A date becomes null when it is Nothing, blank after trimming, or parses as
                ' 30/12/1899. IsDate runs first so CDate never sees a string it can't parse; such
                ' a string takes the parameter path unchanged. Otherwise the date becomes a
                ' parameter whose name carries the row index, e.g. row 2 gives @dtReserveCol11_2,
                ' so the rows in one batch don't clash.
                If Not InsertTable.dtReserveCol11 Is Nothing Then
                    If InsertTable.dtReserveCol11.Trim = String.Empty OrElse (IsDate(InsertTable.dtReserveCol11) AndAlso CDate(InsertTable.dtReserveCol11) = CDate("30/12/1899")) Then
                        sqlStr.Append(",null")
                    Else
                        sqlStr.Append(",@dtReserveCol11_" & CStr(i))
                        ' AddWithValue with a String gives a string parameter, so turning it into
                        ' the column's type is left to the server.
                        DACom.InsertCommand.Parameters.AddWithValue("@dtReserveCol11_" & CStr(i), InsertTable.dtReserveCol11)
                    End If
                Else
                    sqlStr.Append(",null")
                End If
                If Not InsertTable.dtReserveCol12 Is Nothing Then
                    If InsertTable.dtReserveCol12.Trim = String.Empty OrElse (IsDate(InsertTable.dtReserveCol12) AndAlso CDate(InsertTable.dtReserveCol12) = CDate("30/12/1899")) Then
                        sqlStr.Append(",null")
                    Else
                        sqlStr.Append(",@dtReserveCol12_" & CStr(i))
                        DACom.InsertCommand.Parameters.AddWithValue("@dtReserveCol12_" & CStr(i), InsertTable.dtReserveCol12)
                    End If
                Else
                    sqlStr.Append(",null")
                End If

                sqlStr.Append(",")
                ' Invariant culture keeps a period as the decimal separator, e.g. 2.5 stays 2.5
                ' rather than 2,5, which would split into two values in the VALUES list.
                sqlStr.Append(InsertTable.StrReserveCol13.ToString(System.Globalization.CultureInfo.InvariantCulture))
                sqlStr.Append(",")
                sqlStr.Append(InsertTable.StrReserveCol14.ToString(System.Globalization.CultureInfo.InvariantCulture))
                sqlStr.Append(",'")
                sqlStr.Append(FixQuote(InsertTable.StrReserveCol15))
                sqlStr.Append("') ")
            Next
            ' The queue is emptied before the batch runs, so after a failure or rollback the rows
            ' must be added again to retry.
            Me.InsertRow.Clear()
            DACom.InsertCommand.CommandText = sqlStr.ToString
            sqlStr = Nothing
            Dim intResult As Integer
            Try
                intResult = DACom.InsertCommand.ExecuteNonQuery()
            Catch
                ' Parameters are cleared so the rollback text runs without the date parameters,
                ' and @@TRANCOUNT covers the case where the server has already ended the
                ' transaction after the error. Any failure of the rollback is swallowed so the
                ' bare Throw rethrows the original exception.
                Try
                    DACom.InsertCommand.Parameters.Clear()
                    DACom.InsertCommand.CommandText = "IF @@TRANCOUNT > 0 ROLLBACK"
                    DACom.InsertCommand.ExecuteNonQuery()
                Catch
                End Try
                DACom.Dispose()
                objDBSetting.CloseDB()
                Throw
            End Try
            ' ExecuteNonQuery gives the total rows affected by the batch; -1 rolls back, and any
            ' other count, including 0, commits.
            If intResult = -1 Then

                DACom.InsertCommand.CommandText = "ROLLBACK"
                DACom.InsertCommand.ExecuteNonQuery()
                DACom.Dispose()
                objDBSetting.CloseDB()
                Return "Cannot save payment term setting."
            Else
                DACom.InsertCommand.CommandText = "COMMIT"
                DACom.InsertCommand.ExecuteNonQuery()
                DACom.Dispose()
                objDBSetting.CloseDB()
                Return "Save payment term setting completed."
            End If
        End If
        objDBSetting.CloseDB()
        Return "There are found no payment term row to save."
    End Function

    ''' <summary>
    ''' Works like Save but with UPDATE statements matched on intPaymentTermID, one per queued row,
    ''' in a single batch inside a transaction. A row whose ID matches nothing affects 0 rows and
    ''' still commits. strCode is overwritten from the structure like every other column.
    ''' </summary>
    Public Function Update() As String
        Dim UpdateTable As PaymentTermTable
        Dim sqlStr As New StringBuilder
        objDBSetting.OpenDB()
        If Me.ModifidRow.Count > 0 Then
            ' update
            Dim DACom As New SqlDataAdapter
            ' As in Save, the adapter's InsertCommand carries every statement, including these
            ' UPDATEs.
            DACom.InsertCommand = New SqlCommand
            DACom.InsertCommand.Connection = objDBSetting.DBConnection
            DACom.InsertCommand.CommandType = CommandType.Text
            DACom.InsertCommand.CommandText = "BEGIN TRANSACTION"
            DACom.InsertCommand.ExecuteNonQuery()

            For i As Integer = 0 To Me.ModifidRow.Count - 1
                UpdateTable = CType(Me.ModifidRow.Item(i), PaymentTermTable)
                sqlStr.Append("UPDATE tbPaymentTerm SET strCode='")
                sqlStr.Append(FixQuote(UpdateTable.strCode))
                sqlStr.Append("',strDesc='")
                sqlStr.Append(FixQuote(UpdateTable.strDesc))
                sqlStr.Append("',intStatusID=")
                sqlStr.Append(UpdateTable.intStatusID)
                sqlStr.Append(",StrReserveCol1='")
                sqlStr.Append(FixQuote(UpdateTable.StrReserveCol1))
                sqlStr.Append("',StrReserveCol2='")
                sqlStr.Append(FixQuote(UpdateTable.StrReserveCol2))
                sqlStr.Append("',StrReserveCol3='")
                sqlStr.Append(FixQuote(UpdateTable.StrReserveCol3))
                sqlStr.Append("',StrReserveCol4='")
                sqlStr.Append(FixQuote(UpdateTable.StrReserveCol4))
                sqlStr.Append("',StrReserveCol5='")
                sqlStr.Append(FixQuote(UpdateTable.StrReserveCol5))
                sqlStr.Append("',StrReserveCol6='")
                sqlStr.Append(FixQuote(UpdateTable.StrReserveCol6))
                sqlStr.Append("',StrReserveCol7='")
                sqlStr.Append(FixQuote(UpdateTable.StrReserveCol7))
                sqlStr.Append("',StrReserveCol8='")
                sqlStr.Append(FixQuote(UpdateTable.StrReserveCol8))
                sqlStr.Append("',bReserveCol9=")

                If UpdateTable.bReserveCol9 = False Then
                    sqlStr.Append(0)
                Else
                    sqlStr.Append(1)
                End If

                sqlStr.Append(",bReserveCol10=")
                If UpdateTable.bReserveCol10 = False Then
                    sqlStr.Append(0)
                Else
                    sqlStr.Append(1)
                End If

                ' Same null rules as Save, so the column is set to null rather than left unchanged
                ' when the date is Nothing, blank or 30/12/1899.
                If Not UpdateTable.dtReserveCol11 Is Nothing Then
                    If UpdateTable.dtReserveCol11.Trim = String.Empty OrElse (IsDate(UpdateTable.dtReserveCol11) AndAlso CDate(UpdateTable.dtReserveCol11) = CDate("30/12/1899")) Then
                        sqlStr.Append(",dtReserveCol11=null")
                    Else
                        sqlStr.Append(",dtReserveCol11=@dtReserveCol11_" & CStr(i))
                        DACom.InsertCommand.Parameters.AddWithValue("@dtReserveCol11_" & CStr(i), UpdateTable.dtReserveCol11)
                    End If
                Else
                    sqlStr.Append(",dtReserveCol11=null")
                End If

                If Not UpdateTable.dtReserveCol12 Is Nothing Then
                    If UpdateTable.dtReserveCol12.Trim = String.Empty OrElse (IsDate(UpdateTable.dtReserveCol12) AndAlso CDate(UpdateTable.dtReserveCol12) = CDate("30/12/1899")) Then
                        sqlStr.Append(",dtReserveCol12=null")
                    Else
                        sqlStr.Append(",dtReserveCol12=@dtReserveCol12_" & CStr(i))
                        DACom.InsertCommand.Parameters.AddWithValue("@dtReserveCol12_" & CStr(i), UpdateTable.dtReserveCol12)
                    End If
                Else
                    sqlStr.Append(",dtReserveCol12=null")
                End If

                sqlStr.Append(",StrReserveCol13=")
                sqlStr.Append(UpdateTable.StrReserveCol13.ToString(System.Globalization.CultureInfo.InvariantCulture))
                sqlStr.Append(",StrReserveCol14=")
                sqlStr.Append(UpdateTable.StrReserveCol14.ToString(System.Globalization.CultureInfo.InvariantCulture))
                sqlStr.Append(",StrReserveCol15='")
                sqlStr.Append(FixQuote(UpdateTable.StrReserveCol15))
                ' The trailing space separates this statement from the next row's UPDATE in the
                ' batch.
                sqlStr.Append("' WHERE intPaymentTermID=" & CStr(UpdateTable.intPaymentTermID) & " ")
            Next
            Me.ModifidRow.Clear()
            DACom.InsertCommand.CommandText = sqlStr.ToString
            sqlStr = Nothing
            Dim intResult As Integer
            Try
                intResult = DACom.InsertCommand.ExecuteNonQuery()
            Catch
                Try
                    ' Same recovery as in Save: roll back if a transaction is still open, then
                    ' rethrow the original error.
                    DACom.InsertCommand.Parameters.Clear()
                    DACom.InsertCommand.CommandText = "IF @@TRANCOUNT > 0 ROLLBACK"
                    DACom.InsertCommand.ExecuteNonQuery()
                Catch
                End Try
                DACom.Dispose()
                objDBSetting.CloseDB()
                Throw
            End Try
            ' As in Save, only -1 rolls back; a batch that matched no rows still commits.
            If intResult = -1 Then

                DACom.InsertCommand.CommandText = "ROLLBACK"
                DACom.InsertCommand.ExecuteNonQuery()
                DACom.Dispose()
                objDBSetting.CloseDB()
                Return "Cannot Update payment term setting."
            Else
                DACom.InsertCommand.CommandText = "COMMIT"
                DACom.InsertCommand.ExecuteNonQuery()
                DACom.Dispose()
                objDBSetting.CloseDB()
                Return "Update payment term setting completed."
            End If
        Else
            objDBSetting.CloseDB()
            Return "There are found no payment term row to update."
        End If
    End Function

    ''' <summary>
    ''' Marks one row by setting intStatusID to 3 instead of removing it. It runs at once, with no
    ''' transaction and no use of the queues. Any count but -1, including 0 when no row has that ID,
    ''' returns the success message.
    ''' </summary>
    Public Function Void(ByVal PaymentTermID As Integer) As String
        Dim daCom As New SqlDataAdapter
        objDBSetting.OpenDB()
        daCom.InsertCommand = New SqlCommand
        daCom.InsertCommand.Connection = objDBSetting.DBConnection
        daCom.InsertCommand.CommandType = CommandType.Text
        daCom.InsertCommand.CommandText = "UPDATE tbPaymentTerm SET intStatusID=3 WHERE intPaymentTermID=" & CStr(PaymentTermID) & " "
        Dim iResult As Integer = daCom.InsertCommand.ExecuteNonQuery
        If iResult <> -1 Then
            daCom.Dispose()
            objDBSetting.CloseDB()
            Return "Delete payment term completed."
        Else
            daCom.Dispose()
            objDBSetting.CloseDB()
            Return "Cannot delete payment term."
        End If
    End Function


    ''' <summary>The columns of the master list the viewer shows (RUN_NO: the record's ID, which Void takes).</summary>
    Public NotInheritable Class Column
        Public Const RUN_NO As String = "ID"
    End Class
End Class

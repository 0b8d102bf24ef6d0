' Collects shipping-method rows in queues and writes them to the ShippingMethod table as one
' batched command per Save or Update call. Callers fill a ShippingMethodTable, queue it with
' AddInsertRow or AddModifiedRow, and then call Save or Update. Those methods open the shared
' DBsetting connection, set day-first date parsing, append one statement per queued row and run
' them together. Text values go through named parameters suffixed with the row index, while
' integers, flags and Doubles are written straight into the SQL text. Each call empties its queue
' and closes the connection before returning a message key; Void acts at once on a single ID
' without any queue.
Imports System.Data.SqlClient
Imports System.Text

Public Class clsShippingMethod

    ''' <summary>
    ''' One row of the ShippingMethod table; the dt fields hold dates as strings, and Save and
    ''' Update store a blank, Nothing or 30/12/1899 value as NULL.
    ''' </summary>
    Public Structure ShippingMethodTable
        Public strCode As String
        Public strDesc As String
        Public intStatusID As Integer
        Public strOriginalCode As String
        ''' <summary>
        ''' Used only as the WHERE key in Update; Save leaves it out of the INSERT column list.
        ''' </summary>
        Public intShippingMethodID As Integer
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
        ''' <summary>
        ''' StrReserveCol13 and StrReserveCol14 are Double values that Save and Update write into
        ''' the SQL as quoted text rather than as parameters.
        ''' </summary>
        Public StrReserveCol13 As Double
        Public StrReserveCol14 As Double
        Public StrReserveCol15 As String
        ''' <summary>
        ''' Written by Save only; Update's SET list leaves the stored company unchanged.
        ''' </summary>
        Public IntCompany As Integer
    End Structure

    Private mDBSetting As DBsetting
    ''' <summary>
    ''' Each queue holds boxed copies of the structure, so changing the caller's variable after an
    ''' Add call does not alter the queued row.
    ''' </summary>
    Private ShippingMethodInsertArray As ArrayList
    Private ShippingMethodUpdateArray As ArrayList
    Private ShippingMethodDeleteArray As ArrayList

    ''' <summary>
    ''' Keeps the DBsetting shared with the caller; Save, Update and Void each open and close its
    ''' connection per call instead of holding it open.
    ''' </summary>
    Public Sub New(ByRef dbSetting As DBsetting)
        mDBSetting = dbSetting
        ShippingMethodInsertArray = New ArrayList
        ShippingMethodUpdateArray = New ArrayList
        ShippingMethodDeleteArray = New ArrayList
    End Sub

    Public Sub AddInsertRow(ByVal InsertRow As ShippingMethodTable)
        ShippingMethodInsertArray.Add(InsertRow)
    End Sub

    Public Sub AddModifiedRow(ByVal ModifedRow As ShippingMethodTable)
        ShippingMethodUpdateArray.Add(ModifedRow)
    End Sub

    Public Sub AddDeleteRow(ByVal AddDeleteRow As ShippingMethodTable)
        ShippingMethodDeleteArray.Add(AddDeleteRow)
    End Sub

    Public Function Save() As String
        Dim InsertSqlString As StringBuilder = New StringBuilder
        Dim TmpRow As ShippingMethodTable

        ' The connection is opened before the count check, so the empty-queue branch must still
        ' close it.
        mDBSetting.OpenDB()
        If ShippingMethodInsertArray.Count > 0 Then
            Dim SqlComm As SqlDataAdapter = New SqlDataAdapter
            SqlComm.InsertCommand = New SqlCommand
            SqlComm.InsertCommand.Connection = mDBSetting.DBConnection
            SqlComm.InsertCommand.CommandType = CommandType.Text
            ' Runs on the same connection before the batch so that date strings passed as
            ' parameters are read day first when the server converts them for the date columns.
            SqlComm.InsertCommand.CommandText = "SET DATEFORMAT dmy"
            SqlComm.InsertCommand.ExecuteNonQuery()

            For i As Integer = 0 To ShippingMethodInsertArray.Count - 1
                TmpRow = CType(ShippingMethodInsertArray(i), ShippingMethodTable)
                InsertSqlString.Append("INSERT [ShippingMethod] ([strCode], [strDesc], [intStatusID], [StrReserveCol1], ")
                InsertSqlString.Append("[StrReserveCol2], [StrReserveCol3], [StrReserveCol4], [StrReserveCol5], ")
                InsertSqlString.Append("[StrReserveCol6], [StrReserveCol7], [StrReserveCol8], [bReserveCol9], [bReserveCol10], ")
                InsertSqlString.Append("[dtReserveCol11], [dtReserveCol12], [StrReserveCol13], [StrReserveCol14], [StrReserveCol15], [IntCompany]) VALUES (")
                ' AddTextParameter registers the value on the command and returns its name, so the
                ' name lands in the SQL text at the matching column position.
                InsertSqlString.Append(AddTextParameter(SqlComm.InsertCommand, "@strCode_" & i, TmpRow.strCode))
                InsertSqlString.Append(", ")
                InsertSqlString.Append(AddTextParameter(SqlComm.InsertCommand, "@strDesc_" & i, TmpRow.strDesc))
                InsertSqlString.Append(", ")
                ' Integers are written as literal text; only string fields go through parameters.
                InsertSqlString.Append(TmpRow.intStatusID)
                InsertSqlString.Append(",")
                InsertSqlString.Append(AddTextParameter(SqlComm.InsertCommand, "@StrReserveCol1_" & i, TmpRow.StrReserveCol1))
                InsertSqlString.Append(",")
                InsertSqlString.Append(AddTextParameter(SqlComm.InsertCommand, "@StrReserveCol2_" & i, TmpRow.StrReserveCol2))
                InsertSqlString.Append(",")
                InsertSqlString.Append(AddTextParameter(SqlComm.InsertCommand, "@StrReserveCol3_" & i, TmpRow.StrReserveCol3))
                InsertSqlString.Append(",")
                InsertSqlString.Append(AddTextParameter(SqlComm.InsertCommand, "@StrReserveCol4_" & i, TmpRow.StrReserveCol4))
                InsertSqlString.Append(",")
                InsertSqlString.Append(AddTextParameter(SqlComm.InsertCommand, "@StrReserveCol5_" & i, TmpRow.StrReserveCol5))
                InsertSqlString.Append(",")
                InsertSqlString.Append(AddTextParameter(SqlComm.InsertCommand, "@StrReserveCol6_" & i, TmpRow.StrReserveCol6))
                InsertSqlString.Append(",")
                InsertSqlString.Append(AddTextParameter(SqlComm.InsertCommand, "@StrReserveCol7_" & i, TmpRow.StrReserveCol7))
                InsertSqlString.Append(",")
                InsertSqlString.Append(AddTextParameter(SqlComm.InsertCommand, "@StrReserveCol8_" & i, TmpRow.StrReserveCol8))
                InsertSqlString.Append(",")
                ' The Boolean flags become the literals 0 and 1 in the VALUES list.
                If TmpRow.bReserveCol9 = False Then
                    InsertSqlString.Append(0)
                Else
                    InsertSqlString.Append(1)
                End If
                InsertSqlString.Append(",")
                If TmpRow.bReserveCol10 = False Then
                    InsertSqlString.Append(0)
                Else
                    InsertSqlString.Append(1)
                End If

                ' Nothing, blank or whitespace text, and any string that parses to 30/12/1899 are
                ' all stored as NULL. OrElse stops at the first true test, so Trim never runs on
                ' Nothing, and the date comparison only runs once IsDate has accepted the text.
                If TmpRow.dtReserveCol11 Is Nothing OrElse TmpRow.dtReserveCol11.Trim = String.Empty OrElse (IsDate(TmpRow.dtReserveCol11) = True AndAlso TmpRow.dtReserveCol11 = CDate("30/12/1899")) Then
                    InsertSqlString.Append(",NULL")
                Else
                    InsertSqlString.Append(",")
                    InsertSqlString.Append("@dtReserveCol11_" & i)
                    ' AddWithValue sends the date as a string, so the server's conversion into the
                    ' column relies on the SET DATEFORMAT issued earlier on this connection.
                    SqlComm.InsertCommand.Parameters.AddWithValue("@dtReserveCol11_" & i, TmpRow.dtReserveCol11)
                End If

                If TmpRow.dtReserveCol12 Is Nothing OrElse TmpRow.dtReserveCol12.Trim = String.Empty OrElse (IsDate(TmpRow.dtReserveCol12) = True AndAlso TmpRow.dtReserveCol12 = CDate("30/12/1899")) Then
                    InsertSqlString.Append(",NULL")
                Else
                    InsertSqlString.Append(",")
                    InsertSqlString.Append("@dtReserveCol12_" & i)
                    SqlComm.InsertCommand.Parameters.AddWithValue("@dtReserveCol12_" & i, TmpRow.dtReserveCol12)
                End If

                ' Append formats each Double with the current culture, and the server converts the
                ' quoted result to the column's type.
                InsertSqlString.Append(",'")
                InsertSqlString.Append(TmpRow.StrReserveCol13)
                InsertSqlString.Append("','")
                InsertSqlString.Append(TmpRow.StrReserveCol14)
                InsertSqlString.Append("',")
                InsertSqlString.Append(AddTextParameter(SqlComm.InsertCommand, "@StrReserveCol15_" & i, TmpRow.StrReserveCol15))
                InsertSqlString.Append(",")
                InsertSqlString.Append(TmpRow.IntCompany)
                InsertSqlString.Append(")")
            Next
            ' The queue is emptied before the batch runs, so if the execute throws, the rows are
            ' gone and the caller must queue them again to retry.
            ShippingMethodInsertArray.Clear()
            SqlComm.InsertCommand.CommandText = InsertSqlString.ToString
            InsertSqlString = Nothing

            Dim JustCheck As Integer
            Try
                ' All statements go to the server in one round trip, and the return value is the
                ' number of rows the batch affected.
                JustCheck = SqlComm.InsertCommand.ExecuteNonQuery
            Catch
                SqlComm.Dispose()
                mDBSetting.CloseDB()
                Throw
            End Try
            ' Clearing the parameters means the following COMMIT or ROLLBACK is sent without the
            ' row parameters.
            SqlComm.InsertCommand.Parameters.Clear()

            ' A count of -1 is treated as failure: a rollback is issued and eSC_PleaseResumeLater
            ' is returned instead of committing.
            If JustCheck = -1 Then
                SqlComm.InsertCommand.CommandText = "ROLLBACK TRANSACTION"
                SqlComm.InsertCommand.ExecuteNonQuery()
                SqlComm.Dispose()
                mDBSetting.CloseDB()
                Return "eSC_PleaseResumeLater"
            End If

            SqlComm.InsertCommand.CommandText = "COMMIT TRANSACTION"
            SqlComm.InsertCommand.ExecuteNonQuery()
            SqlComm.Dispose()
            mDBSetting.CloseDB()
            Return "eSC_SaveSuccessful"
        Else
            mDBSetting.CloseDB()
            Return "eSC_NoChange"
        End If
    End Function

    ''' <summary>
    ''' Mirrors Save but emits one UPDATE per queued row, matched by intShippingMethodID. It uses
    ''' the same parameter naming, NULL rules for the dt fields, batch execution and return keys. A
    ''' row whose ID matches nothing adds 0 to the batch total, so the call still reports success
    ''' unless the total is -1.
    ''' </summary>
    Public Function Update() As String
        Dim InsertSqlString As StringBuilder = New StringBuilder
        Dim TmpRow As ShippingMethodTable
        mDBSetting.OpenDB()
        If ShippingMethodUpdateArray.Count > 0 Then
            Dim SqlComm As SqlDataAdapter = New SqlDataAdapter
            SqlComm.InsertCommand = New SqlCommand
            SqlComm.InsertCommand.Connection = mDBSetting.DBConnection
            SqlComm.InsertCommand.CommandType = CommandType.Text
            SqlComm.InsertCommand.CommandText = "SET DATEFORMAT dmy"
            SqlComm.InsertCommand.ExecuteNonQuery()

            For i As Integer = 0 To ShippingMethodUpdateArray.Count - 1
                TmpRow = CType(ShippingMethodUpdateArray(i), ShippingMethodTable)
                InsertSqlString.Append("UPDATE ShippingMethod SET strCode= ")
                InsertSqlString.Append(AddTextParameter(SqlComm.InsertCommand, "@strCode_" & i, TmpRow.strCode))
                InsertSqlString.Append(", strDesc= ")
                InsertSqlString.Append(AddTextParameter(SqlComm.InsertCommand, "@strDesc_" & i, TmpRow.strDesc))
                InsertSqlString.Append(", intStatusID= ")
                InsertSqlString.Append(TmpRow.intStatusID)
                InsertSqlString.Append(", StrReserveCol1= ")
                InsertSqlString.Append(AddTextParameter(SqlComm.InsertCommand, "@StrReserveCol1_" & i, TmpRow.StrReserveCol1))
                InsertSqlString.Append(", StrReserveCol2 = ")
                InsertSqlString.Append(AddTextParameter(SqlComm.InsertCommand, "@StrReserveCol2_" & i, TmpRow.StrReserveCol2))
                InsertSqlString.Append(" , StrReserveCol3 = ")
                InsertSqlString.Append(AddTextParameter(SqlComm.InsertCommand, "@StrReserveCol3_" & i, TmpRow.StrReserveCol3))
                InsertSqlString.Append(" , StrReserveCol4 = ")
                InsertSqlString.Append(AddTextParameter(SqlComm.InsertCommand, "@StrReserveCol4_" & i, TmpRow.StrReserveCol4))
                InsertSqlString.Append(" , StrReserveCol5 = ")
                InsertSqlString.Append(AddTextParameter(SqlComm.InsertCommand, "@StrReserveCol5_" & i, TmpRow.StrReserveCol5))
                InsertSqlString.Append(" , StrReserveCol6 = ")
                InsertSqlString.Append(AddTextParameter(SqlComm.InsertCommand, "@StrReserveCol6_" & i, TmpRow.StrReserveCol6))
                InsertSqlString.Append(" , StrReserveCol7 = ")
                InsertSqlString.Append(AddTextParameter(SqlComm.InsertCommand, "@StrReserveCol7_" & i, TmpRow.StrReserveCol7))
                InsertSqlString.Append(" , StrReserveCol8 = ")
                InsertSqlString.Append(AddTextParameter(SqlComm.InsertCommand, "@StrReserveCol8_" & i, TmpRow.StrReserveCol8))
                InsertSqlString.Append(" , bReserveCol9 = ")
                If TmpRow.bReserveCol9 = False Then
                    InsertSqlString.Append(0)
                Else
                    InsertSqlString.Append(1)
                End If
                InsertSqlString.Append(" , bReserveCol10 =")
                If TmpRow.bReserveCol10 = False Then
                    InsertSqlString.Append(0)
                Else
                    InsertSqlString.Append(1)
                End If

                ' Same NULL rule as Save, so a blank date clears the stored value rather than
                ' leaving it as it was.
                If TmpRow.dtReserveCol11 Is Nothing OrElse TmpRow.dtReserveCol11.Trim = String.Empty OrElse (IsDate(TmpRow.dtReserveCol11) = True AndAlso TmpRow.dtReserveCol11 = CDate("30/12/1899")) Then
                    InsertSqlString.Append(" , dtReserveCol11 = NULL")
                Else
                    InsertSqlString.Append(" , dtReserveCol11=")
                    InsertSqlString.Append("@dtReserveCol11_" & i)
                    SqlComm.InsertCommand.Parameters.AddWithValue("@dtReserveCol11_" & i, TmpRow.dtReserveCol11)
                End If

                If TmpRow.dtReserveCol12 Is Nothing OrElse TmpRow.dtReserveCol12.Trim = String.Empty OrElse (IsDate(TmpRow.dtReserveCol12) = True AndAlso TmpRow.dtReserveCol12 = CDate("30/12/1899")) Then
                    InsertSqlString.Append(" , dtReserveCol12 = NULL")
                Else
                    InsertSqlString.Append(" , dtReserveCol12=")
                    InsertSqlString.Append("@dtReserveCol12_" & i)
                    SqlComm.InsertCommand.Parameters.AddWithValue("@dtReserveCol12_" & i, TmpRow.dtReserveCol12)
                End If

                InsertSqlString.Append(",StrReserveCol13 = '")
                InsertSqlString.Append(TmpRow.StrReserveCol13)
                InsertSqlString.Append("',StrReserveCol14 = '")
                InsertSqlString.Append(TmpRow.StrReserveCol14)
                InsertSqlString.Append("',StrReserveCol15 = ")
                InsertSqlString.Append(AddTextParameter(SqlComm.InsertCommand, "@StrReserveCol15_" & i, TmpRow.StrReserveCol15))
                ' The ID is appended as a literal, so each statement in the batch touches only the
                ' row with that ID.
                InsertSqlString.Append(" WHERE [intShippingMethodID] = " & TmpRow.intShippingMethodID & "")
            Next
            ' As in Save, the queue is emptied before execution, so a failed batch must be queued
            ' again.
            ShippingMethodUpdateArray.Clear()
            SqlComm.InsertCommand.CommandText = InsertSqlString.ToString
            InsertSqlString = Nothing

            Dim JustCheck As Integer
            Try
                JustCheck = SqlComm.InsertCommand.ExecuteNonQuery
            Catch
                SqlComm.Dispose()
                mDBSetting.CloseDB()
                Throw
            End Try
            SqlComm.InsertCommand.Parameters.Clear()

            If JustCheck = -1 Then
                SqlComm.InsertCommand.CommandText = "ROLLBACK TRANSACTION"
                SqlComm.InsertCommand.ExecuteNonQuery()
                SqlComm.Dispose()
                mDBSetting.CloseDB()
                Return "eSC_PleaseResumeLater"
            End If

            SqlComm.InsertCommand.CommandText = "COMMIT TRANSACTION"
            SqlComm.InsertCommand.ExecuteNonQuery()
            SqlComm.Dispose()
            mDBSetting.CloseDB()
            Return "eSC_SaveSuccessful"
        Else
            mDBSetting.CloseDB()
            Return "eSC_NoChange"
        End If
    End Function

    ''' <summary>
    ''' Marks one record void at once, without the queues, by setting intStatusID to
    ''' ClsStatus.intIDForVoid and DtReserveCol12 to the server's GETDATE(). Returns an empty string
    ''' on success, unlike the eSC_SaveSuccessful key from Save and Update, and
    ''' eSC_PleaseResumeLater when the count is -1. No SET DATEFORMAT is issued because the date
    ''' comes from the server.
    ''' </summary>
    Public Function Void(ByVal ShippingMethodID As Integer) As String
        Dim SqlComm As SqlDataAdapter = New SqlDataAdapter
        mDBSetting.OpenDB()
        SqlComm.InsertCommand = New SqlCommand
        SqlComm.InsertCommand.Connection = mDBSetting.DBConnection
        SqlComm.InsertCommand.CommandType = CommandType.Text
        SqlComm.InsertCommand.CommandText = "UPDATE [ShippingMethod] SET [intStatusID] = " & ClsStatus.intIDForVoid & " , DtReserveCol12 = GETDATE() WHERE intShippingMethodID = " & ShippingMethodID & ""

        Dim JustCheck As Integer
        ' An ID that matches no row updates nothing and returns 0, which is still reported as
        ' success.
        JustCheck = SqlComm.InsertCommand.ExecuteNonQuery

        If JustCheck <> -1 Then
            SqlComm.Dispose()
            mDBSetting.CloseDB()
            Return ""
        Else
            SqlComm.Dispose()
            mDBSetting.CloseDB()
            Return "eSC_PleaseResumeLater"
        End If
    End Function

    Private Shared Function AddTextParameter(ByVal cmd As SqlCommand, ByVal name As String, ByVal value As String) As String
        cmd.Parameters.AddWithValue(name, If(value, String.Empty))
        Return name
    End Function

    ''' <summary>Record status IDs: 1 active, 0 void.</summary>
    Private NotInheritable Class ClsStatus
        Public Const intIDForActive As Integer = 1
        ''' <summary>
        ''' Void writes this value into intStatusID.
        ''' </summary>
        Public Const intIDForVoid As Integer = 0
    End Class

    ''' <summary>The columns of the master list the viewer shows (RUN_NO: the record's ID, which Void takes).</summary>
    Public NotInheritable Class Column
        Public Const RUN_NO As String = "shipping_method_id"
    End Class
End Class

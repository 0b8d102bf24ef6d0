' Queues item price rows in memory and writes them in one SQL Server transaction to either the
' purchase or the selling price table. Callers add rows with AddUpdateRow and then call Update
' with the target table. Update opens the connection held by the DBsetting and runs one
' parameterized UPDATE per queued row, keyed on Idx. It commits only if every row matched exactly
' one record. The queue is cleared only on that successful path, so rows stay queued after a
' failure, and the connection is closed on every return or rethrow.
Imports System.Data.SqlClient

Public Class clsItemPrice

    ''' <summary>
    ''' Chooses both the table and the half of the cost fields that Update writes: Purchase writes
    ''' Cost1 to Cost5 into tblPurchasePrice, and Selling writes Cost6 to Cost10 into tblItemPrice.
    ''' </summary>
    Public Enum PriceTable
        Purchase
        Selling
    End Enum

    ''' <summary>
    ''' One queued row. Each Update call reads only the five cost/currency pairs for its table plus
    ''' Idx; strItemCode and intCompanyID are never read there.
    ''' </summary>
    Structure ItemPriceTable
        Public dblCost1 As Double 
        Public strCurrCost1 As String
        Public dblCost2 As Double
        Public strCurrCost2 As String
        Public dblCost3 As Double
        Public strCurrCost3 As String
        Public dblCost4 As Double
        Public strCurrCost4 As String
        Public dblCost5 As Double
        Public strCurrCost5 As String

        Public dblCost6 As Double
        Public strCurrCost6 As String
        Public dblCost7 As Double
        Public strCurrCost7 As String
        Public dblCost8 As Double
        Public strCurrCost8 As String
        Public dblCost9 As Double
        Public strCurrCost9 As String
        Public dblCost10 As Double
        Public strCurrCost10 As String

        Public strItemCode As String
        Public Idx As Integer
        Public intCompanyID As Integer
    End Structure

    ''' <summary>
    ''' Supplies the connection that Update opens, runs every statement on, and closes.
    ''' </summary>
    Dim pv_DBSetting As DBsetting
    ''' <summary>
    ''' Pending rows in the order they were added, kept until a successful Update clears them.
    ''' </summary>
    Dim mCollection As Collections.ArrayList

    Public Sub New(ByRef dbSetting As DBsetting)
        pv_DBSetting = dbSetting
        mCollection = New ArrayList
    End Sub

    ''' <summary>
    ''' The structure is a value type, so the list stores a copy, and later changes to the caller's
    ''' variable do not alter the queued row. Two rows with the same Idx are both executed in order,
    ''' so the later one's values are what get committed.
    ''' </summary>
    Public Sub AddUpdateRow(ByVal AddUpdateRow As ItemPriceTable)
        mCollection.Add(AddUpdateRow)
    End Sub

    Public Function Update(ByVal TableType As PriceTable) As String

        ' The connection is opened before the count check, so an empty queue still opens it and
        ' then closes it at the end of the function.
        pv_DBSetting.OpenDB()
        If mCollection.Count > 0 Then
            Dim SQLcommand As New SqlDataAdapter
            Try
            SQLcommand.InsertCommand = New SqlCommand
            SQLcommand.InsertCommand.Connection = pv_DBSetting.DBConnection
            SQLcommand.InsertCommand.CommandType = CommandType.Text

            ' The truncate runs before the transaction begins, so tempItemCode stays emptied even
            ' when the price updates are rolled back.
            SQLcommand.InsertCommand.CommandText = "truncate table tempItemCode"
            SQLcommand.InsertCommand.ExecuteNonQuery()

            ' The transaction is started with plain T-SQL on the session rather than with a
            ' SqlTransaction object. Every later statement must therefore go through this same
            ' command and connection for the commit or rollback to cover it.
            SQLcommand.InsertCommand.CommandText = "Begin transaction"
            SQLcommand.InsertCommand.ExecuteNonQuery()

            If TableType = PriceTable.Purchase Then

                SQLcommand.InsertCommand.CommandText = "Update tblPurchasePrice Set Cost1=@Cost1, CurrCost1=@CurrCost1, Cost2=@Cost2 " & _
                                                       ", CurrCost2=@CurrCost2, Cost3=@Cost3, CurrCost3=@CurrCost3, Cost4=@Cost4, " & _
                                                       "CurrCost4=@CurrCost4, Cost5=@Cost5, CurrCost5=@CurrCost5 Where Idx=@Idx"

                ' Parameters are declared and the command is prepared once; the loop below only
                ' reassigns their values for each row.
                SQLcommand.InsertCommand.Parameters.Add("@Cost1", SqlDbType.Float, 10)
                SQLcommand.InsertCommand.Parameters.Add("@CurrCost1", SqlDbType.NVarChar, 90)
                SQLcommand.InsertCommand.Parameters.Add("@Cost2", SqlDbType.Float, 10)
                SQLcommand.InsertCommand.Parameters.Add("@CurrCost2", SqlDbType.NVarChar, 90)
                SQLcommand.InsertCommand.Parameters.Add("@Cost3", SqlDbType.Float, 10)
                SQLcommand.InsertCommand.Parameters.Add("@CurrCost3", SqlDbType.NVarChar, 90)
                SQLcommand.InsertCommand.Parameters.Add("@Cost4", SqlDbType.Float, 10)
                SQLcommand.InsertCommand.Parameters.Add("@CurrCost4", SqlDbType.NVarChar, 90)
                SQLcommand.InsertCommand.Parameters.Add("@Cost5", SqlDbType.Float, 10)
                SQLcommand.InsertCommand.Parameters.Add("@CurrCost5", SqlDbType.NVarChar, 90)
                SQLcommand.InsertCommand.Parameters.Add("@Idx", SqlDbType.Int, 8)

                SQLcommand.InsertCommand.Prepare()

                ' Each item is unboxed back to a structure copy, so reading its fields cannot
                ' change the queued row.
                For Each tmpPriceStruct As ItemPriceTable In mCollection

                    ' Cost fields are Doubles and cannot be Nothing, so a cost the caller never
                    ' set is written as 0, not NULL. Only the currency strings fall back to
                    ' DBNull.
                    SQLcommand.InsertCommand.Parameters("@Cost1").Value = tmpPriceStruct.dblCost1
                    If Not tmpPriceStruct.strCurrCost1 Is Nothing Then
                        SQLcommand.InsertCommand.Parameters("@CurrCost1").Value = tmpPriceStruct.strCurrCost1
                    Else
                        SQLcommand.InsertCommand.Parameters("@CurrCost1").Value = DBNull.Value
                    End If
                    SQLcommand.InsertCommand.Parameters("@Cost2").Value = tmpPriceStruct.dblCost2
                    If Not tmpPriceStruct.strCurrCost2 Is Nothing Then
                        SQLcommand.InsertCommand.Parameters("@CurrCost2").Value = tmpPriceStruct.strCurrCost2
                    Else
                        SQLcommand.InsertCommand.Parameters("@CurrCost2").Value = DBNull.Value
                    End If
                    SQLcommand.InsertCommand.Parameters("@Cost3").Value = tmpPriceStruct.dblCost3
                    If Not tmpPriceStruct.strCurrCost3 Is Nothing Then
                        SQLcommand.InsertCommand.Parameters("@CurrCost3").Value = tmpPriceStruct.strCurrCost3
                    Else
                        SQLcommand.InsertCommand.Parameters("@CurrCost3").Value = DBNull.Value
                    End If
                    SQLcommand.InsertCommand.Parameters("@Cost4").Value = tmpPriceStruct.dblCost4
                    If Not tmpPriceStruct.strCurrCost4 Is Nothing Then
                        SQLcommand.InsertCommand.Parameters("@CurrCost4").Value = tmpPriceStruct.strCurrCost4
                    Else
                        SQLcommand.InsertCommand.Parameters("@CurrCost4").Value = DBNull.Value
                    End If
                    SQLcommand.InsertCommand.Parameters("@Cost5").Value = tmpPriceStruct.dblCost5
                    If Not tmpPriceStruct.strCurrCost5 Is Nothing Then
                        SQLcommand.InsertCommand.Parameters("@CurrCost5").Value = tmpPriceStruct.strCurrCost5
                    Else
                        SQLcommand.InsertCommand.Parameters("@CurrCost5").Value = DBNull.Value
                    End If

                    SQLcommand.InsertCommand.Parameters("@Idx").Value = tmpPriceStruct.Idx

                    ' ExecuteNonQuery returns the number of rows affected. An Idx matching no row
                    ' gives 0, and a duplicated Idx in the table gives 2; both count as failure.
                    ' For example, with three queued rows and the second Idx missing, the first
                    ' update is rolled back and the third never runs.
                    Dim intRes As Integer = SQLcommand.InsertCommand.ExecuteNonQuery
                    If Not intRes = 1 Then
                        ' The update's parameters are cleared before the same command is reused to
                        ' send the bare rollback statement.
                        SQLcommand.InsertCommand.Parameters.Clear()
                        SQLcommand.InsertCommand.CommandText = "Rollback transaction"
                        SQLcommand.InsertCommand.ExecuteNonQuery()
                        SQLcommand.Dispose()
                        pv_DBSetting.CloseDB()
                        ' Returns without clearing the queue, so the caller can fix the rows and
                        ' call Update again with the whole batch.
                        Return "Update to Purchase Price Table failed"
                    End If

                Next

            ElseIf TableType = PriceTable.Selling Then

                ' Same pattern as the purchase branch, writing the second five cost/currency pairs
                ' into a different table.
                SQLcommand.InsertCommand.CommandText = "Update tblItemPrice Set Cost6=@Cost6, CurrCost6=@CurrCost6, Cost7=@Cost7 " & _
                                                       ", CurrCost7=@CurrCost7, Cost8=@Cost8, CurrCost8=@CurrCost8, Cost9=@Cost9, " & _
                                                       "CurrCost9=@CurrCost9, Cost10=@Cost10, CurrCost10=@CurrCost10 Where Idx=@Idx"


                SQLcommand.InsertCommand.Parameters.Add("@Cost6", SqlDbType.Float, 10)
                SQLcommand.InsertCommand.Parameters.Add("@CurrCost6", SqlDbType.NVarChar, 90)
                SQLcommand.InsertCommand.Parameters.Add("@Cost7", SqlDbType.Float, 10)
                SQLcommand.InsertCommand.Parameters.Add("@CurrCost7", SqlDbType.NVarChar, 90)
                SQLcommand.InsertCommand.Parameters.Add("@Cost8", SqlDbType.Float, 10)
                SQLcommand.InsertCommand.Parameters.Add("@CurrCost8", SqlDbType.NVarChar, 90)
                SQLcommand.InsertCommand.Parameters.Add("@Cost9", SqlDbType.Float, 10)
                SQLcommand.InsertCommand.Parameters.Add("@CurrCost9", SqlDbType.NVarChar, 90)
                SQLcommand.InsertCommand.Parameters.Add("@Cost10", SqlDbType.Float, 10)
                SQLcommand.InsertCommand.Parameters.Add("@CurrCost10", SqlDbType.NVarChar, 90)
                SQLcommand.InsertCommand.Parameters.Add("@Idx", SqlDbType.Int, 8)

                SQLcommand.InsertCommand.Prepare()

                For Each tmpPriceStruct As ItemPriceTable In mCollection

                    SQLcommand.InsertCommand.Parameters("@Cost6").Value = tmpPriceStruct.dblCost6
                    If Not tmpPriceStruct.strCurrCost6 Is Nothing Then
                        SQLcommand.InsertCommand.Parameters("@CurrCost6").Value = tmpPriceStruct.strCurrCost6
                    Else
                        SQLcommand.InsertCommand.Parameters("@CurrCost6").Value = DBNull.Value
                    End If
                    SQLcommand.InsertCommand.Parameters("@Cost7").Value = tmpPriceStruct.dblCost7
                    If Not tmpPriceStruct.strCurrCost7 Is Nothing Then
                        SQLcommand.InsertCommand.Parameters("@CurrCost7").Value = tmpPriceStruct.strCurrCost7
                    Else
                        SQLcommand.InsertCommand.Parameters("@CurrCost7").Value = DBNull.Value
                    End If
                    SQLcommand.InsertCommand.Parameters("@Cost8").Value = tmpPriceStruct.dblCost8
                    If Not tmpPriceStruct.strCurrCost8 Is Nothing Then
                        SQLcommand.InsertCommand.Parameters("@CurrCost8").Value = tmpPriceStruct.strCurrCost8
                    Else
                        SQLcommand.InsertCommand.Parameters("@CurrCost8").Value = DBNull.Value
                    End If
                    SQLcommand.InsertCommand.Parameters("@Cost9").Value = tmpPriceStruct.dblCost9
                    If Not tmpPriceStruct.strCurrCost9 Is Nothing Then
                        SQLcommand.InsertCommand.Parameters("@CurrCost9").Value = tmpPriceStruct.strCurrCost9
                    Else
                        SQLcommand.InsertCommand.Parameters("@CurrCost9").Value = DBNull.Value
                    End If
                    SQLcommand.InsertCommand.Parameters("@Cost10").Value = tmpPriceStruct.dblCost10
                    If Not tmpPriceStruct.strCurrCost10 Is Nothing Then
                        SQLcommand.InsertCommand.Parameters("@CurrCost10").Value = tmpPriceStruct.strCurrCost10
                    Else
                        SQLcommand.InsertCommand.Parameters("@CurrCost10").Value = DBNull.Value
                    End If

                    SQLcommand.InsertCommand.Parameters("@Idx").Value = tmpPriceStruct.Idx

                    Dim intRes As Integer = SQLcommand.InsertCommand.ExecuteNonQuery
                    ' Same one-row rule as the purchase branch. Any other count undoes every
                    ' earlier row in this batch.
                    If Not intRes = 1 Then
                        SQLcommand.InsertCommand.Parameters.Clear()
                        SQLcommand.InsertCommand.CommandText = "Rollback transaction"
                        SQLcommand.InsertCommand.ExecuteNonQuery()
                        SQLcommand.Dispose()
                        pv_DBSetting.CloseDB()
                        Return "Update to Selling Price Table failed"
                    End If

                Next

            End If

            ' The queue is emptied before the commit is sent. If the commit statement itself
            ' throws, the Catch still rolls back, but the rows are no longer queued.
            mCollection.Clear()
            SQLcommand.InsertCommand.Parameters.Clear()
            SQLcommand.InsertCommand.CommandText = "Commit transaction"
            SQLcommand.InsertCommand.ExecuteNonQuery()
            SQLcommand.Dispose()

            pv_DBSetting.CloseDB()


            ' Outcomes are reported as fixed strings, so callers tell success from failure by
            ' comparing this text.
            Return "Process Completed"

            Catch
                ' The rollback is guarded by @@TRANCOUNT because the error may have happened
                ' before Begin transaction ran, for example in the truncate, when there is nothing
                ' to roll back. Finally makes sure dispose and close happen even if this rollback
                ' attempt itself fails.
                Try
                    SQLcommand.InsertCommand.Parameters.Clear()
                    SQLcommand.InsertCommand.CommandText = "If @@TRANCOUNT > 0 Rollback transaction"
                    SQLcommand.InsertCommand.ExecuteNonQuery()
                Finally
                    SQLcommand.Dispose()
                    pv_DBSetting.CloseDB()
                End Try
                ' Rethrows the original exception. If the rollback statement above threw instead,
                ' that exception escapes from the inner Try and this line is never reached.
                Throw
            End Try

        End If

        ' Reached only when nothing was queued, balancing the OpenDB call at the start.
        pv_DBSetting.CloseDB()

        Return "No Table Updated"

    End Function

End Class

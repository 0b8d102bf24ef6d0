' Proposes stock locations for issuing an item and checks candidate put-away locations against the
' location tables. SearchLocation runs a chain of location searches, each filling the shared
' SearchResult, and stops once SearchCriteria.LocationRequired drops to zero or below. After a
' search step, the optional AlreadyProposed set from earlier proposals is used in two ways:
' TrimResultViaProposedResult drops locations that are already full, and
' ReduceBalanceViaProposedResult shares out the remaining serial balance. ValidateLoc is separate:
' it runs count queries per row of a dtLocationCode table and writes a Status column.
Imports System.Data.SqlClient

Partial Public Class clsIN

#Region "Search Location Function"
    '=================================
    '2012-07-05
    'Search Item & Location for Item Out 
    'Rules :
    ' 1 => Serial No Required
    ' 0 => N/A
    ' 2 => Batch No Required

    '=================================
    Public Sub SearchLocation(ByVal SearchCriteria As SearchParams, ByRef result As SearchResult, ByRef OptionInfo As DataSet, ByRef Dbset As DBsetting, Optional ByVal AlreadyProposed As DataSet = Nothing)
        ' A null criteria or null result ends the call at once; a status and message are set only
        ' when a result object exists to hold them.
        If SearchCriteria Is Nothing OrElse result Is Nothing Then
            If result IsNot Nothing Then
                result.ReturnStatusMsg = "No Search Criteria passed Or no Return object"
                result.ReturnStatusCode = -1
            End If
            Exit Sub
        End If
        If OptionInfo IsNot Nothing AndAlso OptionInfo.Tables.Count > 0 AndAlso OptionInfo.Tables(0).Rows.Count > 0 Then
            ' The option table takes priority: a row whose OptionDescp matches the serial-number
            ' search option sends its OptionSelection value to SearchLocationBySerialNo instead of
            ' the normal chain.
            Dim drArray As DataRow() = OptionInfo.Tables(0).Select("OptionDescp='" & cOPTION_USE_SERIALNO_SEARCHLOCATION & "'")
            If drArray.Length > 0 Then
                Dim tmdataset As DataSet = SearchLocationBySerialNo(SafeSqlLiteral(drArray(0).Item("OptionSelection").ToString), Dbset)
                If tmdataset IsNot Nothing AndAlso tmdataset.Tables.Count > 0 Then
                    ' Status 14 marks a result that came from the option-driven serial search. If
                    ' the returned set is null or has no tables, the normal search below runs
                    ' instead.
                    result.ReturnStatusCode = 14
                    result.ReturnDataSet = tmdataset.Copy
                    result.ReturnStatusMsg = "Good Searching Criteria"
                    Exit Sub
                End If
            End If
        End If

        SearchCriteria.ItemCode = SafeSqlLiteral(SearchCriteria.ItemCode)
        SearchCriteria.ItemUOM = SafeSqlLiteral(SearchCriteria.ItemUOM)
        ' BalanceSerialNoRequired starts equal to the full requirement;
        ' ReduceBalanceViaProposedResult later uses it as the quantity to share across rows.
        SearchCriteria.BalanceSerialNoRequired = SearchCriteria.SerialNoRequired

        ' A value of 1 runs the serial chain and a value above 1 runs the batch chain. Zero or a
        ' negative value matches neither branch, so the result object is left unchanged.
        If SearchCriteria.SerialNoRequired = 1 Then
            SearchLocationBySerialRequired(SearchCriteria, result, OptionInfo, Dbset)
            If AlreadyProposed IsNot Nothing Then
                TrimResultViaProposedResult(SearchCriteria, result, AlreadyProposed)
            End If
            ' The chain ends early once LocationRequired is zero or below. The AlreadyProposed
            ' balances are only reduced on these exits, so nothing is reduced if LocationRequired
            ' is still positive after ItemSRCI.
            If SearchCriteria.LocationRequired <= 0 Then
                If AlreadyProposed IsNot Nothing Then
                    ReduceBalanceViaProposedResult(SearchCriteria, result, AlreadyProposed)
                End If
                Exit Sub
            End If

            SearchLocationByItem(SearchCriteria, result, OptionInfo, Dbset)
            If AlreadyProposed IsNot Nothing Then
                TrimResultViaProposedResult(SearchCriteria, result, AlreadyProposed)
            End If
            If SearchCriteria.LocationRequired <= 0 Then
                If AlreadyProposed IsNot Nothing Then
                    ReduceBalanceViaProposedResult(SearchCriteria, result, AlreadyProposed)
                End If
                Exit Sub
            End If

            ' ItemSRCI is the last fallback, and the result is not trimmed after it, unlike the
            ' two earlier steps.
            ItemSRCI(SearchCriteria, result, OptionInfo, Dbset)
            If SearchCriteria.LocationRequired <= 0 Then
                If AlreadyProposed IsNot Nothing Then
                    ReduceBalanceViaProposedResult(SearchCriteria, result, AlreadyProposed)
                End If
                Exit Sub
            End If
        ElseIf SearchCriteria.SerialNoRequired > 1 Then
            ' For batch-tracked items, the search by batch comes first, then ItemIndicator, then
            ' ItemSRCI, with the same trimming and early exit as the serial chain.
            SearchLocationBySerialRequiredByItem(SearchCriteria, result, OptionInfo, Dbset)
            If AlreadyProposed IsNot Nothing Then
                TrimResultViaProposedResult(SearchCriteria, result, AlreadyProposed)
            End If
            If SearchCriteria.LocationRequired <= 0 Then
                If AlreadyProposed IsNot Nothing Then
                    ReduceBalanceViaProposedResult(SearchCriteria, result, AlreadyProposed)
                End If
                Exit Sub
            End If

            ItemIndicator(SearchCriteria, result, OptionInfo, Dbset)
            If AlreadyProposed IsNot Nothing Then
                TrimResultViaProposedResult(SearchCriteria, result, AlreadyProposed)
            End If
            If SearchCriteria.LocationRequired <= 0 Then
                If AlreadyProposed IsNot Nothing Then
                    ReduceBalanceViaProposedResult(SearchCriteria, result, AlreadyProposed)
                End If
                Exit Sub
            End If

            ItemSRCI(SearchCriteria, result, OptionInfo, Dbset)
            If SearchCriteria.LocationRequired <= 0 Then
                If AlreadyProposed IsNot Nothing Then
                    ReduceBalanceViaProposedResult(SearchCriteria, result, AlreadyProposed)
                End If
                Exit Sub
            End If
        End If

    End Sub


    ''' <summary>
    ''' Removes nothing physically: each matching row is only marked Deleted, and it leaves the
    ''' table when AcceptChanges runs.
    ''' </summary>
    Private Sub RemoveEntriesInResults(ByVal LocCode As String, ByRef result As SearchResult)
        ' A status of zero or below means ReturnDataSet holds no usable table, so nothing is
        ' looked up.
        If result.ReturnStatusCode > 0 Then
            Dim foundRows() As DataRow = result.ReturnDataSet.Tables(0).Select("LocationCode='" & SafeSqlLiteral(LocCode) & "'")
            If foundRows IsNot Nothing AndAlso foundRows.Length > 0 Then
                For Each dr1 As DataRow In foundRows
                    If dr1.RowState <> DataRowState.Deleted Then dr1.Delete()
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Estimates how many item slots a location would use if GoingToStoreItem were added. Rows are
    ''' sorted by batch within the location, so comparing each row with the one before counts
    ''' distinct batches. Example: batches A, A, B at L1 give 2; storing an item not yet at L1 adds
    ''' 1, giving 3. An empty location gives 0 + 1 = 1.
    ''' </summary>
    Protected Function GetNoOfItem(ByRef dsToSearch As DataSet, ByVal LocationToLook As String, ByVal GoingToStoreItem As String) As Integer
        Dim result As Integer = 0
        Dim rowArray As DataRow() = dsToSearch.Tables(0).Select("LocationCode='" & SafeSqlLiteral(LocationToLook) & "'", "LocationCode, BatchNo, ExpireDate")
        If rowArray.Length > 0 Then
            For i As Integer = 0 To rowArray.Length - 1
                If i = 0 Then
                    result += 1
                Else
                    If rowArray(i).Item("BatchNo").ToString <> rowArray(i - 1).Item("BatchNo").ToString Then result += 1
                End If
            Next
        End If

        ' The extra slot is added only when the item being stored has no row at this location yet.
        Dim foundRows1 As DataRow() = dsToSearch.Tables(0).Select("LocationCode='" & SafeSqlLiteral(LocationToLook) & "' AND ItemCode='" & SafeSqlLiteral(GoingToStoreItem) & "'", "")
        If foundRows1.Length = 0 Then
            result += 1
        End If

        Return result
    End Function

    ''' <summary>
    ''' Shares the remaining requirement over the result rows in order. It writes the decremented
    ''' balance back into AlreadyProposed, so a later call sees the balance already used up.
    ''' </summary>
    Private Sub ReduceBalanceViaProposedResult(ByVal SearchCriteria As SearchParams, ByRef result As SearchResult, ByVal AlreadyProposed As DataSet)
        Dim balSerialReqd As Integer = SearchCriteria.BalanceSerialNoRequired
        Dim AlreadyBeenProposedLoc As New ArrayList

        If result.ReturnStatusCode > 0 Then
            Dim idx As Integer = 0
            For Each dr1 As DataRow In result.ReturnDataSet.Tables(0).Rows
                ' Only check those records that are not yet deleted
                If dr1.RowState <> DataRowState.Deleted Then
                    ' Stop once everything has been fully assigned
                    If balSerialReqd = 0 Then Exit For
                    If AlreadyProposed.Tables(0).Rows.Count > 0 Then
                        ' Only the first proposed row for the location is used as that location's
                        ' running balance.
                        Dim drArray() As DataRow = AlreadyProposed.Tables(0).Select("LocationCode='" & SafeSqlLiteral(dr1.Item("LocationCode").ToString) & "'")
                        If drArray.Length > 0 Then
                            ' The result row is given the proposed balance as it stands before
                            ' this request takes anything from it.
                            dr1.Item("BalanceSerialNo") = drArray(0).Item("BalanceSerialNo")
                            ' A location whose proposed balance is already used up is queued for
                            ' removal. idx is advanced here because Continue For skips the
                            ' increment at the end of the loop.
                            If CInt(drArray(0).Item("BalanceSerialNo")) = 0 Then
                                ' Stop it from proceeding
                                AlreadyBeenProposedLoc.Add(idx)
                                idx = idx + 1
                                Continue For
                            ElseIf CInt(drArray(0).Item("BalanceSerialNo")) - balSerialReqd = 0 Then
                                ' Example: 5 required and 3 left on the proposed row leaves 2
                                ' required and sets the proposed row to 0. A next row with its own
                                ' balance of 4 then becomes 2, and the requirement becomes 0.
                                drArray(0).Item("BalanceSerialNo") = 0
                                balSerialReqd = 0
                            ElseIf CInt(drArray(0).Item("BalanceSerialNo")) - balSerialReqd > 0 Then
                                drArray(0).Item("BalanceSerialNo") = CInt(drArray(0).Item("BalanceSerialNo")) - balSerialReqd
                                balSerialReqd = 0
                            ElseIf CInt(drArray(0).Item("BalanceSerialNo")) - balSerialReqd < 0 Then
                                balSerialReqd = balSerialReqd - CInt(drArray(0).Item("BalanceSerialNo"))
                                drArray(0).Item("BalanceSerialNo") = 0
                            End If
                        Else
                            ' Locations not proposed before draw on the result row's own balance.
                            If CInt(dr1.Item("BalanceSerialNo")) - balSerialReqd = 0 Then
                                dr1.Item("BalanceSerialNo") = 0
                                balSerialReqd = 0
                            ElseIf CInt(dr1.Item("BalanceSerialNo")) - balSerialReqd > 0 Then
                                dr1.Item("BalanceSerialNo") = CInt(dr1.Item("BalanceSerialNo")) - balSerialReqd
                                balSerialReqd = 0
                            ElseIf CInt(dr1.Item("BalanceSerialNo")) - balSerialReqd < 0 Then
                                balSerialReqd = balSerialReqd - CInt(dr1.Item("BalanceSerialNo"))
                                dr1.Item("BalanceSerialNo") = 0
                            End If
                        End If
                    Else
                        If CInt(dr1.Item("BalanceSerialNo")) - balSerialReqd = 0 Then
                            dr1.Item("BalanceSerialNo") = 0
                            balSerialReqd = 0
                        ElseIf CInt(dr1.Item("BalanceSerialNo")) - balSerialReqd > 0 Then
                            dr1.Item("BalanceSerialNo") = CInt(dr1.Item("BalanceSerialNo")) - balSerialReqd
                            balSerialReqd = 0
                        ElseIf CInt(dr1.Item("BalanceSerialNo")) - balSerialReqd < 0 Then
                            balSerialReqd = balSerialReqd - CInt(dr1.Item("BalanceSerialNo"))
                            dr1.Item("BalanceSerialNo") = 0
                        End If
                    End If
                End If
                ' idx counts every row, including deleted ones, so it stays equal to the row's
                ' position in Rows for RemoveAt.
                idx = idx + 1

            Next
        End If

        ' Loop end ==> now look at the already been proposed Array
        For i As Integer = AlreadyBeenProposedLoc.Count - 1 To 0 Step -1
            ' Rows are removed from the highest index down, so each removal does not shift the
            ' positions still waiting to be removed.
            result.ReturnDataSet.Tables(0).Rows.RemoveAt(CInt(AlreadyBeenProposedLoc(i)))
        Next
        result.ReturnDataSet.AcceptChanges()

    End Sub

    ''' <summary>
    ''' Drops result rows whose location is already full, judged by the earlier proposals. Rows are
    ''' only collected during the loop and removed afterwards, because removing them while
    ''' enumerating Rows would break the For Each.
    ''' </summary>
    Private Sub TrimResultViaProposedResult(ByRef SearchCriteria As SearchParams, ByRef result As SearchResult, ByVal AlreadyProposed As DataSet)
        Dim AlreadyBeenProposedLoc As New ArrayList
        If AlreadyProposed.Tables(0).Rows.Count > 0 AndAlso result.ReturnStatusCode > 0 Then
            For Each dr1 As DataRow In result.ReturnDataSet.Tables(0).Rows
                ' Only check those records that are not yet deleted
                If dr1.RowState <> DataRowState.Deleted Then
                    For Each dr2 As DataRow In AlreadyProposed.Tables(0).Rows
                        ' Compare the location code first
                        If dr1.Item("LocationCode").ToString = dr2.Item("LocationCode").ToString Then
                            ' A location that holds one item and is already proposed counts as
                            ' full.
                            If CInt(dr1.Item("NoOfItem")) = 1 Then
                                ' Contains prevents one row being queued twice when several
                                ' proposed rows share its location.
                                If Not AlreadyBeenProposedLoc.Contains(dr1) Then AlreadyBeenProposedLoc.Add(dr1)
                            Else
                                Dim NoOfItem As Integer = CInt(dr1.Item("NoOfItem"))
                                ' Example: NoOfItem 2, with batches A and B of another item
                                ' already proposed there, gives 2 + 1 = 3, which is more than 2,
                                ' so the row is dropped.
                                Dim ItemStored As Integer = GetNoOfItem(AlreadyProposed, dr1.Item("LocationCode").ToString, SearchCriteria.ItemCode)
                                If ItemStored > NoOfItem Then
                                    If Not AlreadyBeenProposedLoc.Contains(dr1) Then AlreadyBeenProposedLoc.Add(dr1)
                                End If
                            End If
                        End If
                    Next
                End If
            Next

            ' Loop end ==> now look at the already been proposed Array
            If AlreadyBeenProposedLoc.Count > 0 Then
                For Each toRemove As DataRow In AlreadyBeenProposedLoc
                    ' Rows that are already deleted or detached are skipped, because Rows.Remove
                    ' expects a row that still belongs to the table.
                    If Not (toRemove.RowState = DataRowState.Deleted Or toRemove.RowState = DataRowState.Detached) Then
                        result.ReturnDataSet.Tables(0).Rows.Remove(toRemove)
                    End If
                Next
            End If
            ' Also removes any rows that were only marked Deleted earlier, so later steps see only
            ' live rows.
            result.ReturnDataSet.AcceptChanges()
        End If

    End Sub

    ''' <summary>
    ''' Writes a Status per dtLocationCode row: "1" when every check passes, otherwise a message or
    ''' an empty string. Each check runs only while isOK is still true. When OpenConnection is
    ''' False, the caller must supply an open DBConnection and close it afterwards.
    ''' </summary>
    Public Sub ValidateLoc(ByRef Result As SearchResult, ByRef DbSet As DBsetting, ByRef SearchParams As SearchParams, Optional ByVal OpenConnection As Boolean = True)
        If OpenConnection = True Then
            DbSet.OpenDB()
        End If
        Dim dr As SqlDataReader = Nothing
        ' The adapter is used only to hold one reusable SqlCommand; its CommandText is replaced
        ' before each query.
        Dim da As New SqlDataAdapter
        Try
        da.SelectCommand = New SqlCommand
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.Connection = DbSet.DBConnection

        If Result.ReturnDataSet.Tables.Contains("dtLocationCode") Then
            ' Columns.Add throws if a Status column already exists, so this table can go through
            ' this method only once.
            Result.ReturnDataSet.Tables("dtLocationCode").Columns.Add("Status")

            For Each DtRw As DataRow In Result.ReturnDataSet.Tables("dtLocationCode").Rows
                Dim isOK As Boolean = True
                ' First check: the location must exist in dtLocation with Status=1.
                da.SelectCommand.CommandText = "select COUNT(*) from dtLocation Where LocationCode='" & SafeSqlLiteral(DtRw.Item("LocationCode").ToString) & "' and Status=1"
                dr = da.SelectCommand.ExecuteReader
                dr.Read()
                If dr.GetInt32(0) = 0 Then
                    DtRw.Item("Status") = "Invalid Location Code"
                    isOK = False
                Else
                    DtRw.Item("Status") = "1"
                End If
                ' Each reader is closed before the next ExecuteReader, because the connection
                ' allows only one open reader at a time.
                dr.Close()

                If isOK Then
                    ' Second check: an unlocked location passes. A locked one passes only if
                    ' vw_LocationLockEnquiry has a live entry, with Deleted empty, for the same
                    ' location, item and company.
                    da.SelectCommand.CommandText = "select COUNT(*) from dtLocation Where LocationCode='" & SafeSqlLiteral(DtRw.Item("LocationCode").ToString) & "' and Locked=1"
                    dr = da.SelectCommand.ExecuteReader
                    dr.Read()
                    ' COUNT(*) always returns one row, so the row count itself decides between
                    ' locked and unlocked.
                    If dr.HasRows AndAlso dr.GetInt32(0) > 0 Then
                        dr.Close()
                        da.SelectCommand.CommandText = "select count(*) from vw_LocationLockEnquiry Where LocationCode='" & SafeSqlLiteral(DtRw.Item("LocationCode").ToString) & "' and ItemCode='" & SafeSqlLiteral(SearchParams.ItemCode) & "' and Deleted =''" & _
                            " and CompanyID=" & SearchParams.CompanyID & ""
                        'this mean the location is still lock bcos the same ppl. mean no need to lock as return
                        'the locked bcos the same staff
                        dr = da.SelectCommand.ExecuteReader
                        dr.Read()
                        If dr.HasRows AndAlso dr.GetInt32(0) > 0 Then
                            DtRw.Item("Status") = "1"
                            isOK = True
                        ElseIf dr.HasRows AndAlso dr.GetInt32(0) = 0 Then
                            DtRw.Item("Status") = "Locked by others Staff"
                            isOK = False
                        End If
                        dr.Close()
                    ElseIf dr.HasRows AndAlso dr.GetInt32(0) = 0 Then
                        DtRw.Item("Status") = "1"
                        isOK = True
                        dr.Close()
                    End If
                End If

                If isOK Then
                    da.SelectCommand.CommandText = "" & SafeSqlLiteral(DtRw.Item("LocationCode").ToString) & ""
                    dr = da.SelectCommand.ExecuteReader
                    dr.Read()
                    If dr.HasRows = False Then
                        dr.Close()
                        DtRw.Item("Status") = ""
                        isOK = False
                    ElseIf dr.HasRows = True Then
                        If dr.GetInt32(0) = 0 Then
                            dr.Close()
                            da.SelectCommand.CommandText = "" & SafeSqlLiteral(DtRw.Item("LocationCode").ToString) & "" & SafeSqlLiteral(SearchParams.ItemCode) & ""
                            dr = da.SelectCommand.ExecuteReader
                            dr.Read()
                            If dr.HasRows Then
                                DtRw.Item("Status") = "1"
                            Else
                                DtRw.Item("Status") = ""
                                isOK = False
                            End If
                            dr.Close()
                        Else
                            DtRw.Item("Status") = "1"
                            dr.Close()
                        End If
                    End If
                End If

                If isOK Then
                    ' Last check: a location passes only when dtLocationHold has at least one row
                    ' for it; a count of zero fails with an empty Status.
                    da.SelectCommand.CommandText = "select COUNT(*) from dtLocationHold Where LocationCode='" & SafeSqlLiteral(DtRw.Item("LocationCode").ToString) & "'"
                    dr = da.SelectCommand.ExecuteReader
                    dr.Read()
                    If dr.HasRows = False Then
                        dr.Close()
                        DtRw.Item("Status") = ""
                        isOK = False
                    ElseIf dr.HasRows = True Then
                        If dr.GetInt32(0) = 0 Then
                            dr.Close()
                            DtRw.Item("Status") = ""
                            isOK = False
                        ElseIf dr.GetInt32(0) - 1 >= 0 Then
                            DtRw.Item("Status") = "1"
                            dr.Close()
                        Else
                            dr.Close()
                            DtRw.Item("Status") = "Location is fully occupied"
                            isOK = False
                        End If
                    End If
                End If

            Next
        End If

        Finally
        ' Closes a reader left open by an exception, and closes the connection only if this method
        ' opened it.
        If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
        If OpenConnection = True Then
            DbSet.CloseDB()
        End If
        dr = Nothing
        da.Dispose()
        End Try
    End Sub


#End Region

End Class

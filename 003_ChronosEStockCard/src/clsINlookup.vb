' Fills a requested number of locations by running up to three queries in turn and collecting
' their result tables in vReturn.ReturnDataSet. Each of the three private methods opens vDB's
' connection and attaches one SqlDataAdapter to it. It reuses that adapter for every query,
' changing only the command text. vParam.LocationRequired is the shared running count. A query
' with rows either completes it, which zeroes it, sets a method-specific status code and returns
' early, or lowers it by the row count and leaves the rest to the next query.
#Region "Imports"
Imports System.Data
Imports System.Data.SqlClient
#End Region

Partial Public Class clsIN


    ''' <summary>
    ''' Runs three queries built from ItemUOM, ItemCode, CompanyID and SerialNoRequired. It reports
    ''' status 8, 9 or 10 depending on which query completes the count. ItemUOM is upper-cased, so
    ''' it must not be Nothing.
    ''' </summary>
    Private Sub SearchLocationBySerialRequired(ByRef vParam As SearchParams, ByRef vReturn As SearchResult, ByRef vRecordset As DataSet, ByRef vDB As DBsetting)
        vDB.OpenDB()
        Dim sSQL As String
        Dim rst As DataSet = New DataSet
        Dim da As SqlDataAdapter = New SqlDataAdapter

        da.SelectCommand = New SqlCommand
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.Connection = vDB.DBConnection

        ' The command text is made by concatenating the parameter values. The result is filled
        ' under the table name DataSet1, and that name goes with the copy into ReturnDataSet.
        sSQL = "" & vParam.ItemUOM.ToUpper & "" & vParam.ItemCode & "" & vParam.CompanyID & "" & vParam.SerialNoRequired & ""
        da.SelectCommand.CommandText = sSQL
        da.Fill(rst, "DataSet1")

        If rst.Tables.Count > 0 Then
            If rst.Tables("DataSet1").Rows.Count > 0 Then
                ' This subtracts the rows found from the remaining need, and zero or less means
                ' this query alone completes the request. Example: LocationRequired 3 and 5 rows
                ' gives -2. All 5 rows are returned untrimmed, and the count is set to 0 rather
                ' than left negative.
                If vParam.LocationRequired - rst.Tables("DataSet1").Rows.Count <= 0 Then
                    ' The table is copied because a DataTable can belong to only one DataSet and
                    ' this one still belongs to rst. ReturnDataSet must not already hold a table
                    ' named DataSet1, DataSet2 or DataSet3, or Add throws.
                    vReturn.ReturnDataSet.Tables.Add(rst.Tables("DataSet1").Copy)
                    vReturn.ReturnStatusCode = 8
                    vParam.LocationRequired = 0
                    vReturn.ReturnStatusMsg = ""
                    vDB.CloseDB()
                    Exit Sub
                End If
            End If
        End If

        sSQL = Nothing

        ' This is reached when the query found no rows or too few. Any rows are counted off and
        ' kept. Example: LocationRequired 5 and 2 rows leaves 3 for the next query.
        If rst.Tables.Count > 0 Then
            If rst.Tables(0).Rows.Count > 0 Then
                vParam.LocationRequired = vParam.LocationRequired - rst.Tables("DataSet1").Rows.Count
                vReturn.ReturnDataSet.Tables.Add(rst.Tables("DataSet1").Copy)
            End If
        End If

        ' A fresh DataSet makes Tables(0) below refer to this query's table and not the previous
        ' one.
        rst = New DataSet
        sSQL = "" & vParam.ItemUOM.ToUpper & "" & vParam.SerialNoRequired & "" & vParam.ItemCode & "" & vParam.CompanyID & "" & vParam.ItemCode & "" & vParam.CompanyID & ""
        da.SelectCommand.CommandText = sSQL
        da.Fill(rst, "DataSet2")

        If rst.Tables.Count > 0 Then
            If rst.Tables("DataSet2").Rows.Count > 0 Then
                If vParam.LocationRequired - rst.Tables("DataSet2").Rows.Count <= 0 Then
                    vReturn.ReturnDataSet.Tables.Add(rst.Tables("DataSet2").Copy)
                    ' Status 9 marks that the second query completed the count after the first
                    ' fell short.
                    vReturn.ReturnStatusCode = 9
                    vParam.LocationRequired = 0
                    vReturn.ReturnStatusMsg = ""
                    vDB.CloseDB()
                    Exit Sub
                End If
            End If
        End If

        If rst.Tables.Count > 0 Then
            If rst.Tables(0).Rows.Count > 0 Then
                vParam.LocationRequired = vParam.LocationRequired - rst.Tables("DataSet2").Rows.Count
                vReturn.ReturnDataSet.Tables.Add(rst.Tables("DataSet2").Copy)
            End If
        End If

        sSQL = Nothing
        rst = New DataSet
        sSQL = "" & vParam.ItemUOM.ToUpper & "" & vParam.ItemCode & "" & vParam.CompanyID & "" & vParam.SerialNoRequired & ""
        da.SelectCommand.CommandText = sSQL
        da.Fill(rst, "DataSet3")

        If rst.Tables.Count > 0 Then
            If rst.Tables("DataSet3").Rows.Count > 0 Then
                If vParam.LocationRequired - rst.Tables("DataSet3").Rows.Count <= 0 Then
                    vReturn.ReturnDataSet.Tables.Add(rst.Tables("DataSet3").Copy)
                    ' Status 10 marks that the third query was needed.
                    vReturn.ReturnStatusCode = 10
                    vParam.LocationRequired = 0
                    vReturn.ReturnStatusMsg = ""
                    vDB.CloseDB()
                    Exit Sub
                End If
            End If
        End If

        If rst.Tables.Count > 0 Then
            If rst.Tables(0).Rows.Count > 0 Then
                vParam.LocationRequired = vParam.LocationRequired - rst.Tables("DataSet3").Rows.Count
                vReturn.ReturnDataSet.Tables.Add(rst.Tables("DataSet3").Copy)
            End If
        End If

        sSQL = Nothing
        rst = New DataSet
        ' If all three queries fall through, ReturnStatusCode and ReturnStatusMsg are left as they
        ' were. LocationRequired then holds the positive shortfall, or its starting value if no
        ' query returned rows.
        vDB.CloseDB()
    End Sub

    ''' <summary>
    ''' This runs the same three-step search as SearchLocationBySerialRequired, but with ItemCode
    ''' first among the concatenated values. It reports success as status 11, 12 or 13.
    ''' </summary>
    Private Sub SearchLocationBySerialRequiredByItem(ByRef vParam As SearchParams, ByRef vReturn As SearchResult, ByRef vRecordset As DataSet, ByRef vDB As DBsetting)
        vDB.OpenDB()
        Dim sSQL As String
        Dim rst As DataSet = New DataSet
        Dim da As SqlDataAdapter = New SqlDataAdapter

        da.SelectCommand = New SqlCommand
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.Connection = vDB.DBConnection

        sSQL = "" & vParam.ItemCode & "" & vParam.ItemUOM.ToUpper & "" & vParam.SerialNoRequired & "" & vParam.CompanyID & ""
        da.SelectCommand.CommandText = sSQL
        da.Fill(rst, "DataSet1")

        If rst.Tables.Count > 0 Then
            If rst.Tables("DataSet1").Rows.Count > 0 Then
                ' Example: LocationRequired 4 and 4 rows gives 0, which counts as complete. The
                ' method returns status 11 with only this one table added.
                If vParam.LocationRequired - rst.Tables("DataSet1").Rows.Count <= 0 Then
                    vReturn.ReturnDataSet.Tables.Add(rst.Tables("DataSet1").Copy)
                    vReturn.ReturnStatusCode = 11
                    vParam.LocationRequired = 0
                    vReturn.ReturnStatusMsg = ""
                    vDB.CloseDB()
                    Exit Sub
                End If
            End If
        End If

        If rst.Tables.Count > 0 Then
            If rst.Tables(0).Rows.Count > 0 Then
                ' The reduced count is what the second query's test compares against. Each query's
                ' shortfall therefore accumulates across the steps.
                vParam.LocationRequired = vParam.LocationRequired - rst.Tables("DataSet1").Rows.Count
                vReturn.ReturnDataSet.Tables.Add(rst.Tables("DataSet1").Copy)
            End If
        End If

        sSQL = Nothing
        rst = New DataSet
        ' ItemCode enters this query's text twice, once before and once after SerialNoRequired.
        sSQL = "" & vParam.ItemCode & "" & vParam.ItemUOM.ToUpper & "" & vParam.SerialNoRequired & "" & vParam.ItemCode & "" & vParam.CompanyID & ""
        da.SelectCommand.CommandText = sSQL
        da.Fill(rst, "DataSet2")

        If rst.Tables.Count > 0 Then
            If rst.Tables("DataSet2").Rows.Count > 0 Then
                ' Example: 4 needed, the first query found 1, leaving 3. If this query finds 3 or
                ' more, its whole table is added after the first one and the status is 12.
                If vParam.LocationRequired - rst.Tables("DataSet2").Rows.Count <= 0 Then
                    vReturn.ReturnDataSet.Tables.Add(rst.Tables("DataSet2").Copy)
                    vReturn.ReturnStatusCode = 12
                    vParam.LocationRequired = 0
                    vReturn.ReturnStatusMsg = ""
                    vDB.CloseDB()
                    Exit Sub
                End If
            End If
        End If

        If rst.Tables.Count > 0 Then
            If rst.Tables(0).Rows.Count > 0 Then
                vParam.LocationRequired = vParam.LocationRequired - rst.Tables("DataSet2").Rows.Count
                vReturn.ReturnDataSet.Tables.Add(rst.Tables("DataSet2").Copy)
            End If
        End If

        sSQL = Nothing
        ' A new DataSet is created before the third fill so the row checks below see only
        ' DataSet3.
        rst = New DataSet
        sSQL = "" & vParam.ItemCode & "" & vParam.ItemUOM.ToUpper & "" & vParam.SerialNoRequired & "" & vParam.CompanyID & ""
        da.SelectCommand.CommandText = sSQL
        da.Fill(rst, "DataSet3")

        If rst.Tables.Count > 0 Then
            If rst.Tables("DataSet3").Rows.Count > 0 Then
                If vParam.LocationRequired - rst.Tables("DataSet3").Rows.Count <= 0 Then
                    vReturn.ReturnDataSet.Tables.Add(rst.Tables("DataSet3").Copy)
                    ' Status 13 means all three tables may be in ReturnDataSet, in query order.
                    vReturn.ReturnStatusCode = 13
                    vParam.LocationRequired = 0
                    vReturn.ReturnStatusMsg = ""
                    vDB.CloseDB()
                    Exit Sub
                End If
            End If
        End If

        If rst.Tables.Count > 0 Then
            If rst.Tables(0).Rows.Count > 0 Then
                vParam.LocationRequired = vParam.LocationRequired - rst.Tables("DataSet3").Rows.Count
                vReturn.ReturnDataSet.Tables.Add(rst.Tables("DataSet3").Copy)
            End If
        End If

        sSQL = Nothing
        rst = New DataSet
        ' With no early exit, the caller gets the tables found so far and a LocationRequired above
        ' zero when rows fell short.
        vDB.CloseDB()
    End Sub

    ''' <summary>
    ''' This is the item-only variant: SerialNoRequired enters none of its three queries. Success is
    ''' reported as status 1, 2 or 3.
    ''' </summary>
    Private Sub SearchLocationByItem(ByRef vParam As SearchParams, ByRef vReturn As SearchResult, ByRef vRecordset As DataSet, ByRef vDB As DBsetting)
        vDB.OpenDB()
        Dim sSQL As String
        Dim rst As DataSet = New DataSet
        Dim da As SqlDataAdapter = New SqlDataAdapter

        da.SelectCommand = New SqlCommand
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.Connection = vDB.DBConnection

        sSQL = "" & vParam.ItemUOM.ToUpper & "" & vParam.ItemCode & "" & vParam.CompanyID & ""
        da.SelectCommand.CommandText = sSQL
        da.Fill(rst, "DataSet1")

        If rst.Tables.Count > 0 Then
            If rst.Tables("DataSet1").Rows.Count > 0 Then
                ' Example: LocationRequired 2 and 1 row gives 1, so the request is not yet
                ' complete. The count drops to 1 below and the second query runs.
                If vParam.LocationRequired - rst.Tables("DataSet1").Rows.Count <= 0 Then
                    vReturn.ReturnDataSet.Tables.Add(rst.Tables("DataSet1").Copy)
                    vReturn.ReturnStatusCode = 1
                    vParam.LocationRequired = 0
                    vReturn.ReturnStatusMsg = ""
                    vDB.CloseDB()
                    Exit Sub
                End If
            End If
        End If

        sSQL = Nothing

        If rst.Tables.Count > 0 Then
            If rst.Tables(0).Rows.Count > 0 Then
                vParam.LocationRequired = vParam.LocationRequired - rst.Tables("DataSet1").Rows.Count
                vReturn.ReturnDataSet.Tables.Add(rst.Tables("DataSet1").Copy)
            End If
        End If

        rst = New DataSet
        ' ItemCode and CompanyID each appear twice in this query's text.
        sSQL = "" & vParam.ItemUOM.ToUpper & "" & vParam.ItemCode & "" & vParam.CompanyID & "" & vParam.ItemCode & "" & vParam.CompanyID & ""
        da.SelectCommand.CommandText = sSQL
        da.Fill(rst, "DataSet2")

        If rst.Tables.Count > 0 Then
            If rst.Tables("DataSet2").Rows.Count > 0 Then
                ' The test compares against the count already reduced by the first query. A
                ' second-query hit with status 2 can therefore return fewer rows here than
                ' LocationRequired held at entry.
                If vParam.LocationRequired - rst.Tables("DataSet2").Rows.Count <= 0 Then
                    vReturn.ReturnDataSet.Tables.Add(rst.Tables("DataSet2").Copy)
                    vReturn.ReturnStatusCode = 2
                    vParam.LocationRequired = 0
                    vReturn.ReturnStatusMsg = ""
                    vDB.CloseDB()
                    Exit Sub
                End If
            End If
        End If

        sSQL = Nothing

        If rst.Tables.Count > 0 Then
            If rst.Tables(0).Rows.Count > 0 Then
                vParam.LocationRequired = vParam.LocationRequired - rst.Tables("DataSet2").Rows.Count
                vReturn.ReturnDataSet.Tables.Add(rst.Tables("DataSet2").Copy)
            End If
        End If

        ' The fresh DataSet keeps the DataSet2 table from being counted again by the checks after
        ' the third fill.
        rst = New DataSet
        sSQL = "" & vParam.ItemUOM.ToUpper & "" & vParam.ItemCode & "" & vParam.CompanyID & ""
        da.SelectCommand.CommandText = sSQL
        da.Fill(rst, "DataSet3")

        If rst.Tables.Count > 0 Then
            If rst.Tables("DataSet3").Rows.Count > 0 Then
                If vParam.LocationRequired - rst.Tables("DataSet3").Rows.Count <= 0 Then
                    vReturn.ReturnDataSet.Tables.Add(rst.Tables("DataSet3").Copy)
                    ' Status 3 is set only when the first two queries together left a shortfall
                    ' that this query covers.
                    vReturn.ReturnStatusCode = 3
                    vParam.LocationRequired = 0
                    vReturn.ReturnStatusMsg = ""
                    vDB.CloseDB()
                    Exit Sub
                End If
            End If
        End If

        sSQL = Nothing

        If rst.Tables.Count > 0 Then
            If rst.Tables(0).Rows.Count > 0 Then
                ' After this step LocationRequired may stay positive. ReturnDataSet then holds up
                ' to three partial tables and no status has been set.
                vParam.LocationRequired = vParam.LocationRequired - rst.Tables("DataSet3").Rows.Count
                vReturn.ReturnDataSet.Tables.Add(rst.Tables("DataSet3").Copy)
            End If
        End If

        rst = New DataSet
        ' The connection is closed on this path and before each early exit, so every return point
        ' releases it.
        vDB.CloseDB()
    End Sub

End Class

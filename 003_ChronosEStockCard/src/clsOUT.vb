' Searches the stock table for stock-out (OUT) picking and posts confirmed stock-out lines to SQL
' Server, mostly as SQL text built by concatenation over a caller-supplied connection or
' DBsetting. The Shared search functions return a SearchOUTResult: 0 when rows were found, -1 for
' missing parameters and -3 for no rows, with the rows in a copied DataSet table named StockTable.
' ProposedLocationAndSerialNo runs SearchStockCommon once per allocated item and splits the
' returned stock rows into proposal rows. InsertOUTTransaction posts each StockOutDetail row
' through ValidateSerialNo, UpdateStockTable, UpdateInventoryDetailTable, UpdateInventoryTable,
' UpdateSrMovementTable, UpdateLocationBalanceLimitTable, UpdateCustomerTable and the location
' serial recalculation, in that order. It refills one shared OUTConfirmInfo for each row. The
' UpdateSrMoveHistoryRecord subs copy one Item column into the movement history tables for a given
' item.
Imports System.Text
Imports System.Data.SqlClient

''' <summary>
''' The search and proposal functions are Shared and need no instance; the posting functions and
''' history subs are instance methods, though none of them reads instance state.
''' </summary>
Public Class clsOUT
    ''' <summary>
    ''' Status codes: -1 when Params is Nothing, -2 when the serial filter is blank after trimming,
    ''' -3 when the query returns no rows (the data set is then Nothing), 0 with a copy of the rows
    ''' otherwise. The DbSet connection is opened here and closed before the result is returned on
    ''' the normal path.
    ''' </summary>
    Public Shared Function SearchStockBySerialNo(ByRef Params As SearchOUTParams, ByRef [DbSet] As DBsetting) As SearchOUTResult
        Dim DA As SqlDataAdapter
        Dim Cmd As SqlCommand
        Dim DS As DataSet
        ' The result object is created up front so every early return can carry a status code and
        ' message instead of Nothing.
        Dim _result As New SearchOUTResult

        If (Params Is Nothing) Then

            _result.m_ReturnStatusCode = -1
            _result.m_ReturnStatusMsg = "The search parameter is nothing !"

            Return _result
        End If

        ' A filter of only spaces trims to empty and is rejected here, before any connection is
        ' opened or command created.
        If (Params.m_SerialNoFilter.ToString().Trim() = String.Empty) Then
            _result.m_ReturnStatusCode = -2
            _result.m_ReturnStatusMsg = "The serial no filter is empty !"

            Return _result
        End If

        DS = New DataSet
        Cmd = New SqlCommand
        DA = New SqlDataAdapter

        ' OpenDB runs before the command is bound to DBConnection; CloseDB further down releases
        ' the connection after the fill.
        [DbSet].OpenDB()

        Cmd.CommandType = CommandType.Text
        Cmd.Connection = [DbSet].DBConnection
        DA.SelectCommand = Cmd

        ' Either branch sets the same base SELECT over stock rows with Status 0; its trailing
        ' space lets the mode clauses below be appended directly without a separator.
        If (Params.DefaultRetrieveQty = True) Then
            DA.SelectCommand.CommandText = "SELECT SerialNo, [Quantity] As ItemQty, ItemCode, " & _
                "ItemUOM, LocationCode, CustomField1, CustomField2, " & _
                "CustomField3, CustomField4, CustomField5 " & _
                "FROM [StockTable] " & _
                "WHERE [Status] = 0 "

        Else
            DA.SelectCommand.CommandText = "SELECT SerialNo, [Quantity] As ItemQty, ItemCode, " & _
                "ItemUOM, LocationCode, CustomField1, CustomField2, " & _
                "CustomField3, CustomField4, CustomField5 " & _
                "FROM [StockTable] " & _
                "WHERE [Status] = 0 "
        End If

        ' The ratio column text is built only in SimpleWithConvertQty mode; in every other mode it
        ' stays empty and is never appended.
        Dim StrConvertQtyFilter As String = String.Empty
        If (Params.GetAllStockInfo = ReturnStockResultList.SimpleWithConvertQty) Then
            StrConvertQtyFilter = ",dbo.getItemBaseRatio(ItemCode, " + EncodeString(Params.ItemRetrieveUOM) + ", '" & _
                Params.ItemRetrieveUOM & "', " & EncodeString(Params.ItemRetrieveUOM) & ", CompanyID, 0) As ConvertQty "
        End If


        ' GetAllStockInfo picks the clause appended after the base WHERE; each listed mode ends
        ' with ORDER BY ItemCode DESC, LocationCode DESC, and a mode not listed here leaves only
        ' the Status filter and no ORDER BY.
        If (Params.GetAllStockInfo = ReturnStockResultList.Simple) Then
            DA.SelectCommand.CommandText += "AND CompanyID = " & Params.m_SerialNoFilter.ToString() & _
                " ORDER BY ItemCode DESC, LocationCode DESC "

        ElseIf (Params.GetAllStockInfo = ReturnStockResultList.SimpleWithConvertQty) Then
            DA.SelectCommand.CommandText += ""

            If (StrConvertQtyFilter.Trim() <> String.Empty) Then
                DA.SelectCommand.CommandText += " " + StrConvertQtyFilter
            End If


            DA.SelectCommand.CommandText += " AND CompanyID = " & Params.m_SerialNoFilter.ToString() & _
                " ORDER BY ItemCode DESC, LocationCode DESC "

        ElseIf (Params.GetAllStockInfo = ReturnStockResultList.FullStockTable) Then
            ' FullStockTable is the one mode in this function that reads Params.m_CompanyID,
            ' matching both SerialNo and company.
            DA.SelectCommand.CommandText += "AND SerialNo = " & Params.m_SerialNoFilter.ToString() & " AND CompanyID = " & Params.m_CompanyID & _
                " ORDER BY ItemCode DESC, LocationCode DESC "

        ElseIf (Params.GetAllStockInfo = ReturnStockResultList.ForPickingList) Then
            DA.SelectCommand.CommandText += "AND Stocktable.CompanyID = " & Params.m_SerialNoFilter.ToString() & _
                " ORDER BY Stocktable.ItemCode DESC, Stocktable.LocationCode DESC "
        End If

        ' The filled table is named StockTable, so callers may read it by that name or as
        ' Tables(0).
        DA.Fill(DS, "StockTable")

        ' Success needs at least one row; the returned DataSet is a Copy, so the result does not
        ' share tables with the adapter's own DataSet.
        If (DS.Tables.Count > 0 AndAlso DS.Tables(0).Rows.Count > 0) Then
            _result.m_ReturnStatusCode = 0
            _result.m_ReturnStatusMsg = "Record Found !"
            _result.m_ReturnDataSet = DS.Copy
        Else
            _result.m_ReturnStatusCode = -3
            _result.m_ReturnStatusMsg = "Record Not Found !"
            _result.m_ReturnDataSet = Nothing
        End If

        [DbSet].CloseDB()

        ' Command and adapter are disposed here; nothing returned depends on them because the
        ' caller gets a copied DataSet.
        Cmd.Dispose()
        DA.Dispose()

        Return _result
    End Function

    ''' <summary>
    ''' Returns Nothing when the wrapper or its allocation list is missing or has no rows. Otherwise
    ''' returns a DataSet whose StockTable holds the stock rows loaded at the start, plus one
    ''' proposal row appended for each allocation split below. The connection is opened only if it
    ''' is not already open and is closed at the end unless it is already closed.
    ''' </summary>
    Public Shared Function ProposedLocationAndSerialNo(ByRef WrapperSearchOutParams As SearchOutParamsWrapper, _
                                                        ByRef dbset As DBsetting) As DataSet
        If WrapperSearchOutParams Is Nothing Then Return Nothing
        If WrapperSearchOutParams.dtAllocationList Is Nothing OrElse WrapperSearchOutParams.dtAllocationList.Rows.Count = 0 Then Return Nothing

        ' SearchStockCommon closes the connection itself, so this state check is repeated before
        ' each later command instead of relying on this single open.
        If dbset.DBConnection.State <> ConnectionState.Open Then dbset.OpenDB()

        Dim dtAllocationList As New DataTable
        Dim dsTemp As DataSet
        Dim drTemp As DataRow
        Dim dsHelper As DataSetHelper
        Dim SearchOUTParams As SearchOUTParams
        Dim objSearchResult As SearchOUTResult
        Dim da As SqlDataAdapter
        Dim objCmd As New SqlCommand
        Dim dr As SqlDataReader
        Dim strItemType As String

        dsTemp = New DataSet()
        da = New SqlDataAdapter()
        da.SelectCommand = New SqlCommand
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.Connection = dbset.DBConnection

        ' The mode chooses the starting query: the two ForPickingList modes join Warehouse rows
        ' flagged BinLocation 'N' on code and company, while Simple and FullStockTable read
        ' StockTable alone; all four keep Status 0 rows only.
        If WrapperSearchOutParams.GetAllStockInfo = ReturnStockResultList.Simple Then
            da.SelectCommand.CommandText = "SELECT SerialNo, Quantity As ItemBalQty , ItemCode, " & _
                                           "ItemUOM, LocationCode, CustomField1, CustomField2, " & _
                                           "CustomField3, CustomField4, CustomField5, '' As ItemUOM, '' As LocationCode, '' As Internal_SerialNo,  0 As Del_Qty, '' As CompanyID , 0 As Ratio  " & _
                                           "FROM [StockTable] " & _
                                           "WHERE [Status] = 0 "
        ElseIf WrapperSearchOutParams.GetAllStockInfo = ReturnStockResultList.FullStockTable Then
            da.SelectCommand.CommandText = "SELECT SerialNo, Quantity As ItemBalQty , ItemCode, " & _
                                           "ItemUOM, LocationCode, CustomField1, CustomField2, " & _
                                           "CustomField3, CustomField4, CustomField5, '' As ItemUOM, '' As LocationCode, '' As Internal_SerialNo,  0 As Del_Qty, '' As CompanyID , 0 As Ratio  " & _
                                           "FROM [StockTable] " & _
                                           "WHERE [Status] = 0 "
        ElseIf WrapperSearchOutParams.GetAllStockInfo = ReturnStockResultList.ForPickingList Then
            da.SelectCommand.CommandText = "SELECT Stocktable.SerialNo, Stocktable.Quantity As ItemBalQty , Stocktable.ItemCode, " & _
                                           "Stocktable.ItemUOM, Stocktable.LocationCode, Stocktable.CustomField1, Stocktable.CustomField2, " & _
                                           "Stocktable.CustomField3, Stocktable.CustomField4, Stocktable.CustomField5, '' As ItemUOM, '' As LocationCode, '' As Internal_SerialNo,  0 As Del_Qty, '' As CompanyID , 0 As Ratio  " & _
                                           "FROM [StockTable] " & _
                                           "LEFT JOIN Warehouse ON Warehouse.WarehouseCode = Stocktable.LocationCode AND Warehouse.Companyid = stocktable.companyid AND Warehouse.BinLocation = 'N' " & _
                                           "WHERE [Status] = 0 "
        ElseIf WrapperSearchOutParams.GetAllStockInfo = ReturnStockResultList.ForPickingListWithConvertQty Then

            da.SelectCommand.CommandText = "SELECT Stocktable.SerialNo, Stocktable.Quantity As ItemBalQty , Stocktable.ItemCode, " & _
                                            "Stocktable.ItemUOM, Stocktable.LocationCode, Stocktable.CustomField1, Stocktable.CustomField2, " & _
                                            "Stocktable.CustomField3, Stocktable.CustomField4, Stocktable.CustomField5, '' As ItemUOM, '' As LocationCode, '' As Internal_SerialNo,  0 As Del_Qty, '' As CompanyID , 0 As Ratio  " & _
                                            "FROM [StockTable] " & _
                                            "LEFT JOIN Warehouse ON Warehouse.WarehouseCode = Stocktable.LocationCode AND Warehouse.Companyid = stocktable.companyid AND Warehouse.BinLocation = 'N' " & _
                                            "WHERE [Status] = 0 "


        End If
        ' Fill creates the StockTable table that the proposal rows below are added to through
        ' NewRow, so those rows share its schema.
        da.Fill(dsTemp, "StockTable")

        dsTemp.Tables(0).Columns.Add("ItemUOM", GetType(System.String))
        dsTemp.Tables(0).Columns.Add("LocationCode", GetType(System.String))
        dsTemp.Tables(0).Columns.Add("Internal_SerialNo", GetType(System.String))
        dsTemp.Tables(0).Columns.Add("Del_Qty", GetType(System.Double))
        dsTemp.Tables(0).Columns.Add("CompanyID", GetType(System.String))
        dsTemp.Tables(0).Columns.Add("Ratio", GetType(System.Double))


        ' The allocation rows are reduced by DataSetHelper.SelectDistinct on ItemCode and
        ' Del_SerialNo and then copied, so the outer loop iterates its own table while the inner
        ' loops write into rows of WrapperSearchOutParams.dtAllocationList.
        dsHelper = New DataSetHelper()
        dtAllocationList = dsHelper.SelectDistinct("dtAllocationList", WrapperSearchOutParams.dtAllocationList, "ItemCode", "Del_SerialNo").Copy


        For Each dr1 As DataRow In dtAllocationList.Rows ' For each OutTxn Item

            ' Reading a field of a Deleted row throws, so such rows are skipped here; the inner
            ' loop applies the same test to the original list.
            If dr1.RowState = DataRowState.Deleted Then Continue For

            ' A fresh parameter object per item keeps one item's filters and item type from
            ' carrying over into the next search.
            objSearchResult = New SearchOUTResult()
            SearchOUTParams = New SearchOUTParams()

            SearchOUTParams.m_CompanyID = WrapperSearchOutParams.CompanyID
            SearchOUTParams.GetAllStockInfo = WrapperSearchOutParams.GetAllStockInfo
            ' DefaultRetrieveQty False and the item filter below are set per item; company, mode,
            ' availability exclusion and the pick-order flag are copied from the wrapper.
            SearchOUTParams.DefaultRetrieveQty = False
            SearchOUTParams.ExcludedNonAvailableStock = WrapperSearchOutParams.ExcludedNonAvailableStock

            SearchOUTParams.m_StrItemCodeFilter = "(Del_Qty > 0 AND Ratio > 0) AND ItemCode = '" + EncodeString(dr1("ItemCode").ToString()) + "'"

            ' The reopen is needed from the second item on, because SearchStockCommon for the
            ' previous item ends with CloseDB.
            If dbset.DBConnection.State <> ConnectionState.Open Then dbset.OpenDB()

            objCmd.Connection = dbset.DBConnection
            With objCmd
                ' Looks up the item's ItemType for the wrapper's company; the value drives the
                ' ORDER BY that SearchStockCommon applies to the candidate stock rows.
                .CommandText = "SELECT ItemType " &
                              "FROM [Item] " &
                              "WHERE [ItemCode] = '" + EncodeString(dr1("ItemCode").ToString()) + "' " &
                              "AND [CompanyID] = " & WrapperSearchOutParams.CompanyID & " "
                dr = .ExecuteReader
            End With
            ' With no Item row or a NULL ItemType the type defaults to "L", which
            ' SearchStockCommon orders by ItemUOM first.
            dr.Read()
            If dr.HasRows AndAlso (Not dr.IsDBNull(0)) Then
                strItemType = dr.GetString(0)
            Else
                strItemType = "L"
            End If
            ' The reader is closed before SearchStockCommon or the next lookup uses the
            ' connection, since a SqlConnection without multiple active result sets serves only
            ' one open reader at a time.
            dr.Close()

            SearchOUTParams.PickStockBaseOnOrderNoFirst = WrapperSearchOutParams.PickStockBaseOnOrderNoFirst
            ' A blank ItemType leaves m_ItemType at whatever value SearchOUTParams starts with.
            If strItemType.Trim() <> String.Empty Then SearchOUTParams.m_ItemType = strItemType
            ' Only status 0 (at least one stock row) is processed; -1 and -3 leave this item
            ' without proposal rows.
            objSearchResult = SearchStockCommon(SearchOUTParams, dbset)
            If objSearchResult.m_ReturnStatusCode = 0 Then
                ' Stock rows arrive in the order chosen by item type, so earlier rows are consumed
                ' first when one deduction spans several stock rows.
                For Each dr2 As DataRow In objSearchResult.m_ReturnDataSet.Tables("StockTable").Rows
                    ' When no allocation row has a Del_SerialNo equal to this distinct row's
                    ' SerialNo, the remaining stock rows of the item are skipped by leaving the
                    ' dr2 loop.
                    Dim arrDrTemp() As DataRow = WrapperSearchOutParams.dtAllocationList.Select("Del_SerialNo = '" + EncodeString(dr1("SerialNo").ToString()) + "'")
                    If arrDrTemp.Length = 0 Then Exit For

                    ' Each live allocation row whose SN text equals the stock row's SerialNo
                    ' exactly (case-sensitive, untrimmed) takes quantity from that stock row.
                    For Each dr4 As DataRow In WrapperSearchOutParams.dtAllocationList.Rows
                        If dr4.RowState <> DataRowState.Deleted AndAlso dr4("SN").ToString().Equals(dr2("SerialNo").ToString()) Then
                            Dim blnCanUpdate As Boolean = True

                            If blnCanUpdate Then
                                ' Both quantities are rounded to the wrapper's DecimalPlace before
                                ' they are compared, so 2.4999 and 2.5 compare equal at one
                                ' decimal place.
                                Dim deductionSN As Double = Math.Round(CDbl(dr4("Del_Qty")), WrapperSearchOutParams.DecimalPlace)
                                Dim actualSN As String = dr2("SerialNo").ToString().Trim()
                                Dim ProposedSN As String = dr4("SN").ToString().Trim()
                                Dim StockQty As Double = Math.Round(CDbl(dr2("ItemBalQty")), WrapperSearchOutParams.DecimalPlace)
                                Dim Ratio As Double = 1
                                ' Ratio stays 1 unless the serial numbers differ ignoring case and
                                ' a BaseUOMRecord row with a non-null first column is found;
                                ' deductionSN is then multiplied by that value, e.g. 3 with a
                                ' ratio of 12 becomes 36.
                                If actualSN.ToUpper.Equals(ProposedSN.ToUpper) = False Then
                                    If dbset.DBConnection.State <> ConnectionState.Open Then dbset.OpenDB()

                                    objCmd.Connection = dbset.DBConnection
                                    With objCmd
                                        .CommandText = "Select * from BaseUOMRecord where ItemCode = '" + EncodeString(dr1("ItemCode").ToString()) + "' " & _
                                                   "And CompanyID = " & WrapperSearchOutParams.CompanyID & " " & _
                                                   "And AltUOM = '" + EncodeString(dr4("SN").ToString()) + "' " & _
                                                   "and BaseUOM = '" + EncodeString(dr2("SerialNo").ToString()) + "' "
                                        dr = .ExecuteReader
                                    End With

                                    dr.Read()
                                    If dr.HasRows Then
                                        If Not dr.IsDBNull(0) Then
                                            Ratio = dr.GetDouble(0)
                                            deductionSN = Math.Round(deductionSN * dr.GetDouble(0), WrapperSearchOutParams.DecimalPlace)
                                        End If
                                    End If
                                    dr.Close()

                                End If

                                ' A non-positive ratio abandons the remaining allocation rows for
                                ' this stock row, and it also keeps the divisions by Ratio below
                                ' from dividing by zero.
                                If Ratio <= 0 Then Exit For

                                ' Only in ForPickingListWithConvertQty is the stock row stamped
                                ' with its converted quantity, real serial number and ratio; e.g.
                                ' StockQty 5 with Ratio 1 sets Del_Qty 5, which is overwritten
                                ' below when deductionSN is positive.
                                If WrapperSearchOutParams.GetAllStockInfo = ReturnStockResultList.ForPickingListWithConvertQty Then
                                    dr2("Del_Qty") = Math.Round(CDbl(StockQty * Ratio), WrapperSearchOutParams.DecimalPlace)
                                    dr2("Internal_SerialNo") = actualSN
                                    dr2("Ratio") = Ratio
                                End If

                                ' A zero or negative deduction changes neither the stock row nor
                                ' the allocation row.
                                If deductionSN > 0 Then
                                    ' Stock remains after the deduction: with StockQty 10 and
                                    ' deductionSN 4 the stock row gets ItemBalQty 6 and Del_Qty 4
                                    ' before it is copied into a new proposal row.
                                    If (StockQty - deductionSN) > 0 Then
                                        dr2("ItemBalQty") = StockQty - deductionSN
                                        dr2("Del_Qty") = deductionSN

                                        '' ADD 1 Record
                                        drTemp = dsTemp.Tables("StockTable").NewRow()
                                        drTemp("ItemBalQty") = CDbl(deductionSN / Ratio)

                                        ' Values are copied by column position, so dr2's columns
                                        ' must line up with the StockTable columns of dsTemp for
                                        ' each value to land in the right field.
                                        For iCol As Integer = 0 To dr2.ItemArray.Length - 1
                                            drTemp(iCol) = dr2(iCol)
                                        Next

                                        ' The allocation row's SN becomes 0, so afterwards it
                                        ' matches only a stock row whose SerialNo text is "0"; the
                                        ' stock row's balance is zeroed after the copy.
                                        dr4("SN") = 0
                                        dr2("ItemBalQty") = 0
                                        ' The proposal row takes the allocated serial number and
                                        ' the allocation row's first four custom fields in place
                                        ' of the stock row's values.
                                        drTemp("SerialNo") = dr1("SerialNo").ToString().Trim
                                        drTemp("CustomField1") = dr4("CustomField1").ToString()
                                        drTemp("CustomField2") = dr4("CustomField2").ToString()
                                        drTemp("CustomField3") = dr4("CustomField3").ToString()
                                        drTemp("CustomField4") = dr4("CustomField4").ToString()

                                        dsTemp.Tables("StockTable").Rows.Add(drTemp)
                                    ElseIf (StockQty - deductionSN) <= 0 Then

                                        dr4("SN") = CDbl((deductionSN - StockQty) / Ratio)
                                        dr2("Del_Qty") = StockQty
                                        '' ADD 1 Record
                                        drTemp = dsTemp.Tables("StockTable").NewRow()
                                        drTemp("ItemBalQty") = CDbl(StockQty / Ratio)
                                        ' The balance is zeroed before the copy and Del_Qty only
                                        ' after it, so the proposal row keeps Del_Qty equal to
                                        ' StockQty while both rows show a zero balance.
                                        dr2("ItemBalQty") = 0
                                        For iCol As Integer = 0 To dr2.ItemArray.Length - 1
                                            drTemp(iCol) = dr2(iCol)
                                        Next
                                        dr2("Del_Qty") = 0
                                        drTemp("SerialNo") = dr1("SerialNo").ToString().Trim
                                        drTemp("CustomField1") = dr4("CustomField1").ToString()
                                        drTemp("CustomField2") = dr4("CustomField2").ToString()
                                        drTemp("CustomField3") = dr4("CustomField3").ToString()
                                        drTemp("CustomField4") = dr4("CustomField4").ToString()
                                        dsTemp.Tables("StockTable").Rows.Add(drTemp)
                                        ' This stock row is used up, so the scan of allocation
                                        ' rows ends and the next stock row is taken.
                                        Exit For
                                    End If
                                End If
                            End If
                        End If
                    Next
                Next
            End If
        Next

        ' Closes only when not closed already, since SearchStockCommon may have closed it during
        ' the last item.
        If dbset.DBConnection.State <> ConnectionState.Closed Then dbset.CloseDB()

        objSearchResult = Nothing
        SearchOUTParams = Nothing
        dtAllocationList.Dispose()

        objCmd.Dispose()
        dr = Nothing

        da.Dispose()
        drTemp = Nothing

        ' The returned set is the adapter-filled table with the proposal rows appended; the caller
        ' owns it.
        Return dsTemp
    End Function

    ''' <summary>
    ''' Builds a WHERE fragment from the item, location, stock and serial filters, picks a base
    ''' query by GetAllStockInfo, restricts it through LocationBalQtyLimit for the depot, orders by
    ''' item type and fills StockTable. Returns -1 for Nothing parameters, 0 with rows and -3 with
    ''' an empty copy; unlike SearchStockBySerialNo, m_ReturnDataSet is set in both of the last two
    ''' cases. Messages come from project resources, and the connection is opened here and closed at
    ''' the end.
    ''' </summary>
    Public Shared Function SearchStockCommon(ByRef Params As SearchOUTParams, ByRef [DbSet] As DBsetting) As SearchOUTResult
        Dim DA As SqlDataAdapter
        Dim Cmd As SqlCommand
        Dim StrFilter As StringBuilder
        Dim DS As DataSet
        Dim _result As New SearchOUTResult

        If (Params Is Nothing) Then
            _result.m_ReturnStatusCode = -1
            _result.m_ReturnStatusMsg = My.Resources.Msg_OUT_SEARCH_RETURN_MSG_01
            Return _result
        End If

        '' ITEMCODE OR LOCATION OR STOCK
        StrFilter = New StringBuilder

        ' The item filter text goes between ItemCode = ' and ', e.g. "A01" gives
        ' Stocktable.ItemCode = 'A01'; ForLabelReprintEmptyStock skips it and takes the item code
        ' from the serial filter instead.
        If (Params.m_StrItemCodeFilter.ToString.Trim <> String.Empty AndAlso Params.GetAllStockInfo <> ReturnStockResultList.ForLabelReprintEmptyStock) Then
            StrFilter.Append(" Stocktable.ItemCode = '")
            StrFilter.Append(Params.m_StrItemCodeFilter)
            StrFilter.Append("' ")
        End If

        ' The location text sits between IN (' and '), so a single code such as L1 gives
        ' Stocktable.LocationCode IN ('L1').
        If (Params.m_StrLocationFilter.ToString.Trim <> String.Empty) Then

            ' This parses as (text = "") = False, so AND is added only when earlier criteria
            ' exist, which keeps the fragment from starting with AND.
            If (StrFilter.ToString.Trim = String.Empty = False) Then
                StrFilter.Append(" AND ")
            End If


            If (Params.GetAllStockInfo <> ReturnStockResultList.ForLabelReprintEmptyStock) Then
                StrFilter.Append(" Stocktable.LocationCode IN ('")
            Else
                StrFilter.Append(" Warehouse.WarehouseCode IN ('")
            End If

            StrFilter.Append(Params.m_StrLocationFilter)
            StrFilter.Append("') ")
        End If

        ' The stock filter is taken as a raw SQL condition and wrapped in parentheses, so an OR
        ' inside it stays grouped against the other ANDed criteria.
        If (Params.m_StrStockFilter.ToString.Trim() <> String.Empty) Then
            If StrFilter.ToString.Trim() <> String.Empty Then
                StrFilter.Append(" AND ")
            End If

            StrFilter.Append(" (")
            StrFilter.Append(Params.m_StrStockFilter)
            StrFilter.Append(")")
        End If

        ' The serial filter is a substring match: "123" yields Stocktable.SerialNo LIKE '%123%'.
        If (Params.m_SerialNoFilter.ToString.Trim <> String.Empty) Then

            If (StrFilter.ToString.Trim = String.Empty = False) Then
                StrFilter.Append(" AND ")
            End If

            If Params.GetAllStockInfo = ReturnStockResultList.ForLabelReprintEmptyStock Then
                StrFilter.Append(" Stocktable.ItemCode = '")
            Else
                StrFilter.Append(" Stocktable.SerialNo LIKE '%")
            End If
            StrFilter.Append(Params.m_SerialNoFilter)
            StrFilter.Append("%' ")
        End If

        DS = New DataSet
        Cmd = New SqlCommand
        DA = New SqlDataAdapter

        [DbSet].OpenDB()

        Cmd.CommandType = System.Data.CommandType.Text
        Cmd.Connection = [DbSet].DBConnection
        ' DA.SelectCommand and Cmd are the same object, so later writes to Cmd.CommandText and to
        ' DA.SelectCommand.CommandText change one shared text.
        DA.SelectCommand = Cmd

        ' Either branch sets the same DISTINCT base query joined to Warehouse; CompanyID and
        ' CompanyName are blank placeholders here, and ExpDate is selected for the expiry ordering
        ' further down.
        If (Params.DefaultRetrieveQty = True) Then
            DA.SelectCommand.CommandText = "SELECT distinct Stocktable.SerialNo, Stocktable.[Quantity] As ItemBalQty, Stocktable.ItemCode, " & _
                                    "Stocktable.ItemUOM, Stocktable.LocationCode, Stocktable.CustomField1, Stocktable.CustomField2, " & _
                                    "Stocktable.CustomField3, Stocktable.CustomField4, Stocktable.CustomField5, '' As CompanyID, '' as CompanyName, Stocktable.ExpDate " & _
                                    "FROM [StockTable] " & _
                                    "LEFT JOIN Warehouse ON Warehouse.WarehouseCode = Stocktable.LocationCode AND Warehouse.Companyid = stocktable.companyid AND Warehouse.BinLocation = 'N' " & _
                                    "WHERE [Status] = 0  "
        Else

            DA.SelectCommand.CommandText = "SELECT distinct Stocktable.SerialNo, Stocktable.[Quantity] As ItemBalQty,  Stocktable.ItemCode, " & _
                                    "Stocktable.ItemUOM, Stocktable.LocationCode, Stocktable.CustomField1, Stocktable.CustomField2, " & _
                                    "Stocktable.CustomField3, Stocktable.CustomField4, Stocktable.CustomField5, '' As CompanyID, '' as CompanyName, Stocktable.ExpDate " & _
                                    "FROM [StockTable] " & _
                                    "LEFT JOIN Warehouse ON Warehouse.WarehouseCode = Stocktable.LocationCode AND Warehouse.Companyid = stocktable.companyid AND Warehouse.BinLocation = 'N' " & _
                                    "WHERE [Status] = 0  "
        End If

        ' The ratio column text is built only for ForPickingListWithConvertQty, the one mode that
        ' appends it below.
        Dim StrConvertQtyFilter As String = String.Empty
        If (Params.GetAllStockInfo = ReturnStockResultList.ForPickingListWithConvertQty) Then
            StrConvertQtyFilter = ",dbo.getItemBaseRatio(ItemCode, " + EncodeString(Params.ItemRetrieveUOM) + ", '" & _
               Params.ItemRetrieveUOM & "', " & EncodeString(Params.ItemRetrieveUOM) & ", CompanyID, 0) As ConvertQty "
        End If

        ' Most modes keep the base query unchanged. ForLabelReprint replaces it to return the real
        ' company id and name through a Company join, and ForLabelReprintEmptyStock replaces it
        ' with Item rows shown as empty stock (blank serial, zero quantity, DefaultWOMLevel as
        ' UOM).
        If (Params.GetAllStockInfo = ReturnStockResultList.Simple) Then
            DA.SelectCommand.CommandText += ""
        ElseIf (Params.GetAllStockInfo = ReturnStockResultList.StockTransferTable) Then
            DA.SelectCommand.CommandText += ""
        ElseIf (Params.GetAllStockInfo = ReturnStockResultList.SimpleWithConvertQty) Then
            DA.SelectCommand.CommandText += ""

            If (StrConvertQtyFilter.Trim() <> String.Empty) Then
                DA.SelectCommand.CommandText += " " + StrConvertQtyFilter
            End If

            DA.SelectCommand.CommandText += " "

        ElseIf (Params.GetAllStockInfo = ReturnStockResultList.FullStockTable) Then
            DA.SelectCommand.CommandText += ""
        ElseIf (Params.GetAllStockInfo = ReturnStockResultList.ForLabelReprint) Then
            DA.SelectCommand.CommandText = "SELECT Stocktable.SerialNo, Stocktable.[Quantity] As ItemBalQty,  Stocktable.ItemCode, " & _
            "Stocktable.ItemUOM, Stocktable.LocationCode, Stocktable.CustomField1, Stocktable.CustomField2, " & _
            "Stocktable.CustomField3, Stocktable.CustomField4, Stocktable.CustomField5, ISNULL(Stocktable.CompanyID, '') As CompanyID, ISNULL(Company.CompanyName, '') As CompanyName " & _
            "FROM [StockTable] " & _
            "LEFT JOIN Warehouse ON Warehouse.WarehouseCode = Stocktable.LocationCode AND Warehouse.Companyid = stocktable.companyid AND Warehouse.BinLocation = 'N' " & _
            "LEFT JOIN Company ON Company.CompanyId = StockTable.CompanyID " & _
            "WHERE [Status] = 0 "

        ElseIf (Params.GetAllStockInfo = ReturnStockResultList.ForLabelReprintEmptyStock) Then
            DA.SelectCommand.CommandText = "SELECT '' AS SerialNo, 0 AS ItemBalQty,  Item.ItemCode, " & _
            "Item.DefaultWOMLevel As ItemUOM, '' As LocationCode, Item.CustomField1, Item.CustomField2, " & _
            "Item.CustomField3, Item.CustomField4, Item.CustomField5, ISNULL(Item.CompanyID, '') As CompanyID, ISNULL(Company.CompanyName, '') As CompanyName " & _
            "FROM Item LEFT JOIN Company ON Company.CompanyId = Item.CompanyID "

        ElseIf Params.GetAllStockInfo = ReturnStockResultList.ForPickingList Then
            DA.SelectCommand.CommandText += ""
        ElseIf Params.GetAllStockInfo = ReturnStockResultList.ForPickingListWithConvertQty Then
            DA.SelectCommand.CommandText += "" & StrConvertQtyFilter & " " & _
                                "FROM [StockTable] " & _
                                "LEFT JOIN Warehouse ON Warehouse.WarehouseCode = Stocktable.LocationCode AND Warehouse.Companyid = stocktable.companyid AND Warehouse.BinLocation = 'N' " & _
                                "WHERE [Status] = 1 "
        End If

        ' The restriction appended here depends on ExcludedNonAvailableStock: True keeps items
        ' listed in LocationBalQtyLimit, False keeps locations listed there. Both limit that table
        ' to depotCode, add BalanceQty > 0 unless IncludeZeroQtyStock is set, and end with
        ' CompanyID = m_CompanyID.
        If (StrFilter.ToString.Trim() <> String.Empty) Then
            If (Params.ExcludedNonAvailableStock = True) Then
                Cmd.CommandText = DA.SelectCommand.CommandText + " AND Stocktable.ItemCode IN (" & _
                    "SELECT [ItemCode] FROM [LocationBalQtyLimit] " & _
                    "WHERE [LocationCode] = " & StrFilter.ToString() & _
                    " AND [CompanyID] = " & depotCode & " " & _
                    IIf(Params.IncludeZeroQtyStock, " ", " AND [BalanceQty] > 0 ").ToString & _
                    ") AND Stocktable.CompanyID = " & Params.m_CompanyID & ""

            Else
                ' In this branch the built criteria go inside the subquery, correlated to the
                ' outer row's LocationCode. The stock rows must belong to both depotCode and
                ' m_CompanyID, so nothing is returned when the two differ.
                Cmd.CommandText = DA.SelectCommand.CommandText + " AND Stocktable.LocationCode IN (" & _
                   "SELECT [LocationCode] FROM [LocationBalQtyLimit] " & _
                   "WHERE [LocationCode] = Stocktable.LocationCode AND " & StrFilter.ToString() & _
                   " AND [CompanyID] = " & depotCode & " " & _
                   IIf(Params.IncludeZeroQtyStock, " ", " AND [BalanceQty] > 0 ").ToString & _
                   ") AND Stocktable.CompanyID = " & depotCode & _
                   " AND Stocktable.CompanyID = " & Params.m_CompanyID & ""
            End If
        Else
            ' With no criteria, the subqueries use only the company and balance conditions.
            If (Params.ExcludedNonAvailableStock = True) Then

                Cmd.CommandText = DA.SelectCommand.CommandText & " AND Stocktable.ItemCode IN (" & _
                    "SELECT [ItemCode] FROM [LocationBalQtyLimit] " & _
                    "WHERE [CompanyID] = " & depotCode & " " & _
                    IIf(Params.IncludeZeroQtyStock, " ", " AND [BalanceQty] > 0 ").ToString & _
                    ") AND Stocktable.CompanyID = " & Params.m_CompanyID & ""

            Else
                Cmd.CommandText = DA.SelectCommand.CommandText & " AND Stocktable.LocationCode IN (" & _
                    "SELECT [LocationCode] FROM [LocationBalQtyLimit] " & _
                    "WHERE [CompanyID] = " & depotCode & " " & _
                    IIf(Params.IncludeZeroQtyStock, " ", " AND [BalanceQty] > 0 ").ToString & _
                    ") AND Stocktable.CompanyID = " & depotCode & _
                    " AND Stocktable.CompanyID = " & Params.m_CompanyID & ""

            End If
        End If

        ' Item type picks the ordering appended to the same command text: "L" orders by ItemUOM
        ' first, the second case by ExpDate parsed with SQL Server style 103 (dd/mm/yyyy)
        ' ascending, and "Q" by SerialNo or by item and location. PickStockBaseOnOrderNoFirst
        ' switches each to its alternate order, and any other type adds no ORDER BY.
        If (Params.m_ItemType.ToUpper.Equals("L")) Then
            If (Params.PickStockBaseOnOrderNoFirst = True) Then
                DA.SelectCommand.CommandText += " ORDER BY Stocktable.ItemUOM ASC"
            Else
                DA.SelectCommand.CommandText += " ORDER BY Stocktable.ItemUOM ASC, Stocktable.ItemCode DESC, Stocktable.LocationCode DESC" & _
                                                ",Stocktable.SerialNo DESC"
            End If
        ElseIf (Params.m_ItemType.ToUpper.Equals("F ")) Then
            If (Params.PickStockBaseOnOrderNoFirst = True) Then
                DA.SelectCommand.CommandText += " ORDER BY Stocktable.ItemCode DESC "
            Else
                DA.SelectCommand.CommandText += " ORDER BY Convert(datetime,Stocktable.ExpDate,103) ASC"
            End If
        ElseIf (Params.m_ItemType.ToUpper.Equals("Q")) Then
            If (Params.PickStockBaseOnOrderNoFirst = True) Then
                DA.SelectCommand.CommandText += " ORDER BY Stocktable.SerialNo ASC"
            Else
                DA.SelectCommand.CommandText += " ORDER BY Stocktable.ItemCode DESC, Stocktable.LocationCode DESC"
            End If
        End If

        ' Fill runs the complete text; the table is named StockTable, which
        ' ProposedLocationAndSerialNo reads by name.
        DA.Fill(DS, "StockTable")

        ' Both outcomes return a Copy, so once the status is 0 or -3 a caller can read
        ' Tables("StockTable") without a null check.
        If (DS.Tables.Count > 0 AndAlso DS.Tables(0).Rows.Count > 0) Then
            _result.m_ReturnStatusCode = 0
            _result.m_ReturnStatusMsg = My.Resources.Msg_OUT_SEARCH_RETURN_MSG_02
            _result.m_ReturnDataSet = DS.Copy
        Else
            _result.m_ReturnStatusCode = -3
            _result.m_ReturnStatusMsg = My.Resources.Msg_OUT_SEARCH_RETURN_MSG_03
            _result.m_ReturnDataSet = DS.Copy
        End If

        [DbSet].CloseDB()

        Cmd.Dispose()
        DA.Dispose()

        Return _result
    End Function

    ''' <summary>
    ''' Returns 0 when StockTable has a row for the serial number in the logged-in company
    ''' (depotCode) with Quantity at least the requested retrieve quantity, else -1; e.g. stock of 5
    ''' passes a request of 5 and fails one of 6. The connection must already be open.
    ''' InsertOUTTransaction runs this before UpdateStockTable, so the check sees the quantity
    ''' before deduction.
    ''' </summary>
    Public Function ValidateSerialNo(ByRef UpdateInfo As OUTConfirmInfo, ByRef sqlconn As SqlConnection) As Integer
        Dim sqlcmd As New SqlCommand
        Dim dr As SqlDataReader

        sqlcmd.CommandType = CommandType.Text
        sqlcmd.Connection = sqlconn

        ' Serial number and quantity go through parameters, while the company comes from depotCode
        ' and not from UpdateInfo.intCompanyID.
        sqlcmd.Parameters.Add("@strSerialNo", SqlDbType.NVarChar).Value = EncodeString(UpdateInfo.strSerialNo)
        sqlcmd.Parameters.Add("@dblRetrieveQty", SqlDbType.Float).Value = UpdateInfo.dblRetrieveQty

        sqlcmd.CommandText = "SELECT * FROM [StockTable] " & _
            "WHERE [SerialNo] = @strSerialNo AND [CompanyID] = " & depotCode & _
            " AND [Quantity] >= @dblRetrieveQty AND [CompanyID] = " & depotCode & _
            " AND [CompanyID] = " & depotCode & _
            " "
        dr = sqlcmd.ExecuteReader
        ' Read only advances the reader; HasRows decides the result, and the reader is closed on
        ' both paths so the connection is free for the next command.
        dr.Read()
        If dr.HasRows Then
            dr.Close()
            Return 0
        Else
            dr.Close()
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Reads the stock row for the serial number and UpdateInfo.intCompanyID and lowers its
    ''' Quantity by the retrieve quantity, floored at zero. It then rewrites the row with the
    ''' transaction stamp plus any Placement or Processing fields from dsAddInfo. Returns -1 when
    ''' the row is missing or ExecuteNonQuery reports -1, else 0; an UPDATE that matches no rows
    ''' still returns 0.
    ''' </summary>
    Public Function UpdateStockTable(ByRef UpdateInfo As OUTConfirmInfo, ByRef sqlconn As SqlConnection) As Integer
        Dim sqlcmd As New SqlCommand
        Dim dr As SqlDataReader
        Dim strSQL As New System.Text.StringBuilder
        Dim dblStockQty As Double
        Dim drCount As Integer

        sqlcmd.Connection = sqlconn
        sqlcmd.CommandType = CommandType.Text
        ' All parameters are declared first as DBNull, so every SET clause appended later refers
        ' to a parameter that exists, whatever fields dsAddInfo supplies.
        sqlcmd.Parameters.Add("@strItemCode", SqlDbType.NVarChar, NVARCHAR_SIZE).Value = DBNull.Value
        sqlcmd.Parameters.Add("@intLastTxnNo", SqlDbType.Int).Value = DBNull.Value
        sqlcmd.Parameters.Add("@dblQuantity", SqlDbType.Float).Value = DBNull.Value
        sqlcmd.Parameters.Add("@strLastTxnType", SqlDbType.NVarChar, NVARCHAR_SIZE).Value = DBNull.Value
        sqlcmd.Parameters.Add("@strLastModified", SqlDbType.NVarChar, NVARCHAR_SIZE).Value = DBNull.Value
        sqlcmd.Parameters.Add("@strCreated", SqlDbType.NVarChar, NVARCHAR_SIZE).Value = DBNull.Value
        sqlcmd.Parameters.Add("@strLocationCode", SqlDbType.NVarChar, NVARCHAR_SIZE).Value = DBNull.Value

        sqlcmd.Parameters.Add("@intStatus", SqlDbType.Bit).Value = DBNull.Value
        sqlcmd.Parameters.Add("@dblSrvID", SqlDbType.Float).Value = DBNull.Value
        sqlcmd.Parameters.Add("@dtExpDate", SqlDbType.DateTime).Value = DBNull.Value
        sqlcmd.Parameters.Add("@strSN", SqlDbType.NVarChar, NVARCHAR_SIZE).Value = DBNull.Value
        sqlcmd.Parameters.Add("@intCompanyID", SqlDbType.Int).Value = DBNull.Value

        sqlcmd.Parameters("@strSN").Value = EncodeString(UpdateInfo.strSerialNo)
        sqlcmd.Parameters("@intCompanyID").Value = UpdateInfo.intCompanyID

        sqlcmd.CommandText = "SELECT [ItemCode], [Quantity], [Status], [ID], [Created] FROM [StockTable] " & _
                            "WHERE [SerialNo] = @strSN AND [CompanyID] = @intCompanyID"

        dr = sqlcmd.ExecuteReader
        dr.Read()


        ' ItemCode, Status, ID and Created are read back and written unchanged unless a dsAddInfo
        ' row overrides them; Quantity must be a float column for GetDouble to succeed.
        If dr.HasRows Then
            dblStockQty = dr.GetDouble(1)
            sqlcmd.Parameters("@strItemCode").Value = dr.GetValue(0)
            sqlcmd.Parameters("@intStatus").Value = dr.GetValue(2)
            sqlcmd.Parameters("@dblSrvID").Value = dr.GetValue(3)
            sqlcmd.Parameters("@strCreated").Value = dr.GetValue(4)

            ' Quantity never goes negative: 10 less 3 leaves 7, while 3 less 5 stores 0.
            If (dblStockQty - UpdateInfo.dblRetrieveQty > 0) Then
                dblStockQty = dblStockQty - UpdateInfo.dblRetrieveQty
            Else
                dblStockQty = 0
            End If

            ' The reader is closed here, before ExecuteNonQuery reuses the same command and
            ' connection.
            dr.Close()

            ' Rounding to intAllowedDecimal stores 7.0000001 as 7 at two places.
            sqlcmd.Parameters("@dblQuantity").Value = Math.Round(dblStockQty, UpdateInfo.intAllowedDecimal)
            sqlcmd.Parameters("@strLastModified").Value = EncodeString(UpdateInfo.strUser)
            sqlcmd.Parameters("@strLastTxnType").Value = UpdateInfo.strTxnType
            sqlcmd.Parameters("@intLastTxnNo").Value = UpdateInfo.intTxnNo

            strSQL.Append("UPDATE [StockTable] SET [Quantity] = @dblQuantity, ")
            strSQL.Append("[LastTxnType] = @strLastTxnType, [LastTxnNo] = @intLastTxnNo, [ItemCode] = @strItemCode, " & _
                          "[Status] = @intStatus, [ID] = @dblSrvID, [LastModified] = @strLastModified, [Created] = @strCreated, ")

            ' dsAddInfo is read without a Nothing check, so callers must supply a DataSet, even an
            ' empty one.
            If (UpdateInfo.dsAddInfo.Tables.Count > 0) Then
                ' Only Placement and Processing rows add SET clauses; rows of any other StrType
                ' are ignored here.
                Dim drAddInfo() As DataRow = UpdateInfo.dsAddInfo.Tables(0).Select("StrType IN ('Placement', 'Processing')")

                For Each dr1 As DataRow In drAddInfo
                    sqlcmd.Parameters("@strItemCode").Value = dr1("ItemCode").ToString()

                    If (strSQL.ToString.Trim() <> String.Empty) Then

                        ' FieldType chooses the column: strings go to LocationCode or
                        ' CustomField1, "TRUE" or any other text to Status 1 or 0, doubles to ID,
                        ' and valid dates to the column named by FieldName in yyyy-MM-dd form.
                        Select Case dr1("FieldType").ToString()
                            Case "System.String"
                                sqlcmd.Parameters("@strLocationCode").Value = EncodeString(dr1("FieldValue").ToString())

                                If (dr1("FieldName").ToString().Trim.Equals("LocationCode") = True) Then
                                    strSQL.Append("[LocationCode] = @strLocationCode, ")
                                Else
                                    strSQL.Append("[CustomField1] = @strLocationCode, ")
                                End If

                            Case "System.Int32"
                                strSQL.Append(" ")
                                If (dr1("FieldValue").ToString().ToUpper = "TRUE") Then
                                    sqlcmd.Parameters("@intStatus").Value = 1
                                Else
                                    sqlcmd.Parameters("@intStatus").Value = 0
                                End If

                                strSQL.Append("[Status] = @intStatus, ")

                            Case "System.Double"
                                sqlcmd.Parameters("@dblSrvID").Value = CDbl(dr1("FieldValue").ToString())
                                strSQL.Append("[ID] = @dblSrvID, ")
                                strSQL.Append(" ")


                            Case "System.DateTime"
                                If IsDate(dr1("FieldValue")) Then
                                    sqlcmd.Parameters("@dtExpDate").Value = Format(CDate(dr1("FieldValue").ToString), FORMAT_SHORT_DATE)
                                    strSQL.Append("[" & dr1("FieldName").ToString() & "] = '" & _
                                        Format(CDate(dr1("FieldValue").ToString), FORMAT_SHORT_DATE) & "', ")
                                End If
                        End Select

                    Else
                        ' This branch writes dates through the @dtExpDate parameter to ExpDate,
                        ' unlike the branch above, which writes the formatted date into the text
                        ' under FieldName.
                        Select Case dr1("FieldType").ToString()
                            Case "System.String"
                                sqlcmd.Parameters("@strLocationCode").Value = EncodeString(dr1("FieldValue").ToString())

                                If (dr1("FieldName").ToString().Trim.Equals("LocationCode") = True) Then
                                    strSQL.Append("[LocationCode] = @strLocationCode, ")
                                Else
                                    strSQL.Append("[CustomField1] = @strLocationCode, ")
                                End If


                            Case "System.Int32"
                                strSQL.Append(" ")
                                If (dr1("FieldValue").ToString().ToUpper = "TRUE") Then
                                    sqlcmd.Parameters("@intStatus").Value = 1
                                Else
                                    sqlcmd.Parameters("@intStatus").Value = 0
                                End If

                                strSQL.Append("[Status] = @intStatus, ")

                            Case "System.Double"
                                sqlcmd.Parameters("@dblSrvID").Value = CDbl(dr1("FieldValue").ToString())
                                strSQL.Append("[ID] = @dblSrvID, ")
                                strSQL.Append(" ")

                            Case "System.DateTime"
                                If IsDate(dr1("FieldValue")) Then
                                    sqlcmd.Parameters("@dtExpDate").Value = Format(CDate(dr1("FieldValue").ToString), FORMAT_SHORT_DATE)
                                    strSQL.Append("[ExpDate] = @dtExpDate, ")
                                End If


                        End Select

                    End If
                Next dr1

            End If

            sqlcmd.Parameters("@strSN").Value = EncodeString(UpdateInfo.strSerialNo)

            ' The SET list so far ends with a comma, so a final assignment is always appended.
            ' When the stock reaches zero the row moves to UpdateInfo.strLocationCode; otherwise
            ' LocationCode = LocationCode closes the list without changing anything.
            If (dblStockQty <= 0) Then
                sqlcmd.Parameters("@strLocationCode").Value = EncodeString(UpdateInfo.strLocationCode)
                strSQL.Append("LocationCode = @strLocationCode")
            Else
                strSQL.Append("LocationCode = LocationCode")
            End If
            ' The row is chosen by serial number and company, the same key as the read above.
            strSQL.Append(" WHERE SerialNo = @strSN AND CompanyID = @intCompanyID")

        Else
            ' A missing stock row returns -1, which InsertOUTTransaction reports as status -5.
            dr.Close()
            Return -1
        End If

        If (strSQL.ToString.Trim() <> String.Empty) Then
            sqlcmd.CommandText = strSQL.ToString
            drCount = sqlcmd.ExecuteNonQuery
            If drCount = -1 Then
                Return -1
            End If
        Else
            Return 0
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Copies ItemDesc from Item into SrMovementHistory and SrMovementHistoryDetail rows for the
    ''' item and company whose LastTxnStockType is one of the three closing types. It runs only when
    ''' the company has any SrMovementHistory rows, and it opens dbset itself and closes it at the
    ''' end.
    ''' </summary>
    Public Sub UpdateSrMoveHistoryRecordItemDesc(ByVal StrItemCode As String, ByVal IntCompany As Integer, ByVal dbset As DBsetting)
        Dim objCommand As New SqlCommand
        Dim objDr As SqlDataReader
        Dim intCount As Integer = 0

        dbset.OpenDB()
        objCommand.CommandType = CommandType.Text
        objCommand.Connection = dbset.DBConnection
        ' Unlike the sibling subs, this count is by company only, not by item as well.
        objCommand.CommandText = "SELECT count(*) FROM [SrMovementHistory] WHERE CompanyID =" & CStr(IntCompany) & " "

        ' count(*) always returns one integer row, so Read followed by GetInt32(0) has a value to
        ' read.
        objDr = objCommand.ExecuteReader()
        objDr.Read()
        intCount = objDr.GetInt32(0)
        objDr.Close()

        If intCount > 0 Then

            objCommand.CommandText = "UPDATE SrMovementHistory SET ItemDesc = Item.ItemDesc  " & _
                                   "From SrMovementHistory inner join item on item.itemcode = item.itemcode " & _
                                   "WHERE item.itemcode = '" & EncodeString(StrItemCode) & "' " & _
                                   "And item.CompanyID  =" & CStr(IntCompany) & " " & _
                                   "And (LastTxnStockType = 'STOCKINCLOSE' OR LastTxnStockType ='STOCKOUTCLOSE' " & _
                                   "OR LastTxnStockType = 'ADJUSTMENTSTOCKCLOSE' )"
            objCommand.ExecuteNonQuery()

            ' The detail update joins Item on the detail row's own item code and applies the same
            ' item, company and closing-type limits.
            objCommand.CommandText = "UPDATE SrMovementHistoryDetail SET ItemDesc = Item.ItemDesc " & _
                                              "From [SrMovementHistoryDetail] inner join item on item.itemcode = [SrMovementHistoryDetail].itemcode " & _
                                              "WHERE item.itemcode = '" & EncodeString(StrItemCode) & "' " & _
                                              "And item.CompanyID  =" & CStr(IntCompany) & " " & _
                                              "And (LastTxnStockType = 'STOCKINCLOSE' OR LastTxnStockType ='STOCKOUTCLOSE' " & _
                                              "OR LastTxnStockType ='ADJUSTMENTSTOCKCLOSE')"

            objCommand.ExecuteNonQuery()
        End If

        dbset.CloseDB()
    End Sub

    ''' <summary>
    ''' Copies Item.CustomField1 into both history tables for the item and company, with no
    ''' transaction-type limit. It runs only when SrMovementHistory already holds rows for that item
    ''' and company, and it opens and closes dbset itself.
    ''' </summary>
    Public Sub UpdateSrMoveHistoryRecordItemCategory(ByVal StrItemCode As String, ByVal IntCompany As Integer, ByVal dbset As DBsetting)
        Dim objCommand As New SqlCommand
        Dim objDr As SqlDataReader
        Dim intCount As Integer = 0

        dbset.OpenDB()
        objCommand.CommandType = CommandType.Text
        objCommand.Connection = dbset.DBConnection
        objCommand.CommandText = "SELECT count(*) " & _
            "FROM [SrMovementHistory] " & _
            "WHERE CompanyID =" + CStr(IntCompany) + " " & _
            "AND ItemCode  = '" + EncodeString(StrItemCode) + "'"


        objDr = objCommand.ExecuteReader()
        objDr.Read()
        intCount = objDr.GetInt32(0)
        objDr.Close()

        If intCount > 0 Then

            objCommand.CommandText = "UPDATE SrMovementHistory SET CustomField1 = Item.CustomField1  " & _
                                   "From SrMovementHistory inner join item on item.itemcode = item.itemcode " & _
                                   "WHERE item.itemcode = '" + EncodeString(StrItemCode) + "' " & _
                                   "And item.CompanyID  =" + CStr(IntCompany) + " "

            objCommand.ExecuteNonQuery()

            objCommand.CommandText = "UPDATE SrMovementHistoryDetail SET CustomField1 = Item.CustomField1 " & _
                                              "From [SrMovementHistoryDetail] inner join item on item.itemcode = [SrMovementHistoryDetail].itemcode " & _
                                              "WHERE item.itemcode = '" + EncodeString(StrItemCode) + "' " & _
                                              "And item.CompanyID  =" + CStr(IntCompany) + " "

            objCommand.ExecuteNonQuery()
        End If

        dbset.CloseDB()
    End Sub
    ''' <summary>
    ''' Same pattern as the sub above, copying Item.CustomField2 into both history tables when
    ''' SrMovementHistory has rows for the item and company.
    ''' </summary>
    Public Sub UpdateSrMoveHistoryRecordItemGroup(ByVal StrItemCode As String, ByVal IntCompany As Integer, ByVal dbset As DBsetting)
        Dim objCommand As New SqlCommand
        Dim objDr As SqlDataReader
        Dim intCount As Integer = 0

        dbset.OpenDB()
        objCommand.CommandType = CommandType.Text
        objCommand.Connection = dbset.DBConnection
        objCommand.CommandText = "SELECT count(*) " & _
            "FROM [SrMovementHistory] " & _
            "WHERE CompanyID =" + CStr(IntCompany) + " " & _
            "AND ItemCode  = '" + EncodeString(StrItemCode) + "'"


        objDr = objCommand.ExecuteReader()
        objDr.Read()
        intCount = objDr.GetInt32(0)
        objDr.Close()

        If intCount > 0 Then

            objCommand.CommandText = "UPDATE SrMovementHistory SET CustomField2 = Item.CustomField2  " & _
                                   "From SrMovementHistory inner join item on item.itemcode = item.itemcode " & _
                                   "WHERE item.itemcode = '" + EncodeString(StrItemCode) + "' " & _
                                   "And item.CompanyID  =" + CStr(IntCompany) + " "
            objCommand.ExecuteNonQuery()

            objCommand.CommandText = "UPDATE SrMovementHistoryDetail SET CustomField2 = Item.CustomField2 " & _
                                              "From [SrMovementHistoryDetail] inner join item on item.itemcode = [SrMovementHistoryDetail].itemcode " & _
                                              "WHERE item.itemcode = '" + EncodeString(StrItemCode) + "' " & _
                                              "And item.CompanyID  =" + CStr(IntCompany) + " "
            objCommand.ExecuteNonQuery()
        End If

        dbset.CloseDB()
    End Sub
    ''' <summary>
    ''' Same pattern, copying Item.CustomField3 into both history tables when SrMovementHistory has
    ''' rows for the item and company.
    ''' </summary>
    Public Sub UpdateSrMoveHistoryRecordItemEpc(ByVal StrItemCode As String, ByVal IntCompany As Integer, ByVal dbset As DBsetting)
        Dim objCommand As New SqlCommand
        Dim objDr As SqlDataReader
        Dim intCount As Integer = 0

        dbset.OpenDB()
        objCommand.CommandType = CommandType.Text
        objCommand.Connection = dbset.DBConnection
        objCommand.CommandText = "SELECT count(*) " & _
            "FROM [SrMovementHistory] " & _
            "WHERE CompanyID =" + CStr(IntCompany) + " " & _
            "AND ItemCode  = '" + EncodeString(StrItemCode) + "'"


        objDr = objCommand.ExecuteReader()
        objDr.Read()
        intCount = objDr.GetInt32(0)
        objDr.Close()

        If intCount > 0 Then

            objCommand.CommandText = "UPDATE SrMovementHistory SET CustomField3 = Item.CustomField3  " & _
                                   "From SrMovementHistory inner join item on item.itemcode = item.itemcode " & _
                                   "WHERE item.itemcode = '" + EncodeString(StrItemCode) + "' " & _
                                   "And item.CompanyID  =" + CStr(IntCompany) + " "
            objCommand.ExecuteNonQuery()

            objCommand.CommandText = "UPDATE SrMovementHistoryDetail SET CustomField3 = Item.CustomField3  " & _
                       "From [SrMovementHistoryDetail] inner join item on item.itemcode = [SrMovementHistoryDetail].itemcode " & _
                       "WHERE item.itemcode = '" + EncodeString(StrItemCode) + "' " & _
                       "And item.CompanyID  =" + CStr(IntCompany) + " "
            objCommand.ExecuteNonQuery()
        End If

        dbset.CloseDB()
    End Sub

    ''' <summary>
    ''' Same pattern, copying Item.CustomField4 into both history tables when SrMovementHistory has
    ''' rows for the item and company.
    ''' </summary>
    Public Sub UpdateSrMoveHistoryRecordItemSpec(ByVal strItemCode As String, ByVal intCompany As Integer, ByVal dbSet As DBsetting)
        Dim objCommand As New SqlCommand
        Dim objDr As SqlDataReader
        Dim intCount As Integer = 0

        dbSet.OpenDB()
        objCommand.CommandType = CommandType.Text
        objCommand.Connection = dbSet.DBConnection
        objCommand.CommandText = "SELECT count(*) " & _
            "FROM [SrMovementHistory] " & _
            "WHERE CompanyID =" + CStr(intCompany) + " " & _
            "AND ItemCode  = '" + EncodeString(strItemCode) + "'"


        objDr = objCommand.ExecuteReader()
        objDr.Read()
        intCount = objDr.GetInt32(0)
        objDr.Close()

        If intCount > 0 Then

            objCommand.CommandText = "UPDATE SrMovementHistory SET CustomField4 = Item.CustomField4  " & _
                                   "From SrMovementHistory inner join item on item.itemcode = item.itemcode " & _
                                   "WHERE item.itemcode = '" + EncodeString(strItemCode) + "' " & _
                                   "And item.CompanyID  =" + CStr(intCompany) + " "
            objCommand.ExecuteNonQuery()

            objCommand.CommandText = "UPDATE SrMovementHistoryDetail SET CustomField4 = Item.CustomField4  " & _
                       "From [SrMovementHistoryDetail] inner join item on item.itemcode = [SrMovementHistoryDetail].itemcode " & _
                       "WHERE item.itemcode = '" + EncodeString(strItemCode) + "' " & _
                       "And item.CompanyID  =" + CStr(intCompany) + " "
            objCommand.ExecuteNonQuery()
        End If

        dbSet.CloseDB()
    End Sub

    ''' <summary>
    ''' Appends SrMovementHistory rows for a posted line unless DisableSrLog is set, in which case
    ''' it returns 0 at once. It snapshots the serial's StockTable quantity and the item's
    ''' InventoryMovement Quantity × OtherRefNo, both already updated by InsertOUTTransaction at
    ''' this point. The insert is an INSERT … SELECT from StockTable, so a missing serial row
    ''' inserts nothing. Returns -1 only when ExecuteNonQuery reports -1, else 0 after
    ''' CalculateAverageCost.
    ''' </summary>
    Public Function UpdateSrMovementTable(ByRef UpdateInfo As OUTConfirmInfo, ByRef sqlconn As SqlConnection) As Integer
        Dim sqlcmd As New SqlCommand
        Dim dr As SqlDataReader
        Dim dblStockQty, dblSvrStockQty As Double
        Dim rowsAffected As Integer
        Dim intFieldCount As Integer
        Dim sbFilter As System.Text.StringBuilder
        Dim strSQL As New System.Text.StringBuilder()
        Dim strFields As New System.Text.StringBuilder()
        Dim strValues As New System.Text.StringBuilder()

        If (UpdateInfo.DisableSrLog) Then
            Return 0
        End If

        sqlcmd.Connection = sqlconn
        sqlcmd.CommandType = CommandType.Text

        ' When no StockTable row exists, SvrStockQty is 0 rather than an error.
        sqlcmd.CommandText = "SELECT [Quantity] FROM [StockTable] " & _
            "WHERE [SerialNo] = '" & EncodeString(UpdateInfo.strSerialNo) & "' " & _
            "AND [CompanyID] = " & UpdateInfo.intCompanyID & " "
        dr = sqlcmd.ExecuteReader
        dr.Read()
        If dr.HasRows Then
            dblSvrStockQty = dr.GetDouble(0)
        Else
            dblSvrStockQty = 0
        End If
        dr.Close()

        ' Reads the first InventoryMovement row for the item and company across all UOMs; e.g.
        ' Quantity 20 and OtherRefNo 12 give StockQty 240, and no row gives 0.
        sqlcmd.CommandText = "SELECT [Quantity] * [OtherRefNo] FROM [InventoryMovement]  " & _
                             "WHERE [ItemCode] = '" & EncodeString(UpdateInfo.strItemCode) & "' " & _
                             "AND [CompanyID] = " & UpdateInfo.intCompanyID & " "
        dr = sqlcmd.ExecuteReader
        dr.Read()
        If dr.HasRows Then
            dblStockQty = dr.GetDouble(0)
        Else
            dblStockQty = 0
        End If

        dr.Close()

        ' Fields and values are built in two parallel builders; every piece appended to one is
        ' matched by a piece in the other, so the column and value lists stay the same length.
        strFields.Append("INSERT INTO [SrMovementHistory] ")
        strFields.Append("([LastTxnNo], [LastTxnLineNo], [LastTxnStockType], " & _
            "[SerialNo], [ItemCode], [UOM], [Qty], [LocationCode], [LastModified], [SvrStockQty], [StockQty], [CompanyID]")

        ' The SELECT list opens with literals for transaction number, sequence, type and serial,
        ' followed by item, UOM, quantity, location, user, both snapshot quantities and company,
        ' matching the twelve columns named above.
        strValues.Append("SELECT " & UpdateInfo.intTxnNo & ", " & _
            UpdateInfo.intSeqNo & ", " & _
            "'" & EncodeString(UpdateInfo.strTxnType) & "', " & _
            "'" & EncodeString(UpdateInfo.strSerialNo) & "'")
        strValues.Append(", '" & EncodeString(UpdateInfo.strItemCode) & "', " & _
            "'" & EncodeString(UpdateInfo.strItemUOM) & "', ")
        strValues.Append(UpdateInfo.dblRetrieveQty)
        strValues.Append(", '" & EncodeString(UpdateInfo.strLocationCode) & "', '" & _
            EncodeString(UpdateInfo.strUser) & "', ")
        strValues.Append(dblSvrStockQty & ", " & _
            dblStockQty & ", " & _
            UpdateInfo.intCompanyID & " ")
        strValues.Append(" ")

        sbFilter = New System.Text.StringBuilder()
        intFieldCount = 0
        ' Each Placement or Processing row adds one column and value; a String row not named
        ' LocationCode goes to "CustomField" plus FieldName, so FieldName 3 gives CustomField3.
        If Not UpdateInfo.dsAddInfo Is Nothing AndAlso UpdateInfo.dsAddInfo.Tables.Count > 0 Then
            Dim drAddInfo() As DataRow = UpdateInfo.dsAddInfo.Tables(0).Select("StrType IN ('Placement', 'Processing')")

            For Each dr1 As DataRow In drAddInfo
                Select Case dr1("FieldType").ToString()
                    Case "System.String"
                        If (dr1("FieldName").ToString().Trim.Equals("LocationCode") = True) Then
                            strFields.Append(", [LocationCode]")
                            strValues.Append(", '" & EncodeString(dr1("FieldValue").ToString()) & "'")
                            strFields.Append(", [WarehouseCode]")
                            ' The warehouse value is a scalar subquery, so it is NULL when no
                            ' Warehouse row has that code in the company.
                            strValues.Append(", (SELECT TOP 1 [WarehouseCode] FROM [Warehouse] WHERE [WarehouseCode] = '" & _
                                EncodeString(dr1("FieldValue").ToString()) & "' AND [CompanyID] = " & _
                                UpdateInfo.intCompanyID & ")")
                        Else
                            strFields.Append(", CustomField" & dr1("FieldName").ToString())
                            strValues.Append(", '" & EncodeString(dr1("FieldValue").ToString()) & "'")
                        End If
                    Case "System.Int32"
                        strFields.Append(", " & dr1("FieldName").ToString())
                        If dr1("FieldValue").ToString().ToUpper = "TRUE" Then
                            strValues.Append(", 1")
                        Else
                            strValues.Append(", 0")
                        End If

                    Case "System.Double"
                        strFields.Append(", " & dr1("FieldName").ToString())
                        strValues.Append(", " & dr1("FieldValue").ToString() & "")


                    Case "System.DateTime"
                        If IsDate(dr1("FieldValue")) Then
                            strFields.Append(", " & dr1("FieldName").ToString())
                            strValues.Append(", '" & Format(CDate(dr1("FieldValue")), FORMAT_SHORT_DATE) & "'")
                        End If
                End Select

                ' sbFilter collects FieldName <> 'x' terms joined by AND, one per row read; e.g.
                ' rows named 2 and 3 give FieldName <> '2' AND FieldName <> '3'.
                If intFieldCount <> 0 Then
                    sbFilter.Append(" AND ")
                End If
                sbFilter.Append("FieldName <> '" & EncodeString(dr1("FieldName").ToString()) & "'")
                intFieldCount = intFieldCount + 1
            Next

        End If

        'ADD SearchStockInfo
        If Not UpdateInfo.dsAdvancedSearchInfo Is Nothing AndAlso UpdateInfo.dsAdvancedSearchInfo.Tables.Count > 0 Then
            Dim drAddInfo() As DataRow
            Dim strFilter As String = String.Empty

            ' When Placement or Processing fields were added, only AdvancedSearchByLabel rows with
            ' other field names are taken; without them, rows of all three advanced search types
            ' are taken.
            If sbFilter.ToString.Trim <> String.Empty Then
                strFilter = sbFilter.ToString + " AND StrType IN ('AdvancedSearchByLabel')"
            Else
                strFilter = "StrType IN ('AdvancedSearchByLocation', 'AdvancedSearchByEXPDate', 'AdvancedSearchByLabel')"
            End If

            drAddInfo = UpdateInfo.dsAdvancedSearchInfo.Tables(0).Select(strFilter)

            For Each dr1 As DataRow In drAddInfo
                strFields.Append(", CustomField" & dr1("FieldName").ToString())
                strValues.Append(", " + dr1("FieldValue").ToString() + "")
            Next
        Else
            ' Without advanced search info, CustomField2 and CustomField3 are inserted as empty
            ' strings.
            strFields.Append(", [CustomField2], [CustomField3]")
            strValues.Append(", '', ''")
        End If

        strFields.Append(") ")
        ' The FROM clause makes this an INSERT … SELECT over the serial's StockTable row in the
        ' company, giving one history row per matching stock row.
        strValues.Append(" FROM [StockTable] WHERE [CompanyID] = " & UpdateInfo.intCompanyID & _
            " AND [SerialNo] = '" & EncodeString(UpdateInfo.strSerialNo) & "' ")

        strSQL.Append(strFields.ToString & strValues.ToString)

        If strSQL.ToString.Trim() <> String.Empty Then
            sqlcmd.CommandText = strSQL.ToString
            rowsAffected = sqlcmd.ExecuteNonQuery
            If rowsAffected = -1 Then
                Return -1
            End If
        End If

        ' CalculateAverageCost receives the transaction and line numbers, item, UOM, the StockQty
        ' snapshot and the retrieve quantity; its result is not checked.
        Call clsIN.CalculateAverageCost(sqlconn, UpdateInfo.intTxnNo, UpdateInfo.intSeqNo, UpdateInfo.strItemCode, UpdateInfo.strItemUOM, dblStockQty, 0, UpdateInfo.dblRetrieveQty, 0)

        Return 0
    End Function

    ''' <summary>
    ''' Recomputes the location's free capacity in WarehouseStockLimit from the Warehouse
    ''' LocationLength and the occupied stock rows. It then sets or creates the LocationBalQtyLimit
    ''' row for the item, UOM and company, and sends both statements as one batch. Returns 0 without
    ''' changes when the location has no Warehouse row.
    ''' </summary>
    Public Function UpdateLocationBalanceLimitTable(ByRef UpdateInfo As OUTConfirmInfo, _
        ByRef sqlconn As SqlConnection) As Integer
        Dim sqlcmd As New SqlCommand
        Dim dataReader As SqlDataReader
        Dim inLocationMaxQty, intLocationFullQty As Integer
        Dim strSQL As New System.Text.StringBuilder
        Dim rowsAffected As Integer

        sqlcmd.Connection = sqlconn
        sqlcmd.CommandType = CommandType.Text
        ' The Warehouse lookup is by code alone, not by company; the first row's LocationLength is
        ' used.
        sqlcmd.CommandText = "SELECT [LocationLength] FROM [Warehouse] WHERE [WarehouseCode] = '" & EncodeString(UpdateInfo.strLocationCode) & "' "
        dataReader = sqlcmd.ExecuteReader
        dataReader.Read()
        If Not dataReader.HasRows Then
            dataReader.Close()
            Return 0
        End If

        'MAXIMUM LOCATION CAPACITY
        If (dataReader.HasRows AndAlso dataReader.GetString(0).ToUpper = "INFINITY") Then
            inLocationMaxQty = 999999 '' INFINITY MASTER LOCATION
        Else
            inLocationMaxQty = CInt(dataReader.GetString(0))
        End If
        dataReader.Close()


        'CURRENT OCCUPY
        sqlcmd.CommandText = "SELECT SUM(CASE WHEN [Quantity] = 0 OR [STATUS] = 0 " & _
            "THEN 0 ELSE 1 END) FROM [StockTable] " & _
            "WHERE [LocationCode] = '" & EncodeString(UpdateInfo.strLocationCode) & "' "
        dataReader = sqlcmd.ExecuteReader
        dataReader.Read()
        If dataReader.HasRows Then
            intLocationFullQty = dataReader.GetInt32(0)
        Else
            intLocationFullQty = 0
        End If
        dataReader.Close()

        ' Remaining capacity is floored at zero: capacity 10 with 3 occupied stores 7, and
        ' capacity 2 with 3 occupied stores 0.
        If inLocationMaxQty - intLocationFullQty > 0 Then
            inLocationMaxQty = inLocationMaxQty - intLocationFullQty
        Else
            inLocationMaxQty = 0
        End If

        strSQL.Append("UPDATE [WarehouseStockLimit] SET [Capacity] = " & inLocationMaxQty)

        ' Status is set to 1 when no capacity remains, to 0 when nothing is occupied, and left as
        ' it is otherwise.
        If inLocationMaxQty = 0 Then
            strSQL.Append(" , [Status] = 1 WHERE [WarehouseCode] = '" & EncodeString(UpdateInfo.strLocationCode) & "' ")
        ElseIf intLocationFullQty = 0 Then
            strSQL.Append(" , [Status] = 0 WHERE [WarehouseCode] = '" & EncodeString(UpdateInfo.strLocationCode) & "' ")
        Else
            strSQL.Append(" WHERE [WarehouseCode] = '" & EncodeString(UpdateInfo.strLocationCode) & "' ")
        End If

        'CURRENT BALANCEQTY
        sqlcmd.CommandText = "SELECT [LimitID], [BalanceQty] FROM [LocationBalQtyLimit] WHERE [ItemCode] = '" & EncodeString(UpdateInfo.strItemCode) & _
            "' AND [ItemUOM] = '" & EncodeString(UpdateInfo.strItemUOM) & _
            "' AND [CompanyID] = " & UpdateInfo.intCompanyID & " "
        dataReader = sqlcmd.ExecuteReader
        dataReader.Read()
        ' An existing limit row has BalanceQty set to this posting's retrieve quantity; otherwise
        ' a row is inserted with that quantity. Either statement is appended after the
        ' WarehouseStockLimit update in the same text.
        If dataReader.HasRows Then
            strSQL.Append(" UPDATE [LocationBalQtyLimit] SET [BalanceQty] = " & UpdateInfo.dblRetrieveQty & " WHERE ")
            strSQL.Append("[ItemCode] = '" & EncodeString(UpdateInfo.strItemCode) & _
                "' AND [ItemUOM] = '" & EncodeString(UpdateInfo.strItemUOM) & _
                "' AND [CompanyID] = " & UpdateInfo.intCompanyID & " ")
        Else
            strSQL.Append(" INSERT INTO [LocationBalQtyLimit] ( [ItemCode], [ItemUOM], [BalanceQty], [CompanyID] ) VALUES (")
            strSQL.Append("'" & EncodeString(UpdateInfo.strItemCode) & "', " & _
                "'" & EncodeString(UpdateInfo.strItemUOM) & "', " & _
                UpdateInfo.dblRetrieveQty & ", " & _
                UpdateInfo.intCompanyID & ")")
        End If
        dataReader.Close()

        If strSQL.ToString.Trim() <> String.Empty Then
            sqlcmd.CommandText = strSQL.ToString
            rowsAffected = sqlcmd.ExecuteNonQuery
            ' ExecuteNonQuery returns the rows affected summed over the batch, so only -1 is
            ' treated as failure and any count, including 0, as success.
            If rowsAffected = -1 Then
                Return -1
            End If
        Else
            Return 0
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Applies the retrieve and reserve quantities to the InventoryMovement row for item, UOM and
    ''' company, setting QuantityOut and ReserveQtyOut to this posting's amounts rather than adding
    ''' to them. Returns -2 when no row exists, -1 when ExecuteNonQuery reports -1, else 0.
    ''' </summary>
    Public Function UpdateInventoryDetailTable(ByRef UpdateInfo As OUTConfirmInfo, _
        ByRef sqlconn As SqlConnection) As Integer
        Dim sqlcmd As New SqlCommand
        Dim dataReader As SqlDataReader
        Dim intQuantity, intAfterTxnQty, intReserveQty As Double
        Dim strSQL As New System.Text.StringBuilder
        Dim rowsAffected As Integer

        sqlcmd.Connection = sqlconn
        sqlcmd.CommandType = CommandType.Text
        sqlcmd.CommandText = "SELECT [Quantity], [ReserveQty] FROM [InventoryMovement] WHERE [ItemCode] = '" & EncodeString(UpdateInfo.strItemCode) & _
            "' AND [UOM] = '" & EncodeString(UpdateInfo.strItemUOM) & _
            "' AND [CompanyID] = " & UpdateInfo.intCompanyID & " "
        dataReader = sqlcmd.ExecuteReader
        dataReader.Read()
        If dataReader.HasRows Then
            intQuantity = dataReader.GetDouble(0)
            intReserveQty = dataReader.GetDouble(1)
            ' The new quantity is Quantity − retrieve − (stored ReserveQty −
            ' UpdateInfo.dblReserveQty), floored at zero; 100, 10, 5 and 2 give 100 − 10 − 3 = 87.
            intAfterTxnQty = intQuantity - UpdateInfo.dblRetrieveQty - (intReserveQty - UpdateInfo.dblReserveQty)

            If intAfterTxnQty < 0 Then intAfterTxnQty = 0

            '' TO AVOID QTY LIKE INTEGER PARTS WITH A TON OF DECIMAL
            strSQL.Append("UPDATE [InventoryMovement] SET [QuantityOut] = " & UpdateInfo.dblRetrieveQty & _
                ",[ReserveQtyOut] = " & UpdateInfo.dblReserveQty & _
                ", [Quantity] = " & Math.Round(intAfterTxnQty, UpdateInfo.intAllowedDecimal) & " ")
            ' The WHERE matches the same item, UOM and company as the read, so the updated row is
            ' the one the calculation used.
            strSQL.Append(" WHERE [ItemCode] = '" & EncodeString(UpdateInfo.strItemCode) & _
                "' AND [UOM] = '" & EncodeString(UpdateInfo.strItemUOM) & _
                "' AND [CompanyID] = " & UpdateInfo.intCompanyID & "")
        Else
            ' A missing movement row returns -2, which InsertOUTTransaction reports as status -6.
            dataReader.Close()
            Return -2
        End If
        dataReader.Close()

        If strSQL.ToString.Trim <> String.Empty Then
            sqlcmd.CommandText = strSQL.ToString
            rowsAffected = sqlcmd.ExecuteNonQuery
            If rowsAffected = -1 Then
                Return -1
            End If
        Else
            Return 0
        End If

        Return 0
    End Function

    ''' <summary>
    ''' For each Inventory row of the item, UOM and company, reads the matching InventoryMovement
    ''' row and writes FullStock, ReserveStock and Stock. Returns -2 when a movement row is missing,
    ''' -1 when ExecuteNonQuery reports -1, else 0; with no Inventory rows nothing is written and 0
    ''' is returned. InsertOUTTransaction runs it after UpdateInventoryDetailTable.
    ''' </summary>
    Public Function UpdateInventoryTable(ByRef UpdateInfo As OUTConfirmInfo, ByRef sqlconn As SqlConnection) As Integer
        Dim sqlcmd As New SqlCommand
        Dim dataReader As SqlDataReader
        Dim intQuantity, intReserveQty, intAfterTxnQty As Double
        Dim strSQL As New System.Text.StringBuilder
        Dim rowsAffected As Integer
        Dim drInventory As DataRow
        Dim DA As New SqlDataAdapter
        Dim DS As New DataSet

        sqlcmd.Connection = sqlconn
        sqlcmd.CommandType = CommandType.Text
        sqlcmd.CommandText = "SELECT * FROM [Inventory] WHERE [CompanyID] = " & UpdateInfo.intCompanyID & " AND [ItemCode] = '" & EncodeString(UpdateInfo.strItemCode) & "' AND [UOM] = '" & EncodeString(UpdateInfo.strItemUOM) & "' "
        DA.SelectCommand = sqlcmd
        ' The adapter fills a DataSet first, so no reader is open when the loop below opens its
        ' own readers on the same command.
        DA.Fill(DS, "Inventory")

        If DS.Tables.Count > 0 AndAlso DS.Tables(0).Rows.Count > 0 Then
            For Each drInventory In DS.Tables(0).Rows
                sqlcmd.CommandText = "SELECT * FROM [InventoryMovement] WHERE [ItemCode] = '" & EncodeString(UpdateInfo.strItemCode) & _
                                        "' AND [UOM] = '" & EncodeString(drInventory("UOM").ToString()) & _
                                        "' AND [CompanyID] = " & UpdateInfo.intCompanyID & ""
                dataReader = sqlcmd.ExecuteReader
                dataReader.Read()
                If dataReader.HasRows Then
                    ' The movement row's first two columns are read by position from SELECT *, so
                    ' this depends on that table's column order; FullStock is the first column
                    ' less retrieve × the Inventory row's Ratio, e.g. 50 − 2 × 12 = 26.
                    intQuantity = dataReader.GetDouble(0) - (UpdateInfo.dblRetrieveQty * CDbl(drInventory("Ratio")))
                    intReserveQty = dataReader.GetDouble(1)

                    ' Stock is FullStock less reserve and is not floored: 26 with 6 reserved gives
                    ' 20, and with 30 reserved gives -4.
                    If intQuantity - intReserveQty > 0 Then
                        intAfterTxnQty = intQuantity - intReserveQty
                    Else
                        intAfterTxnQty = intQuantity - intReserveQty
                    End If

                    strSQL.Append("UPDATE [Inventory] SET [FullStock] = " & Math.Round(intQuantity, UpdateInfo.intAllowedDecimal) & _
                        ", [ReserveStock] = " & Math.Round(intReserveQty, UpdateInfo.intAllowedDecimal) & _
                        ", [Stock] = " & Math.Round(intAfterTxnQty, UpdateInfo.intAllowedDecimal) & "")
                    strSQL.Append(" WHERE [ItemCode] = '" & EncodeString(drInventory("ItemCode").ToString()) & _
                        "' AND [UOM] = '" & EncodeString(drInventory("UOM").ToString()) & _
                        "' AND [CompanyID] = " & UpdateInfo.intCompanyID & "")

                Else
                    ' The reader is closed before returning, so the connection is not left holding
                    ' an open reader.
                    dataReader.Close()
                    Return -2
                End If
                dataReader.Close()
            Next
        End If

        DS.Dispose()
        DA.Dispose()

        If strSQL.ToString.Trim() <> String.Empty Then
            sqlcmd.CommandText = strSQL.ToString
            rowsAffected = sqlcmd.ExecuteNonQuery
            If rowsAffected = -1 Then
                Return -1
            End If
        Else
            Return 0
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Acts only for a company whose Depot.IsCustomer is true. It takes the first Customer row of
    ''' dsAddInfo and, when no Customer with that code exists in the company, inserts one using the
    ''' code as the name as well and runs the Depot update in the same batch. Every other case
    ''' returns 0 without writing.
    ''' </summary>
    Public Function UpdateCustomerTable(ByRef UpdateInfo As OUTConfirmInfo, ByRef sqlconn As SqlConnection) As Integer
        Dim sqlcmd As New SqlCommand
        Dim dataReader As SqlDataReader
        Dim strSQL As New System.Text.StringBuilder()
        Dim rowsAffected As Integer
        Dim drCustomer() As DataRow

        sqlcmd.Connection = sqlconn
        sqlcmd.CommandType = CommandType.Text
        sqlcmd.CommandText = "SELECT IsCustomer FROM [Depot] WHERE [companyID] =" & UpdateInfo.intCompanyID & ""
        dataReader = sqlcmd.ExecuteReader
        dataReader.Read()

        ' A missing Depot row or a NULL IsCustomer is treated as false.
        If dataReader.HasRows AndAlso Not dataReader.IsDBNull(0) AndAlso dataReader.GetBoolean(0) = True Then
            dataReader.Close()

            If UpdateInfo.dsAddInfo.Tables.Count > 0 AndAlso UpdateInfo.dsAddInfo.Tables(0).Rows.Count > 0 Then
                drCustomer = UpdateInfo.dsAddInfo.Tables(0).Select("StrType IN ('Customer')")

                If drCustomer.Length > 0 Then
                    sqlcmd.CommandText = "SELECT * FROM [Customer] WHERE [CompanyID] = " & _
                        UpdateInfo.intCompanyID & _
                        " AND CustomerCode = '" & EncodeString(drCustomer(0)("FieldValue").ToString()) & "'"

                    dataReader = sqlcmd.ExecuteReader
                    dataReader.Read()

                    If Not dataReader.HasRows Then
                        strSQL.Append("INSERT INTO [Customer] ([CustomerCode] ,[CustomerName], [CompanyID] ) ")
                        strSQL.Append(" VALUES ( '" & EncodeString(drCustomer(0)("FieldValue").ToString()) & "', " & _
                            "'" & EncodeString(drCustomer(0)("FieldValue").ToString()) & "', " & _
                            UpdateInfo.intCompanyID & ")")
                        strSQL.Append(" UPDATE [Depot] ")
                        strSQL.Append("SET CustomerCode = " & UpdateInfo.intCompanyID & _
                            " WHERE CustomerCode = '" & EncodeString(drCustomer(0)("FieldValue").ToString()) & _
                            "' AND [CompanyID] = " & UpdateInfo.intCompanyID & " ")
                    End If
                    dataReader.Close()
                End If
            End If

        Else
            dataReader.Close()
            Return 0
        End If

        If strSQL.ToString.Trim() <> String.Empty Then
            sqlcmd.CommandText = strSQL.ToString
            rowsAffected = sqlcmd.ExecuteNonQuery
            If rowsAffected = -1 Then
                Return -1
            End If
        Else
            Return 0
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Uses Dbset.DBConnection as it is, without OpenDB, so the caller must open it first; the
    ''' posting functions execute commands on it directly.
    ''' </summary>
    Public Function InsertOUTTransaction(ByRef OUTConfirmInfo As OUTConfirmInfo, ByRef Dbset As DBsetting) As OUTConfirmResult
        Return InsertOUTTransaction(OUTConfirmInfo, Dbset.DBConnection)
    End Function

    ''' <summary>
    ''' Posts every row of the StockOutDetail table in dsRetrieveList, refilling the shared
    ''' OUTConfirmInfo per row and calling the update steps in a fixed order. The first failing step
    ''' stops the loop with its code (-3 to -11), and rows before it have already been written. On
    ''' full success intRet is 0 and dtResult is a copy of the table with each row's Status set to
    ''' 0. Without a StockOutDetail table no row is processed and the result keeps its initial
    ''' values.
    ''' </summary>
    Public Function InsertOUTTransaction(ByRef OUTConfirmInfo As OUTConfirmInfo, ByRef sqlconn As SqlConnection) As OUTConfirmResult
        Dim OUTConfirmResult As New OUTConfirmResult
        Dim sqlcmd As SqlCommand
        Dim intTxnNo, intSeqNo As Integer

        'LOCATION OR SERIALNO IS NOTHING
        If (OUTConfirmInfo Is Nothing) Then
            OUTConfirmResult.intRet = -1
            OUTConfirmResult.strMsg = "The confirm data list is nothing !"
            Return OUTConfirmResult
        End If

        'STOCK OUT DETAILS LIST IS NOTHING
        If Not OUTConfirmInfo.dsRetrieveList Is Nothing AndAlso OUTConfirmInfo.dsRetrieveList.Tables.Contains("StockOutDetail") Then
            sqlcmd = New SqlCommand
            sqlcmd.Connection = sqlconn
            sqlcmd.CommandType = CommandType.Text

            ' The Status column is added to the caller's own table; adding it a second time
            ' throws, so the same DataSet can be posted only once.
            OUTConfirmInfo.dsRetrieveList.Tables("StockOutDetail").Columns.Add("Status")

            For Each _drRetrieveList As DataRow In OUTConfirmInfo.dsRetrieveList.Tables("StockOutDetail").Rows
                ' Each row draws its own StockOutTxnNo and StockOutDetailSeqNo for the company, so
                ' every line is posted under a separate transaction number.
                intTxnNo = CInt(Common.GetSeqByName(sqlconn, "StockOutTxnNo", OUTConfirmInfo.intCompanyID, Nothing))
                intSeqNo = CInt(Common.GetSeqByName(sqlconn, "StockOutDetailSeqNo", OUTConfirmInfo.intCompanyID, Nothing))

                OUTConfirmInfo.intSeqNo = intSeqNo
                OUTConfirmInfo.intTxnNo = intTxnNo

                ' A blank serial stops the loop with -3 and, unlike the later failures, leaves
                ' dtResult and the row's Status unset.
                If _drRetrieveList("SerialNo").ToString.Trim() <> String.Empty Then
                    OUTConfirmInfo.strSerialNo = _drRetrieveList("SerialNo").ToString
                Else
                    OUTConfirmResult.intRet = -3
                    OUTConfirmResult.strMsg = "The serial no is nothing !"
                    Return OUTConfirmResult
                End If

                ' A blank location, item or UOM leaves the value from the previous row, or from
                ' the caller, in OUTConfirmInfo, since that object is shared across rows.
                If _drRetrieveList("LocationCode").ToString.Trim() <> String.Empty Then
                    OUTConfirmInfo.strLocationCode = _drRetrieveList("LocationCode").ToString
                End If

                If _drRetrieveList("ItemCode").ToString.Trim() <> String.Empty Then
                    OUTConfirmInfo.strItemCode = _drRetrieveList("ItemCode").ToString
                End If

                If _drRetrieveList("ItemUOM").ToString.Trim() <> String.Empty Then
                    OUTConfirmInfo.strItemUOM = _drRetrieveList("ItemUOM").ToString
                    OUTConfirmInfo.strOUTItemUOM = _drRetrieveList("SelectedUOM").ToString
                End If

                'UOM DOES NOT MATCH WITH OUT ITEM UOM
                If _drRetrieveList("ItemUOM").ToString.Trim().ToUpper() <> _drRetrieveList("SelectedUOM").ToString.ToUpper() Then
                    Dim _strSourceUOM As String = _drRetrieveList("ItemUOM").ToString()
                    Dim _strDestUOM As String = _drRetrieveList("SelectedUOM").ToString()
                    Dim _dblUOMRatio As Double = Common.GetItemUOMRatio(sqlconn, OUTConfirmInfo.strItemCode, _
                        _strSourceUOM, _strDestUOM, OUTConfirmInfo.intCompanyID, False)

                    ' A non-numeric RetrieveQty keeps the previous quantity in OUTConfirmInfo.
                    If IsNumeric(_drRetrieveList("RetrieveQty")) Then
                        OUTConfirmInfo.dblRetrieveQty = CDbl(_drRetrieveList("RetrieveQty")) / _dblUOMRatio
                    End If

                    OUTConfirmInfo.strOUTItemUOM = _drRetrieveList("SelectedUOM").ToString()

                ElseIf IsNumeric(_drRetrieveList("RetrieveQty")) Then
                    OUTConfirmInfo.dblRetrieveQty = CDbl(_drRetrieveList("RetrieveQty"))
                End If

                'VALIDATION OF SERIALNO
                If (ValidateSerialNo(OUTConfirmInfo, sqlconn) < 0) Then
                    _drRetrieveList("Status") = -4
                    OUTConfirmResult.dtResult = OUTConfirmInfo.dsRetrieveList.Tables("StockOutDetail").Copy

                    OUTConfirmResult.intRet = -4
                    OUTConfirmResult.strMsg = "Out transaction has been updated by other user. Please try again"
                    Return OUTConfirmResult
                End If

                'UPDATE STOCK TABLE
                If (UpdateStockTable(OUTConfirmInfo, sqlconn) < 0) Then
                    _drRetrieveList("Status") = -5
                    OUTConfirmResult.dtResult = OUTConfirmInfo.dsRetrieveList.Tables("StockOutDetail").Copy

                    OUTConfirmResult.intRet = -5
                    OUTConfirmResult.strMsg = "Failed to update stock table!"
                    Return OUTConfirmResult
                End If

                'UPDATE INVENTORYDETAIL
                If (UpdateInventoryDetailTable(OUTConfirmInfo, sqlconn) < 0) Then
                    _drRetrieveList("Status") = -6
                    OUTConfirmResult.dtResult = OUTConfirmInfo.dsRetrieveList.Tables("StockOutDetail").Copy

                    OUTConfirmResult.intRet = -6
                    OUTConfirmResult.strMsg = "Failed to update inventory detail table!"
                    Return OUTConfirmResult
                End If

                'UPDATE INVENTORY TABLE
                If (UpdateInventoryTable(OUTConfirmInfo, sqlconn) < 0) Then
                    _drRetrieveList("Status") = -7
                    OUTConfirmResult.dtResult = OUTConfirmInfo.dsRetrieveList.Tables("StockOutDetail").Copy

                    OUTConfirmResult.intRet = -7
                    OUTConfirmResult.strMsg = "Failed to update inventory  table!"
                    Return OUTConfirmResult
                End If

                If (UpdateSrMovementTable(OUTConfirmInfo, sqlconn) < 0) Then
                    _drRetrieveList("Status") = -8
                    OUTConfirmResult.dtResult = OUTConfirmInfo.dsRetrieveList.Tables("StockOutDetail").Copy

                    OUTConfirmResult.intRet = -8
                    OUTConfirmResult.strMsg = "Failed to update Sr Movement table!"
                    Return OUTConfirmResult
                End If

                If (UpdateLocationBalanceLimitTable(OUTConfirmInfo, sqlconn) < 0) Then
                    _drRetrieveList("Status") = -9
                    OUTConfirmResult.dtResult = OUTConfirmInfo.dsRetrieveList.Tables("StockOutDetail").Copy

                    OUTConfirmResult.intRet = -9
                    OUTConfirmResult.strMsg = "Failed to update location balance limit table!"
                    Return OUTConfirmResult
                End If

                If (UpdateCustomerTable(OUTConfirmInfo, sqlconn) < 0) Then
                    _drRetrieveList("Status") = -10
                    OUTConfirmResult.dtResult = OUTConfirmInfo.dsRetrieveList.Tables("StockOutDetail").Copy

                    OUTConfirmResult.intRet = -10
                    OUTConfirmResult.strMsg = "Failed to update Depot table!"
                    Return OUTConfirmResult
                End If
                '' RECALCULATE BALANCE SERIAL NO
                Dim _clsLocation As New clsLocation

                ' The location's serial numbers are recalculated after each row; a failure returns
                ' -11 without marking Status or copying the table.
                If (_clsLocation.RecalculateBalSerialNo(sqlconn, OUTConfirmInfo.strLocationCode, False) = False) Then
                    OUTConfirmResult.intRet = -11
                    OUTConfirmResult.strMsg = "Failed to update location serialno!"
                    Return OUTConfirmResult
                Else
                    _drRetrieveList("Status") = 0
                End If

            Next _drRetrieveList

            ' The final copy carries Status 0 for every row.
            OUTConfirmResult.dtResult = OUTConfirmInfo.dsRetrieveList.Tables("StockOutDetail").Copy
            OUTConfirmResult.intRet = 0
            OUTConfirmResult.strMsg = "Stock out confirm complete !"
        End If

        Return OUTConfirmResult
    End Function

#Region "Members the searches and postings use"
    ''' <summary>Text for a quoted SQL value: each ' doubled.</summary>
    Private Shared Function EncodeString(ByVal value As String) As String
        ' Delegates to FixQuote; most callers place the result between single quotes in SQL text.
        Return FixQuote(value)
    End Function

    ''' <summary>Date format of the dates written into the SQL text and parameters.</summary>
    Private Const FORMAT_SHORT_DATE As String = "yyyy-MM-dd"

    ''' <summary>Size of the text parameters.</summary>
    Private Const NVARCHAR_SIZE As Integer = 255

    ''' <summary>The company (depot) whose stock is searched: the logged-in company.</summary>
    Private Shared ReadOnly Property depotCode As Integer
        Get
            ' Read on each access, so statements built after g_CompanyID changes use the new
            ' value.
            Return g_CompanyID
        End Get
    End Property
#End Region

End Class

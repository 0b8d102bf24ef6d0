' Imports a table of stock-in rows and posts them to the inventory tables one row at a time. Each
' row is first checked against the location, item, unit and quantity rules.
' ImportInventoryUsingExcelFile checks the DataSet layout and opens a text log for the run. For
' each row it runs ValidateLoc on a fresh clsIN and passes the filled SearchResult to
' InsertINTransaction. InsertINTransaction runs a fixed chain of table updates for each location
' row and each required serial, then returns a status code. The global connection is opened before
' the row loop and closed after it, and the license transaction count grows with each posted row
' and is saved at the end.
Option Explicit On
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text

Partial Public Class clsIN

#Region "IN Transanction"
    ''' <summary>
    ''' This function perform import IN Txns
    ''' </summary>
    ''' <param name="dbset"></param>
    ''' <param name="ds"></param>
    ''' <param name="Msg"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ImportInventoryUsingExcelFile(ByRef dbset As DBsetting, ByVal ds As DataSet, ByRef Msg As String) As Integer

        ' Negative codes -1 to -5 report layout problems before any file or database work starts:
        ' no DataSet, no tables, no table named IN, no columns, or a missing required column.
        If ds Is Nothing Then
            Return -1 'No DataSet 
        Else
            If ds.Tables.Count = 0 Then
                Return -2 'Empty DataSet
            Else
                If Not ds.Tables.Contains("IN") Then
                    Return -3 'Table Name should be "IN" for
                Else
                    If ds.Tables("IN").Columns.Count = 0 Then
                        Return -4 'No command in the Table
                    Else
                        '## 20090425 check Fixed Column Name
                        Dim SaveColumnList As ArrayList = New ArrayList
                        With SaveColumnList
                            .AddRange({"LocationCode", "ItemCode", "ItemUOM", "Quantity"})
                        End With

                        ' All four columns are read by name in the row loop below, so a missing
                        ' one returns -5 here instead of failing partway through the import.
                        For Each sFldName As String In SaveColumnList
                            If Not ds.Tables("IN").Columns.Contains(sFldName) Then
                                Return -5 'Table Must contains : "LocationCode", "ItemCode", "ItemUOM", "Quantity"
                            End If
                        Next

                        '## End Check Column Name
                    End If
                End If
            End If

        End If

        '## 20080716 - Add Checking Delete FilePath 
        'Delete filepath
        Dim swDFP As StreamWriter = Nothing
        Try
            ' The log file is named from the current time's binary form under g_DelFilePath, and
            ' each row outcome, rejected or posted, becomes one line in it. An access or IO
            ' problem when creating it is returned as -6 or -7 instead of raising.
            If Not My.Computer.FileSystem.FileExists(g_DelFilePath & "\IN_" & Now.ToBinary & ".txt") Then
                swDFP = New StreamWriter(g_DelFilePath & "\IN_" & Now.ToBinary & ".txt")
            End If
        Catch err As UnauthorizedAccessException
            Return -6 'Invalid Delete FilePath
        Catch ex As IO.IOException
            Return -7 'Invalid Delete FilePath
        End Try

        '## 20081003 - Check Txn Limit
        Dim iTxnLimitBalance As Integer = 0
        ' iTxnLimitBalance is how many rows may still be posted; it is decremented only after a
        ' successful insert and checked at the top of each row.
        If g_clsLicense.IsTransactionLimit Then
            iTxnLimitBalance = g_clsLicense.GetTxnLimitBalance
        End If

        Dim dsSearchResult As DataSet = Nothing

        ' dsSelect holds one ItemCode row for the row being posted; it is cleared and refilled
        ' each time, and a copy goes into the SearchResult, so ValidateLoc sees only the current
        ' item.
        Dim dsSelect As New DataSet
        dsSelect.Tables.Add("ld") '## 20091115
        dsSelect.Tables("ld").Columns.Add("ItemCode")

        ' One connection open covers the whole loop; CloseDB follows the loop.
        g_dbop.OpenDB()

        For Each oRow As DataRow In ds.Tables("IN").Rows

            ' Rows marked deleted in the DataSet are skipped entirely and do not count against the
            ' limit.
            If oRow.RowState <> DataRowState.Deleted Then
                '## 20081003 - Check Txn Limit
                If g_bIsTransactionLimit AndAlso iTxnLimitBalance = 0 Then
                    ' Example: with a balance of 2, two rows post, and the next non-deleted row
                    ' sets Msg and returns 0 without being posted; rows rejected by validation do
                    ' not reduce the balance.
                    Msg = "Your Transaction Limit " & CStr(g_clsLicense.TxnLimit) & " for EStockCard Reader Has Been Exceeded. Transaction Imported Stop!"
                    Return 0
                End If
                '## End 20081003 - Check Txn Limit

                '## 20090219
                If Not Common.IsValidLocationCode(g_dbop, oRow("LocationCode").ToString, False) Then
                    ' Checks run in the order location, item, unit, quantity, and only the first
                    ' failure is logged for a row, as a line of the form
                    ' .LocationCode:x,ItemCode:y,ItemUOM:z,Quantity:q,reason; the row is then
                    ' skipped.
                    swDFP.WriteLine("." & "LocationCode:" & oRow("LocationCode").ToString & "," & "ItemCode:" & oRow("ItemCode").ToString & "," & "ItemUOM:" & oRow("ItemUOM").ToString & "," & "Quantity:" & oRow("Quantity").ToString & "," & "Invalid LocationCode")
                ElseIf Not Common.IsValidItemCode(g_dbop, oRow("ItemCode").ToString, g_strCompanyID, False) Then
                    swDFP.WriteLine("." & "LocationCode:" & oRow("LocationCode").ToString & "," & "ItemCode:" & oRow("ItemCode").ToString & "," & "ItemUOM:" & oRow("ItemUOM").ToString & "," & "Quantity:" & oRow("Quantity").ToString & "," & "Invalid ItemCode")
                ElseIf Not Common.IsValidUOM(g_dbop, oRow("ItemUOM").ToString, g_strCompanyID, False) Then
                    swDFP.WriteLine("." & "LocationCode:" & oRow("LocationCode").ToString & "," & "ItemCode:" & oRow("ItemCode").ToString & "," & "ItemUOM:" & oRow("ItemUOM").ToString & "," & "Quantity:" & oRow("Quantity").ToString & "," & "Invalid ItemUOM")
                    '## 20090114 Check Negative Stock
                ElseIf Common.GetDouble(oRow("Quantity")) < 0 Then
                    ' Only a negative quantity is rejected here; zero goes on to posting.
                    swDFP.WriteLine("." & "LocationCode:" & oRow("LocationCode").ToString & "," & "ItemCode:" & oRow("ItemCode").ToString & "," & "ItemUOM:" & oRow("ItemUOM").ToString & "," & "Quantity:" & oRow("Quantity").ToString & "," & "Invalid ItemQty")
                Else
                    Dim dsItemInfo As DataSet
                    Dim objSelect As SqlDataAdapter
                    Dim cmdNew As SqlCommand
                    Dim AllItem As StringBuilder

                    '1. Validate Item Code, UOM
                    dsItemInfo = Common.LookupINField(dbset.DBConnection, g_strCompanyID, False, False, False)

                    ' dsItemInfo from LookupINField is passed as OptionInfo to
                    ' InsertINTransaction, where its first table supplies the serial number used
                    ' for the posting.
                    dsSearchResult = New DataSet
                    objSelect = New SqlDataAdapter
                    cmdNew = New SqlCommand
                    AllItem = New StringBuilder
                    dsSelect.Tables(0).Rows.Clear() '## 20091115

                    Dim r1 As DataRow = dsSelect.Tables("ld").NewRow '## 20091115
                    r1.Item("ItemCode") = oRow("ItemCode").ToString
                    dsSelect.Tables("ld").Rows.Add(r1)

                    Dim SearchResult As New SearchResult '## 20090219
                    SearchResult.UserID = g_clsLogin.UserID
                    SearchResult.ReturnDataSet = dsSelect.Copy '## 20091120
                    SearchResult.ReturnStatusCode = 0

                    Dim SearchCriteria As New SearchParams
                    SearchCriteria.ItemCode = oRow("ItemCode").ToString
                    SearchCriteria.ItemUOM = oRow("ItemUOM").ToString
                    SearchCriteria.CompanyID = g_strCompanyID
                    ' One location and one serial are requested, so InsertINTransaction's inner
                    ' loop runs once for each location row ValidateLoc returns.
                    SearchCriteria.LocationRequired = 1
                    SearchCriteria.SerialNoRequired = 1
                    SearchCriteria.StoreQty = Common.GetDouble(oRow("Quantity"))

                    Dim objINConfirmResult As New INConfirmResult
                    ' A new clsIN instance does both the location lookup and the posting for this
                    ' row.
                    Dim objclsIN As New clsIN

                    '## 20090219 Check Duplicate Transaction
                    objclsIN.ValidateLoc(SearchResult, dbset, SearchCriteria, False)
                    If Not SearchResult Is Nothing Then
                        ' ValidateLoc is relied on to fill an ItemBalQty table; any row in it with
                        ' a negative BalQuantity blocks posting of this import row.
                        If SearchResult.ReturnDataSet.Tables("ItemBalQty").Rows.Count > 0 Then
                            Dim dr1 As DataRow()
                            dr1 = SearchResult.ReturnDataSet.Tables("ItemBalQty").Select("BalQuantity<0")
                            If dr1.Length > 0 Then
                                Dim strItemCode As String = String.Empty
                                For Each r2 As DataRow In dr1
                                    If strItemCode.Trim = String.Empty Then
                                        ' Example: negative rows for locations A1 and B2 of item X
                                        ' build A1|X|,B2|X|, which is put in front of the resource
                                        ' message, stored in Msg and logged before moving to the
                                        ' next row. Msg keeps the last such text after the loop.
                                        strItemCode = strItemCode + r2("LocationCode").ToString + "|" + r2("ItemCode").ToString + "|"
                                    Else
                                        strItemCode = strItemCode + "," + r2("LocationCode").ToString + "|" + r2("ItemCode").ToString + "|"
                                    End If
                                    r2 = Nothing
                                Next

                                If strItemCode.Trim <> String.Empty Then
                                    Msg = strItemCode & My.Resources.Msg_IN_SEARCH_AGAIN
                                    swDFP.WriteLine("." & "LocationCode:" & oRow("LocationCode").ToString & "," & "ItemCode:" & oRow("ItemCode").ToString & "," & "ItemUOM:" & oRow("ItemUOM").ToString & "," & "Quantity:" & oRow("Quantity").ToString & "," & Msg)
                                    Continue For
                                End If
                            End If
                        End If
                    End If

                    ' A negative intRet stops the whole import and is returned to the caller
                    ' unchanged (-2 to -11); rows posted before it stay posted.
                    objINConfirmResult = objclsIN.InsertINTransaction(SearchCriteria, SearchResult, dsItemInfo, dbset)

                    If objINConfirmResult.intRet < 0 Then
                        swDFP.WriteLine("This Item has some Problems:" & CStr(objINConfirmResult.intRet))
                        Return objINConfirmResult.intRet
                    End If

                    Dim strResult As String = String.Empty
                    ' The first result row's PrintSerialNo, trimmed, ends the success log line; a
                    ' blank value leaves the line ending in a comma.
                    If Common.GetString(objINConfirmResult.dtResult.Rows(0).Item("PrintSerialNo")).Trim <> String.Empty Then
                        strResult = Common.GetString(objINConfirmResult.dtResult.Rows(0).Item("PrintSerialNo")).Trim
                    End If
                    swDFP.WriteLine("." & "LocationCode:" & oRow("LocationCode").ToString & "," & "ItemCode:" & oRow("ItemCode").ToString & "," & "ItemUOM:" & oRow("ItemUOM").ToString & "," & "Quantity:" & oRow("Quantity").ToString & "," & strResult)
                    ' Each posted row adds one to the license transaction count, which
                    ' g_clsLicense.Save stores after the loop.
                    g_clsLicense.SetTransactionCount(1)

                    iTxnLimitBalance -= 1
                End If  'Brackets to Validate data exists in Item Master
            End If
        Next

        ' Closing the writer flushes the buffered log lines to the file.
        swDFP.Close()

        '## 20080919 Add Close Connection
        g_dbop.CloseDB()

        '## 20081002 - License
        g_clsLicense.Save()

        Return 0
    End Function

    '------------------------------------------------------
    Public Function InsertINTransaction(ByVal SearchCriteria As SearchParams, ByRef result As SearchResult, ByRef OptionInfo As DataSet _
                                 , ByRef Dbset As DBsetting) As INConfirmResult
        'Start a back with small object to avoid deadlock caused by concurrency.

        'Declare New Table
        Dim INConfirm As New INConfirmResult
        'Declare Command Function
        Dim sqlCmd As New SqlCommand

        ' Returns an INConfirmResult whose intRet is 0 and whose dtResult gains one
        ' SerialNo/LocationCode row per posting. On failure, intRet is negative and strMsg names
        ' the first failing step. Every statement runs on Dbset's connection.
        sqlCmd.CommandType = CommandType.Text
        sqlCmd.Connection = Dbset.DBConnection

        'Tranfer Data
        Dim i As Integer = 0

        ' The outer loop walks the SearchResults rows, one per target location, and the inner loop
        ' repeats the posting SerialNoRequired times. Example: 2 location rows with
        ' SerialNoRequired 1 give two postings and two dtResult rows; SerialNoRequired 0 or less
        ' posts nothing and still returns 0.
        Do While i <= (result.ReturnDataSet.Tables("SearchResults").Rows.Count - 1)
            Dim intSerialNo As Integer = 0

            Do While intSerialNo <= SearchCriteria.SerialNoRequired - 1
                ' To Insert data from stagging table into the INConfirm Table
                '############################################
                'Get Sequence No
                Dim intTxnNo As Integer = Common.GetSeqByName(Dbset.DBConnection, "TXN", SearchCriteria.CompanyID, Nothing)

                ' The serial defaults to N unless the first table of OptionInfo has a row with a
                ' non-empty SerialNo, in which case the first such value is used. Each posting
                ' also draws a fresh TXN number from the named sequence.
                Dim strSerialNo As String = "N" ' Default value

                If OptionInfo.Tables.Count > 0 AndAlso OptionInfo.Tables(0).Rows.Count > 0 Then
                    Dim drNewINSerialNo As DataRow()
                    drNewINSerialNo = OptionInfo.Tables(0).Select("SerialNo<>''")
                    If drNewINSerialNo.Length > 0 Then
                        strSerialNo = drNewINSerialNo(0).Item("SerialNo").ToString
                    End If
                End If

                ' The INV sequence value becomes intSeqNo, the sequence number carried by every
                ' update step of this posting.
                Dim lngSeqNo As Long = Common.GetSeqByName(Dbset.DBConnection, "INV", SearchCriteria.CompanyID, Nothing)

                ' objInconfirmInfo carries all values the update steps read; OptionInfo is copied
                ' into it so those steps do not work on the caller's DataSet.
                Dim objInconfirmInfo As New INConfirmInfo
                With objInconfirmInfo
                    .strItemCode = SearchCriteria.ItemCode
                    .strItemUOM = SearchCriteria.ItemUOM
                    .intCompanyID = SearchCriteria.CompanyID
                    ' For Return Screen Option 
                    If Not OptionInfo Is Nothing Then
                        .dsAddInfo = OptionInfo.Copy
                    End If
                    .dblStoreQty = SearchCriteria.StoreQty
                    .intTxnNo = intTxnNo
                    .intSeqNo = lngSeqNo
                    .strLocationCode = result.ReturnDataSet.Tables("SearchResults").Rows(i).Item("LocationCode").ToString
                    .strUser = result.UserID
                End With

                '3.2 Update ItemMaster
                If UpdateItemMasterTable(objInconfirmInfo, Dbset) = -1 Then
                    ' The update steps run in a fixed order, starting with the item master, and
                    ' each maps a -1 result to its own code from -2 to -10. A failure returns at
                    ' once, and writes already made by earlier steps or earlier passes are not
                    ' undone by this method.
                    INConfirm.intRet = -2
                    INConfirm.strMsg = "IN Confirmation - Update Item Master Errors"
                    Return INConfirm
                End If
                ' Added on 20080813

                If strSerialNo = "" Then
                    strSerialNo = Common.GetSeqByName(Dbset.DBConnection, "SN", SearchCriteria.CompanyID, SearchCriteria.ItemCode)
                End If

                ' The serial is attached only after the item master step, so it reaches the
                ' inventory detail step and everything after it.
                objInconfirmInfo.strSerialNo = strSerialNo

                '3.3 Update InventoryDetail
                If UpdateInventoryDetailTable(objInconfirmInfo, Dbset) = -1 Then
                    INConfirm.intRet = -3
                    INConfirm.strMsg = "IN Confirmation - UpdateInventoryDetail Errors"
                    Return INConfirm
                End If

                '3.4 Update Inventory Balance
                If UpdateInventoryTable(objInconfirmInfo, Dbset) = -1 Then
                    INConfirm.intRet = -4
                    INConfirm.strMsg = "IN Confirmation - UpdateInventory Errors"
                    Return INConfirm
                End If

                '3.5. Update Stock Balance
                If UpdateStockTable(objInconfirmInfo, Dbset) = -1 Then
                    INConfirm.intRet = -5
                    INConfirm.strMsg = "IN Confirmation - UpdateStockBalance Errors"
                    Return INConfirm
                End If

                '3.6 Update Storage Balance
                If UpdateStorageTable(objInconfirmInfo, Dbset) = -1 Then
                    INConfirm.intRet = -6
                    INConfirm.strMsg = "IN Confirmation - UpdateStorage Errors"
                    Return INConfirm
                End If

                ' ## 20070814 Add Record in SRMovement Table
                If UpdateSrMovementTable(objInconfirmInfo, Dbset) = -1 Then
                    INConfirm.intRet = -7
                    INConfirm.strMsg = "IN Confirmation - Insert SR Movement Table Errors"
                    Return INConfirm
                End If

                ' ## 20070916 Add Record in LocationBalanceLimit Table
                If UpdateLocationBalanceLimitTable(objInconfirmInfo, Dbset) = -1 Then
                    INConfirm.intRet = -8
                    INConfirm.strMsg = "IN Confirmation - Insert Location Balance Limit Table Errors"
                    Return INConfirm
                End If

                '20070724 - Add Get Layer For Save into LocationHitRank
                If UpdateLocationHitRank(objInconfirmInfo, Dbset) = -1 Then
                    INConfirm.intRet = -9
                    INConfirm.strMsg = "IN Confirmation - Insert Location Hit Rank Table Errors"
                    Return INConfirm
                End If

                '20080709 - Add Save into Item Hit Rank
                If UpdateItemHitRankTable(objInconfirmInfo, Dbset) = -1 Then
                    INConfirm.intRet = -10
                    INConfirm.strMsg = "IN Confirmation - Insert Item Hit Rank Table Errors"
                    Return INConfirm
                End If

                '20080501 - Recalculate Balance Limit after Move In
                Dim clsC As New clsLocation
                With clsC
                    ' Balance limits for the location are recalculated only after all table
                    ' updates for this posting; a False result returns -11.
                    If .RecalculateBalSerialNo(Dbset.DBConnection, objInconfirmInfo.strLocationCode, False) = False Then
                        INConfirm.intRet = -11
                        INConfirm.strMsg = "IN Confirmation - Recalculate Balance Limit Table Errors"
                        Return INConfirm
                    End If
                End With

                ' One result row per posting records the serial and location actually used, for
                ' the caller to report.
                Dim row1 As DataRow = INConfirm.dtResult.NewRow
                row1("SerialNo") = strSerialNo
                row1("LocationCode") = result.ReturnDataSet.Tables("SearchResults").Rows(i).Item("LocationCode").ToString
                INConfirm.dtResult.Rows.Add(row1)

                intSerialNo = intSerialNo + 1
            Loop
            i = i + 1
        Loop

        ' Reached only when every posting for every location row succeeded.
        INConfirm.intRet = 0
        INConfirm.strMsg = "IN Confirmation - Done"
        Return INConfirm

    End Function

#End Region

End Class

''' <summary>
''' Books stock-take stock-in transactions, one booking per row of a location search result. Each
''' booking draws fresh transaction and record numbers through GetSeqByName, fills an INConfirmInfo,
''' and passes it through a fixed chain of clsIN update calls, then a clsLocation balance
''' recalculation. The first step that returns -1 (or False) ends the whole run with its own
''' negative code and message, and no further rows are booked. Each booking that passes adds a row
''' of serial number and tran_line_no to ConfirmResult.dtResult. intRet 0 is set only after every
''' row has been booked.
''' </summary>
Public Class clsStockTakeIN

    ''' <summary>
    ''' Books one stock-in for every row of SearchResults, repeated SerialNoRequired times per row.
    ''' For example, 3 rows with SerialNoRequired 2 give 6 bookings and 6 result rows. If
    ''' SerialNoRequired is 0 or less, the inner loop never runs, and the method returns success
    ''' with an empty dtResult.
    ''' </summary>
    Public Function InsertINTransaction(ByVal SearchCriteria As SearchParams, ByRef result As SearchResult, ByRef OptionInfo As DataSet, ByRef Dbset As DBsetting) As INConfirmResult
        Dim CInLib As New clsIN
        Dim ConfirmResult As New INConfirmResult
        Dim CLocation As clsLocation
        Dim IntCnt As Integer
        Dim intSerialNoCnt As Integer
        Dim lngRCDSeqNo As Long
        Dim intProcessedTxn As Integer
        Dim SerialNo As String
        Dim INCinfo As INConfirmInfo
        Dim drow As DataRow
        Dim aryChildRows() As DataRow
        For IntCnt = 0 To result.ReturnDataSet.Tables(TABLE_ITEMSERIAL).Rows.Count - 1 Step 1
            For intSerialNoCnt = 0 To SearchCriteria.SerialNoRequired - 1 Step 1
                ' A new transaction number is drawn for every single booking, not once per row, so
                ' the 6 bookings in the example carry 6 transaction numbers.
                intProcessedTxn = GetSeqByName(Dbset.DBConnection, TXN_NO, SearchCriteria.CompanyID, Nothing) 'Retrieve the transaction no from transaction number tables
                ' "0" marks that no preset serial was found. It is reset on each pass before the
                ' option is read again.
                SerialNo = "0"
                If Not IsNothing(OptionInfo) Then
                    If OptionInfo.Tables.Count > 0 Then
                        If OptionInfo.Tables(0).Rows.Count > 0 Then
                            ' Only the first row whose Name matches is used. If the option holds a
                            ' non-zero value, every booking in the run gets that same serial.
                            aryChildRows = OptionInfo.Tables(0).Select("Name='System.GenerateSerialNo'")
                            If aryChildRows.Length > 0 Then
                                SerialNo = aryChildRows(0)("Value").ToString
                            End If
                        End If
                    End If
                End If
                ' An empty value is treated like "0". Either one draws a new number from the SN
                ' sequence, so each booking then gets its own serial.
                If SerialNo = "0" OrElse SerialNo.Length = 0 Then
                    SerialNo = GetSeqByName(Dbset.DBConnection, SERIAL_NO, SearchCriteria.CompanyID, Nothing).ToString
                End If
               
                lngRCDSeqNo = GetSeqByName(Dbset.DBConnection, RCD_SEQ_NO, SearchCriteria.CompanyID, Nothing) 'Retrieve RCD seq form transaction Number table

                INCinfo = New INConfirmInfo
                INCinfo.strItemCode = SearchCriteria.ItemCode
                INCinfo.strItemUOM = SearchCriteria.ItemUOM
                INCinfo.intCompanyID = SearchCriteria.CompanyID
                ' Each booking gets its own DataSet.Copy of the options, so changes made
                ' downstream do not reach the caller's OptionInfo.
                If Not IsNothing(OptionInfo) Then
                    INCinfo.dsAddInfo = OptionInfo.Copy
                End If
                INCinfo.dblStoreQty = SearchCriteria.StoreQty
                INCinfo.strSerialNo = SerialNo
                INCinfo.intTxnNo = intProcessedTxn
                INCinfo.intSeqNo = lngRCDSeqNo
                ' The location comes from the row at IntCnt. This works because TABLE_LOCATION and
                ' TABLE_ITEMSERIAL name the same table that the outer loop counts.
                INCinfo.strLocationCode = result.ReturnDataSet.Tables(TABLE_LOCATION).Rows(IntCnt).Item(LOCATION_CODE).ToString
                INCinfo.strUser = result.UserID
                INCinfo.strTxnType = STOCK_IN
                ' The application setting is passed on per booking and read again on each pass.
                INCinfo.DisableSrLog = My.Settings.disable_stock_take_audit
                ' The update steps run in this fixed order. Codes -2 to -10 tell the caller which
                ' step returned -1, and each one returns at once.
                If CInLib.UpdateItemMasterTable(INCinfo, Dbset) = -1 Then
                    ConfirmResult.intRet = -2
                    ConfirmResult.strMsg = "Failed to update Item Master"
                    Return ConfirmResult
                End If
                If CInLib.UpdateInventoryDetailTable(INCinfo, Dbset) = -1 Then
                    ConfirmResult.intRet = -3
                    ConfirmResult.strMsg = "Failed to update Inventory Detail Table"
                    Return ConfirmResult
                End If
                If CInLib.UpdateInventoryTable(INCinfo, Dbset) = -1 Then
                    ConfirmResult.intRet = -4
                    ConfirmResult.strMsg = "Failed to update Inventory Table"
                    Return ConfirmResult
                End If
                If CInLib.UpdateStockTable(INCinfo, Dbset) = -1 Then
                    ConfirmResult.intRet = -5
                    ConfirmResult.strMsg = "Failed to update Stock Table"
                    Return ConfirmResult
                End If
                If CInLib.UpdateStorageTable(INCinfo, Dbset) = -1 Then
                    ConfirmResult.intRet = -6
                    ConfirmResult.strMsg = "Failed to update Storage Table"
                    Return ConfirmResult
                End If
                If CInLib.UpdateSrMovementTable(INCinfo, Dbset) = -1 Then
                    ConfirmResult.intRet = -7
                    ConfirmResult.strMsg = "Failed to update Serial Movement Table"
                    Return ConfirmResult
                End If

                If CInLib.UpdateLocationBalanceLimitTable(INCinfo, Dbset) = -1 Then
                    ConfirmResult.intRet = -8
                    ConfirmResult.strMsg = "Failed to update Location Balance Limit Table"
                    Return ConfirmResult
                End If

                If CInLib.UpdateLocationHitRank(INCinfo, Dbset) = -1 Then
                    ConfirmResult.intRet = -9
                    ConfirmResult.strMsg = "Failed to update Location Hit Rank Table"
                    Return ConfirmResult
                End If

                If CInLib.UpdateItemHitRankTable(INCinfo, Dbset) = -1 Then
                    ConfirmResult.intRet = -10
                    ConfirmResult.strMsg = "Failed to update Item Hit Rank Table"
                    Return ConfirmResult
                End If

                ' After the table updates, the balance of the booked location is recalculated. If
                ' this returns False, the run ends with -11.
                CLocation = New clsLocation
                If CLocation.RecalculateBalSerialNo(Dbset.DBConnection, INCinfo.strLocationCode, False) = False Then
                    ConfirmResult.intRet = -11
                    ConfirmResult.strMsg = "Failed to rearrange bal qty"
                    Return ConfirmResult
                End If

                ' Setting these two fields throws unless dtResult already has SERIAL_NO and
                ' tran_line_no columns. The row's position matches the booking order.
                drow = ConfirmResult.dtResult.NewRow
                drow("SERIAL_NO") = SerialNo
                drow("tran_line_no") = result.ReturnDataSet.Tables(TABLE_LOCATION).Rows(IntCnt).Item("tran_line_no").ToString
                ConfirmResult.dtResult.Rows.Add(drow)
            Next intSerialNoCnt
        Next IntCnt
        ' Reached only when every booking in both loops has passed all steps.
        ConfirmResult.intRet = 0
        ConfirmResult.strMsg = "Success Confirm Transaction"
        Return ConfirmResult
    End Function

    ''' <summary>
    ''' Books one stock-in per row of the first table in the result, always with GenSerial set.
    ''' Unlike InsertINTransaction, it does not call UpdateItemMasterTable, so its failure codes run
    ''' from -3 to -11. OptionInfo must be set and must hold a System.GenerateSerialNo row, because
    ''' there is no fallback here.
    ''' </summary>
    Public Function InsertINTransactionBySerialNo(ByVal SearchCriteria As SearchParams, _
                                ByRef result As SearchResult, _
                                ByRef OptionInfo As DataSet, _
                                ByRef Dbset As DBsetting) As INConfirmResult


        Dim CInLib As New clsIN
        Dim ConfirmResult As New INConfirmResult
        Dim CLocation As clsLocation
        Dim IntCnt As Integer
        Dim lngRCDSeqNo As Long
        Dim intProcessedTxn As Integer
        Dim SerialNo As String
        Dim INCinfo As INConfirmInfo
        Dim drow As DataRow
        For IntCnt = 0 To result.ReturnDataSet.Tables(0).Rows.Count - 1 Step 1

            intProcessedTxn = GetSeqByName(Dbset.DBConnection, TXN_NO, SearchCriteria.CompanyID, Nothing) 'Retrieve the transaction no from transaction number tables
            ' The serial is taken directly from the first matching option row, with no "0" check
            ' and no SN sequence draw. As a result, every row in the run gets the same serial.
            SerialNo = OptionInfo.Tables(0).Select("Name='System.GenerateSerialNo'")(0)("Value").ToString
            lngRCDSeqNo = GetSeqByName(Dbset.DBConnection, RCD_SEQ_NO, SearchCriteria.CompanyID, Nothing) 'Retrieve RCD seq form transaction Number table

            INCinfo = New INConfirmInfo
            ' GenSerial is set only in this method. InsertINTransaction leaves it at its default.
            INCinfo.GenSerial = True
            INCinfo.strItemCode = SearchCriteria.ItemCode
            INCinfo.strItemUOM = SearchCriteria.ItemUOM
            INCinfo.intCompanyID = SearchCriteria.CompanyID
            INCinfo.dsAddInfo = OptionInfo.Copy
            INCinfo.dblStoreQty = SearchCriteria.StoreQty
            INCinfo.strSerialNo = SerialNo
            INCinfo.intTxnNo = intProcessedTxn
            INCinfo.intSeqNo = lngRCDSeqNo
            ' The location is read from Tables(0), but tran_line_no below is read from
            ' SearchResults. Both reads use IntCnt, so the two tables must line up row by row.
            INCinfo.strLocationCode = result.ReturnDataSet.Tables(0).Rows(IntCnt).Item(LOCATION_CODE).ToString
            INCinfo.strUser = result.UserID
            INCinfo.strTxnType = STOCK_IN
            INCinfo.DisableSrLog = My.Settings.disable_stock_take_audit
            If CInLib.UpdateInventoryDetailTable(INCinfo, Dbset) = -1 Then
                ConfirmResult.intRet = -3
                ConfirmResult.strMsg = "Failed to update Inventory Detail Table"
                Return ConfirmResult
            End If
            If CInLib.UpdateInventoryTable(INCinfo, Dbset) = -1 Then
                ConfirmResult.intRet = -4
                ConfirmResult.strMsg = "Failed to update Inventory Table"
                Return ConfirmResult
            End If
            If CInLib.UpdateStockTable(INCinfo, Dbset) = -1 Then
                ConfirmResult.intRet = -5
                ConfirmResult.strMsg = "Failed to update Stock Table"
                Return ConfirmResult
            End If
            If CInLib.UpdateStorageTable(INCinfo, Dbset) = -1 Then
                ConfirmResult.intRet = -6
                ConfirmResult.strMsg = "Failed to update Storage Table"
                Return ConfirmResult
            End If
            If CInLib.UpdateSrMovementTable(INCinfo, Dbset) = -1 Then
                ConfirmResult.intRet = -7
                ConfirmResult.strMsg = "Failed to update Serial Movement Table"
                Return ConfirmResult
            End If

            If CInLib.UpdateLocationBalanceLimitTable(INCinfo, Dbset) = -1 Then
                ConfirmResult.intRet = -8
                ConfirmResult.strMsg = "Failed to update Location Balance Limit Table"
                Return ConfirmResult
            End If

            If CInLib.UpdateLocationHitRank(INCinfo, Dbset) = -1 Then
                ConfirmResult.intRet = -9
                ConfirmResult.strMsg = "Failed to update Location Hit Rank Table"
                Return ConfirmResult
            End If

            If CInLib.UpdateItemHitRankTable(INCinfo, Dbset) = -1 Then
                ConfirmResult.intRet = -10
                ConfirmResult.strMsg = "Failed to update Item Hit Rank Table"
                Return ConfirmResult
            End If

            ' A new clsLocation is created for each booking. The location recalculated here is the
            ' one just booked.
            CLocation = New clsLocation
            If CLocation.RecalculateBalSerialNo(Dbset.DBConnection, INCinfo.strLocationCode, False) = False Then
                ConfirmResult.intRet = -11
                ConfirmResult.strMsg = "Failed to rearrange bal qty"
                Return ConfirmResult
            End If

            drow = ConfirmResult.dtResult.NewRow
            drow("SERIAL_NO") = SerialNo
            ' tran_line_no is copied as text, so the caller can match each serial back to its
            ' line.
            drow("tran_line_no") = result.ReturnDataSet.Tables(TABLE_LOCATION).Rows(IntCnt).Item("tran_line_no").ToString
            ConfirmResult.dtResult.Rows.Add(drow)
        Next IntCnt
        ' Success is reported only after every row of Tables(0) has been booked. An empty table
        ' returns 0 with no rows.
        ConfirmResult.intRet = 0
        ConfirmResult.strMsg = "Success Confirm Transaction"
        Return ConfirmResult

    End Function

#Region "Names the bookings use"
    ''' <summary>Table of the location search result the bookings read (one row per booking).</summary>
    Private Const TABLE_ITEMSERIAL As String = "SearchResults"
    ''' <summary>
    ''' TABLE_ITEMSERIAL holds the same name, so both loops count and read one table.
    ''' </summary>
    Private Const TABLE_LOCATION As String = "SearchResults"
    ''' <summary>
    ''' This is the column of the SearchResults row that gives each booking its location code.
    ''' </summary>
    Private Const LOCATION_CODE As String = "LocationCode"
    ''' <summary>Sequences of the transaction number, serial number and record number (as clsIN draws them).</summary>
    Private Const TXN_NO As String = "TXN"
    Private Const SERIAL_NO As String = "SN"
    Private Const RCD_SEQ_NO As String = "INV"
    ''' <summary>Transaction type of a stock-in booking.</summary>
    Private Const STOCK_IN As String = "IN"
#End Region

End Class

' For each row of the IN transaction detail table in the search result, builds an INConfirmInfo
' with a fresh transaction number, a fresh sequence number, a serial number looked up from the
' option data and that row's location. It then runs a fixed chain of table updates, followed by a
' recalculation of the location's serial balance. The first step that fails ends the call with a
' distinct negative code and message. Rows that finish every step are added to the returned
' dtResult as serial number and location pairs.
Option Explicit On
Imports System.Data.SqlClient
Partial Public Class clsIN

    Public Function InsertINTransactionBySerialNo(ByVal SearchCriteria As SearchParams, _
                                                  ByRef result As SearchResult, ByRef OptionInfo As DataSet, _
                                                  ByRef Dbset As DBsetting) As INConfirmResult

        Dim ret As New INConfirmResult
        Dim sTxnNo As Integer
        Dim lSeqNo As Long
        Dim cmd As New SqlCommand, dtrow As DataRow
        Dim sSerialNo As String
        Dim ConfirmInfo As INConfirmInfo = Nothing
        cmd.CommandType = CommandType.Text
        cmd.Connection = Dbset.DBConnection
        Dim i As Integer
        For i = 0 To result.ReturnDataSet.Tables(VI_INTRANS_DT).Rows.Count - 1
            ' A new transaction number is drawn for every detail row, so each location gets its
            ' own transaction.
            sTxnNo = GetSeqByName(Dbset.DBConnection, VD_TXN_NO, SearchCriteria.CompanyID)
            ' The filter uses only the search criteria, not the row, so every row gets the same
            ' serial number. It takes the first match, and indexing (0) throws if no option row
            ' matches the item code and UOM.
            sSerialNo = OptionInfo.Tables(0).Select(VC_ITEMCODE & "=" & "'" & SearchCriteria.ItemCode.ToString.Trim & "'" & _
                                                                " and " & VC_ITEMUOM & "=" & "'" & SearchCriteria.ItemUOM.ToString.Trim & "'")(0).Item(VC_KEY_VALUE).ToString
            ' The sequence number is also drawn per row, after the serial lookup.
            lSeqNo = GetSeqByName(Dbset.DBConnection, VD_INTRANS_SEQNO, SearchCriteria.CompanyID)

            ConfirmInfo = New INConfirmInfo
            ConfirmInfo.GenSerial = True
            ConfirmInfo.strItemCode = SearchCriteria.ItemCode
            ConfirmInfo.strItemUOM = SearchCriteria.ItemUOM
            ConfirmInfo.intCompanyID = SearchCriteria.CompanyID
            ' Copy gives each confirm record its own copy of the option data's structure and rows.
            ConfirmInfo.dsAddInfo = OptionInfo.Copy
            ConfirmInfo.dblStoreQty = SearchCriteria.StoreQty
            ConfirmInfo.strSerialNo = sSerialNo
            ConfirmInfo.intTxnNo = sTxnNo
            ConfirmInfo.intSeqNo = lSeqNo
            ConfirmInfo.strLocationCode = result.ReturnDataSet.Tables(VI_INTRANS_DT).Rows(i).Item(VC_LOCATION_CODE).ToString
            ConfirmInfo.strUser = result.UserID


            ' Each update signals failure with -1. Codes -3 to -10 identify which step in this
            ' order failed, and any later steps are skipped.
            If UpdateInventoryDetailTable(ConfirmInfo, Dbset) = -1 Then
                ret.intRet = -3
                ret.strMsg = "Error on updating inventory detail table !"
                Return ret
            End If

            If UpdateInventoryTable(ConfirmInfo, Dbset) = -1 Then
                ret.intRet = -4
                ret.strMsg = "Error on updating inventory table !"
                Return ret
            End If


            If UpdateStockTable(ConfirmInfo, Dbset) = -1 Then
                ret.intRet = -5
                ret.strMsg = "Error on updating stock table !"
                Return ret
            End If

            'Update Storage Table
            If UpdateStorageTable(ConfirmInfo, Dbset) = -1 Then
                ret.intRet = -6
                ret.strMsg = "Error on updating storage table !"
                Return ret
            End If

            If UpdateSrMovementTable(ConfirmInfo, Dbset) = -1 Then
                ret.intRet = -7
                ret.strMsg = "Error on updating serial movement table !"
                Return ret
            End If

            If UpdateLocationBalanceLimitTable(ConfirmInfo, Dbset) = -1 Then
                ret.intRet = -8
                ret.strMsg = "Error on updating location balance table !"
                Return ret
            End If

            If UpdateLocationHitRank(ConfirmInfo, Dbset) = -1 Then
                ret.intRet = -9
                ret.strMsg = "Error on updating location hit rank !"
                Return ret
            End If

            If UpdateItemHitRankTable(ConfirmInfo, Dbset) = -1 Then
                ret.intRet = -10
                ret.strMsg = "Error on updating item hit rank !"
                Return ret
            End If


            Dim clsLoc As New clsLocation
            ' This runs only after all eight updates succeed for this row's location. Failing here
            ' gives -11.
            If Not clsLoc.RecalculateBalSerialNo(Dbset.DBConnection, ConfirmInfo.strLocationCode, False) Then
                ret.intRet = -11
                ret.strMsg = "Cannot re-calculate serial balance !"
                Return ret
            End If

            ' dtResult must already have the material number and location code columns.
            dtrow = ret.dtResult.NewRow
            dtrow.Item(VC_MATERIAL_NO) = sSerialNo
            dtrow.Item(VC_LOCATION_CODE) = result.ReturnDataSet.Tables(VI_INTRANS_DT).Rows(i).Item(VC_LOCATION_CODE).ToString
            ret.dtResult.Rows.Add(dtrow)

        Next
        ' This is reached only when every row passes. An empty detail table also returns 0 with no
        ' result rows.
        ret.intRet = 0
        ret.strMsg = "Insert IN Transaction By Serial OK !"
        Return ret
    End Function

End Class

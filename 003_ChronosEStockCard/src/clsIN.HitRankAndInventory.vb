' Keeps stock bookkeeping in step when goods are stored at a location. Each public function takes
' the store details in an INConfirmInfo and a connection in a DBsetting, reads the current rows,
' then builds one SQL batch and runs it. Three of the functions first check that the location code
' exists in cpnLocation, and they return 0 without writing when it does not. The limit, hit-rank
' and detail functions touch cpnLocation, INV_Inventory and IND_InventoryDetail for the stored
' item. UpdateInventoryTable instead spreads the stored quantity onto child items found in
' ITM_Item. No function here opens, closes or transacts the connection, and each reader is closed
' before the next command runs on it.
Imports System.Data.SqlClient
Partial Public Class clsIN

#Region " Update Location Balance Limit "

    ''' <summary>
    ''' Lowers the location's capacity alert to the room left after current stock: stored alert
    ''' quantity minus summed inventory quantity, floored at zero. Returns 0 when the location is
    ''' missing, and -1 only when ExecuteNonQuery itself returns -1.
    ''' </summary>
    Public Function UpdateLocationBalanceLimitTable(ByRef UpdateInfo As INConfirmInfo, _
                                                    ByVal dbSet As DBsetting) As Integer

        '****************************************************************
        '*       Function: UpdateLocationBalanceLimitTable
        '*
        '*       Purpose: Update the location balance limit
        '*
        '*       Inputs: ByRef UpdateInfo As INConfirmInfo (INConfirmInfo object)
        '*
        '*       Returns: 0 on success, -1 on failure
        '*
        '*       Modification history:
        '*
        '* Date/Time             Reason
        '* 14/10/2009 13:33:08   Initial Release
        '****************************************************************

        Dim wSQLCmd As New SqlCommand
        Dim dtRd As SqlDataReader
        Dim intReturn As Integer
        Dim wSQLstring As New System.Text.StringBuilder
        ' intAlertQty first holds the stored limit, then is reused to hold the remaining room that
        ' is written back.
        Dim intAlertQty As Integer
        Dim intStorageQty As Integer

        wSQLCmd.Connection = dbSet.DBConnection
        wSQLCmd.CommandType = CommandType.Text
        ' The one @LocationCode parameter serves all three statements, because only CommandText
        ' changes between executions.
        wSQLCmd.Parameters.AddWithValue("@LocationCode", UpdateInfo.strLocationCode)
        wSQLCmd.CommandText = "SELECT Alert_NoQty1 " & _
                                "FROM dbo.cpnLocation WITH(NOLOCK) " & _
                                "WHERE loc_Id = @LocationCode"


        dtRd = wSQLCmd.ExecuteReader
        dtRd.Read()

        ' A missing location is reported with the same 0 as a completed update, so callers cannot
        ' tell the two apart.
        If dtRd.HasRows = False Then 'No data found

            dtRd.Close()

            Return 0
        Else 'exist item code

            If dtRd.HasRows = True Then
                ' The column text is upper-cased before comparing with C_NOLIMIT; a match stands
                ' in 999999 as the limit so the subtraction below still leaves a large positive
                ' remainder.
                If dtRd.GetString(0).ToUpper = C_NOLIMIT Then
                    intAlertQty = 999999
                Else
                    ' Otherwise the column text is converted to Integer by implicit conversion, so
                    ' it has to hold a whole number.
                    intAlertQty = dtRd.GetString(0)
                End If
            End If

        End If

        ' The reader must be closed before the same command executes again on this connection.
        dtRd.Close()

        'Check the location storage qty
        wSQLCmd.CommandText = "SELECT SUM(inv_Qty) AS TotalStorageQty " & _
                                "FROM dbo.INV_Inventory " & _
                                "WHERE inv_locId = @LocationCode"

        dtRd = wSQLCmd.ExecuteReader
        dtRd.Read()

        If dtRd.HasRows AndAlso Not dtRd.IsDBNull(0) Then
            intStorageQty = dtRd.GetInt32(0)
        Else
            intStorageQty = 0
        End If

        dtRd.Close()

        'Check
        If intAlertQty - intStorageQty > 0 Then
            intAlertQty = intAlertQty - intStorageQty
        Else
            intAlertQty = 0
        End If


        ' The two UPDATEs are joined by a single space and sent as one batch sharing
        ' @LocationCode; the second sets Alert_NoQty2 to -1 only when loc_IsUnlimited = 1.
        wSQLstring.Append("UPDATE cpnLocation SET Alert_NoQty1 = " & intAlertQty & " WHERE loc_id = @LocationCode ")

        wSQLstring.Append("UPDATE cpnLocation SET Alert_NoQty2 = -1 WHERE loc_IsUnlimited = 1 AND loc_Id = @LocationCode")

        ' Both statements are always appended above, so this batch always runs.
        If wSQLstring.ToString.Trim <> String.Empty Then
            wSQLCmd.CommandText = wSQLstring.ToString
            intReturn = wSQLCmd.ExecuteNonQuery

            'Update failed
            If intReturn = -1 Then
                Return -1
            End If
        End If

        Return 0

    End Function

#End Region

#Region " Update Location Hit Rank "

    ''' <summary>
    ''' Counts one more access at the location. If any INV_Inventory row references it, every such
    ''' row gets Inv_HitTotal + 1 and inv_LastAccess set to now; otherwise cpnLocation.Loc_HitTotal
    ''' is incremented. An unknown location returns 0 without writing.
    ''' </summary>
    Public Function UpdateLocationHitRank(ByRef UpdateInfo As INConfirmInfo, _
                                        ByVal dbSet As DBsetting) As Integer

        '****************************************************************
        '*       Function: UpdateLocationHitRank
        '*
        '*       Purpose: Update the location hit rank
        '*
        '*       Inputs: ByRef UpdateInfo As INConfirmInfo (INConfirmInfo object)
        '*
        '*       Returns: 0 on success, -1 on failure
        '*
        '*       Modification history:
        '*
        '* Date/Time             Reason
        '* 10/10/2008 13:33:08   Initial Release
        '****************************************************************

        Dim wSQLCmd As New SqlCommand
        Dim dtRd As SqlDataReader
        Dim intReturn As Integer
        Dim wSQLstring As New System.Text.StringBuilder

        wSQLCmd.Connection = dbSet.DBConnection
        wSQLCmd.CommandType = CommandType.Text
        wSQLCmd.Parameters.AddWithValue("@LocationCode", UpdateInfo.strLocationCode)
        wSQLCmd.CommandText = "SELECT loc_id FROM dbo.cpnLocation WITH(NOLOCK) " & _
                            "WHERE loc_id = @LocationCode"


        dtRd = wSQLCmd.ExecuteReader
        dtRd.Read()

        If dtRd.HasRows = False Then 'No data found

            dtRd.Close()
            Return 0

        End If

        dtRd.Close()

        'Check if Inv have Location Or not
        wSQLCmd.CommandText = "SELECT inv_locId FROM INV_Inventory WITH(NOLOCK) " & _
                                "WHERE inv_locId = @LocationCode"

        dtRd = wSQLCmd.ExecuteReader
        dtRd.Read()

        If dtRd.HasRows Then

            ' Not filtered by item or company, so every inventory row at the location gets the
            ' hit.
            wSQLstring.Append("UPDATE dbo.INV_Inventory SET inv_LastAccess = GetDate(), " & _
                              "Inv_HitTotal = Inv_HitTotal + 1 " & _
                              "WHERE inv_locId = @LocationCode")
        Else
            wSQLstring.Append("UPDATE cpnLocation SET " & _
                              "Loc_HitTotal = Loc_HitTotal + 1 " & _
                              "WHERE loc_id = @LocationCode")

        End If

        dtRd.Close()

        If wSQLstring.ToString.Trim <> String.Empty Then
            wSQLCmd.CommandText = wSQLstring.ToString
            intReturn = wSQLCmd.ExecuteNonQuery

            'Update failed
            If intReturn = -1 Then
                Return -1
            End If
        End If

        Return 0

    End Function
#End Region

#Region " Update Item Hit Rank Table "
    ''' <summary>
    ''' Records a store against the INV_Inventory row keyed by location, item, UOM and company. It
    ''' adds dblStoreQty to Inv_HitTotal, or inserts the row with dblStoreQty as its starting total.
    ''' An unknown location returns 0 without writing.
    ''' </summary>
    Public Function UpdateItemHitRankTable(ByRef UpdateInfo As INConfirmInfo, _
                                            ByVal dbSet As DBsetting) As Integer
        '****************************************************************
        '*       Function: UpdateItemHitRankTable
        '*
        '*       Purpose: Update the item hit rank
        '*
        '*       Inputs: ByRef UpdateInfo As INConfirmInfo (INConfirmInfo object)
        '*
        '*       Returns: 0 on success, -1 on failure
        '*
        '*       Modification history:
        '*
        '* Date/Time             Reason
        '* 10/10/2008 13:33:08   Initial Release
        '****************************************************************


        Dim wSQLCmd As New SqlCommand
        Dim dtRd As SqlDataReader
        Dim intReturn As Integer
        Dim wSQLstring As New System.Text.StringBuilder

        wSQLCmd.Connection = dbSet.DBConnection
        wSQLCmd.CommandType = CommandType.Text
        wSQLCmd.Parameters.AddWithValue("@LocationCode", UpdateInfo.strLocationCode)
        wSQLCmd.Parameters.AddWithValue("@ItemCode", UpdateInfo.strItemCode)
        wSQLCmd.Parameters.AddWithValue("@ItemUOM", UpdateInfo.strItemUOM)
        wSQLCmd.CommandText = "SELECT loc_Id FROM dbo.cpnLocation WITH(NOLOCK) " & _
                            "WHERE loc_Id = @LocationCode"

        dtRd = wSQLCmd.ExecuteReader
        dtRd.Read()

        If dtRd.HasRows = False Then 'No data found

            dtRd.Close()

            Return 0

        End If

        dtRd.Close()

        ' The company ID is concatenated in as a number while the codes go through parameters; the
        ' four columns together pick the row that decides insert or update.
        wSQLCmd.CommandText = "SELECT Inv_locID FROM dbo.INV_Inventory WITH(NOLOCK) WHERE inv_locId = @LocationCode" & _
                              " AND inv_itemId = @ItemCode" & _
                              " AND inv_uom = @ItemUOM" & _
                              " AND inv_companyid = " & UpdateInfo.intCompanyID & " "

        dtRd = wSQLCmd.ExecuteReader
        dtRd.Read()

        If dtRd.HasRows = False Then

            ' A new row starts with inv_qty 0 and inv_updatedBy NULL, and its hit total equals the
            ' stored quantity; storing 5 creates Inv_HitTotal 5.
            wSQLstring.Append("INSERT INTO INV_Inventory" & _
                              "(inv_locId, inv_itemId, inv_uom, Inv_HitTotal, inv_LastAccess, " & _
                              "inv_updatedBy, inv_updatedDate, inv_companyid, inv_qty) " & _
                              "VALUES ( ")
            wSQLstring.Append("@LocationCode, " & _
                              "@ItemCode, " & _
                              "@ItemUOM, " & _
                              UpdateInfo.dblStoreQty & ", GetDate(), NULL, GetDate(), " & _
                              UpdateInfo.intCompanyID & ", 0)")

        Else 'exist location, so update

            ' Example: an existing total of 12 plus a store of 5 becomes 17, and inv_LastAccess
            ' moves to the server time.
            wSQLstring.Append("UPDATE INV_Inventory " & _
                              "SET " & _
                              "Inv_HitTotal = Inv_HitTotal + " & UpdateInfo.dblStoreQty & ", inv_LastAccess = GetDate() ")
            wSQLstring.Append("WHERE inv_locId = @LocationCode" & _
                              " AND inv_itemId = @ItemCode" & _
                              " AND inv_uom = @ItemUOM" & _
                              " AND inv_companyid = " & UpdateInfo.intCompanyID & " ")

        End If

        dtRd.Close()

        If wSQLstring.ToString.Trim <> String.Empty Then
            wSQLCmd.CommandText = wSQLstring.ToString
            intReturn = wSQLCmd.ExecuteNonQuery

            'Update failed
            If intReturn = -1 Then
                Return -1
            End If
        End If

        Return 0

    End Function
#End Region

#Region " Update Inventory Detail Table "
    ''' <summary>
    ''' Keeps company-wide per-item totals in IND_InventoryDetail, keyed by item, UOM and company
    ''' with no location. ind_qty grows by the stored quantity, and ind_ActualQty becomes that
    ''' quantity minus the movement-out quantity.
    ''' </summary>
    Public Function UpdateInventoryDetailTable(ByRef UpdateInfo As INConfirmInfo, _
                                            ByVal dbSet As DBsetting) As Integer
        '*       Function: UpdateInventoryDetailTable
        Dim wSQLCmd As New SqlCommand
        Dim dtRd As SqlDataReader
        Dim dblCurQty As Double
        Dim dblTotalmovementOutQty As Double
        Dim dblNewBalanceQty As Double
        Dim intReturn As Integer
        Dim wSQLstring As New System.Text.StringBuilder

        wSQLCmd.Connection = dbSet.DBConnection
        wSQLCmd.CommandType = CommandType.Text
        wSQLCmd.Parameters.AddWithValue("@ItemCode", UpdateInfo.strItemCode)
        wSQLCmd.Parameters.AddWithValue("@ItemUOM", UpdateInfo.strItemUOM)
        wSQLCmd.CommandText = "SELECT ind_qty, ind_movementOutQty FROM dbo.IND_InventoryDetail WITH(NOLOCK) " & _
                              "WHERE ind_ItemId = @ItemCode" & _
                              " AND ind_uom = @ItemUOM" & _
                              " AND ind_companyId = " & UpdateInfo.intCompanyID & " "

        dtRd = wSQLCmd.ExecuteReader
        dtRd.Read()

        If dtRd.HasRows Then

            dblCurQty = dtRd.GetDouble(0)
            dblTotalmovementOutQty = dtRd.GetDouble(1)

            ' The balance is current plus stored minus moved out, e.g. 10 + 5 - 3 = 12; a result
            ' of zero or less is kept as is, e.g. 10 + 5 - 20 = -5.
            If dblCurQty + UpdateInfo.dblStoreQty - dblTotalmovementOutQty > 0 Then
                dblNewBalanceQty = dblCurQty + UpdateInfo.dblStoreQty - dblTotalmovementOutQty
            Else
                dblNewBalanceQty = dblCurQty + UpdateInfo.dblStoreQty - dblTotalmovementOutQty
            End If

            'Balance Qty
            wSQLstring.Append("UPDATE IND_InventoryDetail SET ind_qty = ind_qty + " & UpdateInfo.dblStoreQty & _
                              ", ind_ActualQty = " & dblNewBalanceQty & " ")
            wSQLstring.Append("WHERE ind_itemid = @ItemCode" & _
                              " AND ind_uom = @ItemUOM" & _
                              " AND ind_companyId = " & UpdateInfo.intCompanyID & " ")
        Else 'no data found

            ' With no row yet, nothing has moved out, so both the quantity and the balance equal
            ' the stored quantity.
            dblCurQty = UpdateInfo.dblStoreQty
            dblTotalmovementOutQty = 0
            dblNewBalanceQty = UpdateInfo.dblStoreQty

            wSQLstring.Append("INSERT INTO dbo.IND_InventoryDetail" & _
                              "(ind_itemId, ind_uom, ind_qty, ind_movementOutQty, ind_ActualQty, " & _
                              "ind_companyId) " & _
                              "VALUES(")
            wSQLstring.Append("@ItemCode, " & _
                              "@ItemUOM, " & _
                              dblCurQty & ", " & _
                              dblTotalmovementOutQty & ", " & _
                              dblNewBalanceQty & ", " & _
                              UpdateInfo.intCompanyID & ")")

            ' Runs after the INSERT in the same batch and writes the same balance again onto the
            ' row just inserted.
            wSQLstring.Append("UPDATE IND_InventoryDetail SET " & _
                              "ind_ActualQty = " & dblNewBalanceQty & " " & _
                              "WHERE ind_companyId = " & UpdateInfo.intCompanyID & _
                              " AND ind_itemid = @ItemCode AND ind_uom = @ItemUOM")

        End If

        dtRd.Close()

        If wSQLstring.ToString.Trim <> String.Empty Then
            wSQLCmd.CommandText = wSQLstring.ToString
            intReturn = wSQLCmd.ExecuteNonQuery

            'Update failed
            If intReturn = -1 Then
                Return -1
            End If
        End If

        Return 0

    End Function
#End Region

    ''' <summary>
    ''' Spreads a store of a parent item onto its children. Each ITM_Item row whose parent code and
    ''' itm_uom2 match the stored item gives a child code and UOM. That child's IND_InventoryDetail
    ''' row is raised by stored quantity times itm_numChildRelInUOM2, or created with that amount.
    ''' All child statements run in one batch at the end; with no children nothing is written and 0
    ''' is returned.
    ''' </summary>
    Public Function UpdateInventoryTable(ByRef UpdateInfo As INConfirmInfo, _
                                     ByVal dbSet As DBsetting) As Integer

        Dim wSQLCmd As New SqlCommand
        Dim dtRd As SqlDataReader
        Dim intReturn As Integer
        Dim wSQLstring As New System.Text.StringBuilder
        Dim dblOldQty As Double
        Dim dblTotalQtyOut As Double
        Dim dblNewBallance As Double
        Dim wAdapt As New SqlDataAdapter
        Dim dsEntry As New DataSet
        Dim rowEntry As DataRow
        Dim intRowIndex As Integer = 0
        Dim strChildUOMParam As String
        Dim strChildCodeParam As String

        wSQLCmd.Connection = dbSet.DBConnection
        wSQLCmd.CommandType = CommandType.Text
        wSQLCmd.Parameters.AddWithValue("@ItemCode", UpdateInfo.strItemCode)
        wSQLCmd.Parameters.AddWithValue("@ItemUOM", UpdateInfo.strItemUOM)
        ' Only itm_code, itm_did and itm_numChildRelInUOM2 are used below, and itm_did is bound as
        ' the child's UOM.
        wSQLCmd.CommandText = "SELECT itm_code, itm_did, itm_numChildRelInUOM2, itm_numRelInUOM2, " & _
                            "itm_costPerRelUOM2, itm_uom2 FROM dbo.ITM_Item " & _
                            "WHERE itm_companyid = " & UpdateInfo.intCompanyID & _
                            " AND itm_parentCode = @ItemCode" & _
                            " AND itm_uom2 = @ItemUOM"

        ' Fill loads every child row before the loop, so the connection is free for the per-child
        ' readers.
        wAdapt.SelectCommand = wSQLCmd
        wAdapt.Fill(dsEntry, "ITM_ITEM")

        If dsEntry.Tables.Count > 0 Then
            If dsEntry.Tables(0).Rows.Count > 0 Then
                For Each rowEntry In dsEntry.Tables(0).Rows

                    ' Each child gets numbered parameter names such as @ChildCode0 and
                    ' @ChildCode1, because the parameters pile up on the shared command and the
                    ' final batch refers to all of them at once.
                    strChildUOMParam = "@ChildUOM" & intRowIndex
                    strChildCodeParam = "@ChildCode" & intRowIndex
                    intRowIndex += 1
                    wSQLCmd.Parameters.AddWithValue(strChildUOMParam, rowEntry("itm_did").ToString)
                    wSQLCmd.Parameters.AddWithValue(strChildCodeParam, rowEntry("itm_code").ToString)

                    wSQLCmd.CommandText = "SELECT ind_qty, ind_movementOutQty " & _
                                          "FROM dbo.IND_InventoryDetail " & _
                                          "WHERE ind_itemId = " & strChildCodeParam & _
                                          " AND ind_uom = " & strChildUOMParam & _
                                          " AND ind_companyId = " & UpdateInfo.intCompanyID & " "

                    dtRd = wSQLCmd.ExecuteReader

                    dtRd.Read()

                    If dtRd.HasRows Then

                        ' Example: existing ind_qty 30, store 2, ratio 12 gives 30 + 24 = 54; with
                        ' 10 moved out the balance is 44, and a result of zero or less is kept as
                        ' is.
                        dblOldQty = dtRd.GetDouble(0) + UpdateInfo.dblStoreQty * CDbl(rowEntry("itm_numChildRelInUOM2"))
                        dblTotalQtyOut = dtRd.GetDouble(1)

                        If dblOldQty - dblTotalQtyOut > 0 Then
                            dblNewBallance = dblOldQty - dblTotalQtyOut
                        Else
                            dblNewBallance = dblOldQty - dblTotalQtyOut
                        End If

                        'Update IND_InventoryDetail
                        wSQLstring.Append("UPDATE IND_InventoryDetail SET ind_qty = " & dblOldQty & _
                                          ", ind_movementOutQty = " & dblTotalQtyOut & _
                                          ", ind_ActualQty = " & dblNewBallance & " ")
                        wSQLstring.Append("WHERE ind_itemId = " & strChildCodeParam & _
                                          " AND ind_uom = " & strChildUOMParam & _
                                          " AND ind_companyId = " & UpdateInfo.intCompanyID & " ")

                    Else

                        ' For a new child row, store 2 with ratio 12 gives ind_qty 24 and balance
                        ' 24; when the product is zero or less, the balance is set to 0 while
                        ' ind_qty keeps the product.
                        dblOldQty = UpdateInfo.dblStoreQty * CDbl(rowEntry("itm_numChildRelInUOM2"))
                        dblTotalQtyOut = 0

                        If dblOldQty - dblTotalQtyOut > 0 Then
                            dblNewBallance = dblOldQty - dblTotalQtyOut
                        Else
                            dblNewBallance = 0
                        End If

                        wSQLstring.Append("INSERT INTO dbo.IND_InventoryDetail" & _
                                          "(ind_itemId, ind_uom, ind_qty, ind_movementOutQty, ind_ActualQty, " & _
                                          "ind_companyId) " & _
                                          "VALUES( ")
                        wSQLstring.Append(strChildCodeParam & ", " & _
                                          strChildUOMParam & ", " & _
                                          dblOldQty & ", ")
                        wSQLstring.Append(" " & dblTotalQtyOut & ", " & _
                                          dblNewBallance & ", " & _
                                          UpdateInfo.intCompanyID & ") ")

                        ' Runs after this child's INSERT in the same batch and sets ind_ActualQty
                        ' again on the new row.
                        wSQLstring.Append("UPDATE IND_InventoryDetail SET " & _
                                          "ind_ActualQty = " & dblNewBallance & " " & _
                                          "WHERE ind_companyId = " & UpdateInfo.intCompanyID & _
                                          " AND ind_itemid = " & strChildCodeParam & _
                                          " AND ind_uom = " & strChildUOMParam & " ")

                    End If

                    ' Closed on every pass so the next child's reader can open on the same
                    ' connection.
                    dtRd.Close()

                Next

            End If

        End If

        ' Only the DataSet and adapter are disposed; wSQLCmd stays alive with every child
        ' parameter attached for the final batch.
        dsEntry.Dispose()
        wAdapt.Dispose()

        ' The builder is empty only when no child rows were found, and then nothing is executed.
        If wSQLstring.ToString.Trim <> String.Empty Then
            wSQLCmd.CommandText = wSQLstring.ToString
            intReturn = wSQLCmd.ExecuteNonQuery

            'Update failed
            If intReturn = -1 Then
                Return -1
            End If
        End If

        Return 0

    End Function

End Class

' Writes a sales return revision to the SalesReturn table using one SqlCommand that is reused,
' parameters and all, for every statement in the method. Revision rows are the rows with a nonzero
' intSRID that share the master's intRevTxnNo. If any exist, they are overwritten from the first
' entry of al2Obj. Otherwise a new row is inserted whose intSRID holds the base row's intTxnID.
' The SalesPerson step depends on parameters left over from that write, and a failing step sets
' the result to False without stopping the steps after it.
Imports System.Data.SqlClient
Imports System.Math
Imports System.Text
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Partial Public Class clsNewSalesReturn

    ''' <summary>
    ''' Saves the first revision entry for the sales return held in _MasterRow. It then registers an
    ''' unknown sales rep, optionally reposts to the invoice and writes an audit entry. It returns
    ''' False if any step reports failure. It uses dbset.DBConnection as given and never opens or
    ''' closes it.
    ''' </summary>
    Public Function SaveMasterRev(ByVal dbset As DBsetting) As Boolean
        ' Stays True unless a step flags failure. It is returned at the end, but the Exit Function
        ' paths do not return it.
        Dim intresult As Boolean = True
        ' One command object serves every query below. Parameters added for the SalesReturn write
        ' are left attached and later reused by the SalesPerson queries.
        Dim sqlInsertCmd As New SqlCommand
        Dim sqlInsert As New StringBuilder
        Try
            ' Both operands of Or are evaluated. A revision number of -1 or an empty al2Obj means
            ' there is nothing to save, and no database call is made.
            If _MasterRow.intRevTxnNo = -1 Or al2Obj.Count = 0 Then
                intresult = False
                ' Exit Function returns the function's implicit result, which is still its default
                ' False. This path returns False whatever intresult holds.
                Exit Function
            End If

            Dim rev As SalesReturnRevRelTable = Nothing

            ' The guard above makes this always true, so rev is always the first entry. Later
            ' entries of al2Obj are not read by this method.
            If al2Obj.Count > 0 Then
                rev = al2Obj(0)
            End If

            ' The connection must already be open. ExecuteScalar on a closed SqlConnection throws
            ' InvalidOperationException, which the SqlException handler below does not catch.
            sqlInsertCmd.Connection = dbset.DBConnection
            ' Counts existing revision rows for this revision number. For example, with
            ' intRevTxnNo 57 and two rows having nonzero intSRID, the count is 2 and the update
            ' branch rewrites both rows.
            sqlInsertCmd.CommandText = "select count(*) from SalesReturn where intRevTxnNo = " & _MasterRow.intRevTxnNo & " and intSRID <> 0"

            ' COUNT(*) always yields a number, never NULL, so the CInt below always has a value to
            ' convert.
            Dim introw1 = sqlInsertCmd.ExecuteScalar()
            Dim introw As Integer

            ' Any count above zero means overwrite, and zero means insert a fresh revision row.
            If CInt(introw1) > 0 Then
                ' Here @intSRID carries _MasterRow.intRevTxnNo and matches on the intRevTxnNo
                ' column. Only the revision rows (intSRID <> 0, as counted above) are overwritten.
                sqlInsertCmd.CommandText = "update SalesReturn set strRevisionNo = @strRevisionNo, strStatus = @strStatus, strModUser = @strModUser, dtModDate = @dtModDate, " _
              & "bMultipleCust = @bMultipleCust, strRemark = @strRemark, strCustcode = @strCustcode, strCustname = @strCustname, strBillTo = @strBillTo, " _
             & "strContact = @strContact, strFaxNo = @strFaxno, strTelNo = @strTelNo, strCustPoNo = @strCustPoNo, " _
             & "strPayTerm = @strPayTerm, strSalesRep = @strSalesRep, strCurrency = @strCurrency, strShipTo = @strShipTo, bShipToSame = @bShipToSame," _
             & "intCompanyid = @intCompanyid,strReserveCol1 = @strReserveCol1, strReserveCol2 = @strReserveCol2, strReserveCol3 = @strReserveCol3, " _
             & "strReserveCol4 = @strReserveCol4, strReserveCol5 = @strReserveCol5, strReserveCol6 = @strReserveCol6, strReserveCol7 = @strReserveCol7, " _
             & "strReserveCol8 = @strReserveCol8, dtReserveCol9 = @dtReserveCol9, dtReserveCol10 = @dtReserveCol10, dblReservecol11 = @dblReservecol11," _
             & " dblReservecol12 = @dblReservecol12, dblReservecol13 = @dblReservecol13, dblReservecol14 = @dblReservecol14, strReserveCol15 = @strReserveCol15," _
             & "OperationTaskCode = @OperationTaskCode, OperationTaskDesc = @OperationTaskDesc,ReturnAmount = @ReturnAmount,cRatio = @cRatio where intRevTxnNo = @intSRID and intSRID <> 0"
                sqlInsertCmd.Parameters.Add("@intSRID", SqlDbType.Int).Value = _MasterRow.intRevTxnNo
                sqlInsertCmd.Parameters.Add("@strRevisionNo", SqlDbType.NVarChar).Value = rev.strRevisionNo
                sqlInsertCmd.Parameters.Add("@strStatus", SqlDbType.NVarChar).Value = rev.strStatus

                sqlInsertCmd.Parameters.Add("@strModUser", SqlDbType.NVarChar).Value = rev.strModUser
                sqlInsertCmd.Parameters.Add("@dtModDate", SqlDbType.DateTime).Value = rev.dtModDate

                ' The flag is sent as an explicit 1 or 0, while bShipToSame below is passed as it
                ' stands.
                If rev.bMultipleCust = True Then
                    sqlInsertCmd.Parameters.Add("@bMultipleCust", SqlDbType.Bit).Value = 1
                Else
                    sqlInsertCmd.Parameters.Add("@bMultipleCust", SqlDbType.Bit).Value = 0
                End If
                sqlInsertCmd.Parameters.Add("@strRemark", SqlDbType.NVarChar).Value = rev.strRemark
                sqlInsertCmd.Parameters.Add("@strCustcode", SqlDbType.NVarChar).Value = rev.strCustCode
                sqlInsertCmd.Parameters.Add("@strCustname", SqlDbType.NVarChar).Value = rev.strCustName
                sqlInsertCmd.Parameters.Add("@strBillTo", SqlDbType.NVarChar).Value = rev.strBillTo
                sqlInsertCmd.Parameters.Add("@strContact", SqlDbType.NVarChar).Value = rev.strContact
                sqlInsertCmd.Parameters.Add("@strFaxno", SqlDbType.NVarChar).Value = rev.strFaxNo
                sqlInsertCmd.Parameters.Add("@strTelNo", SqlDbType.NVarChar).Value = rev.strTelNo
                sqlInsertCmd.Parameters.Add("@strCustPoNo", SqlDbType.NVarChar).Value = rev.strCustPoNo
                sqlInsertCmd.Parameters.Add("@strPayTerm", SqlDbType.NVarChar).Value = rev.strPayTerm
                sqlInsertCmd.Parameters.Add("@strSalesRep", SqlDbType.NVarChar).Value = rev.strSalesRep
                sqlInsertCmd.Parameters.Add("@strCurrency", SqlDbType.NVarChar).Value = rev.strCurrency
                sqlInsertCmd.Parameters.Add("@strShipTo", SqlDbType.NVarChar).Value = rev.strShipTo
                sqlInsertCmd.Parameters.Add("@bShipToSame", SqlDbType.Bit).Value = rev.bShipToSame
                sqlInsertCmd.Parameters.Add("@intCompanyid", SqlDbType.Int).Value = rev.intCompanyID

                sqlInsertCmd.Parameters.Add("@strReserveCol1", SqlDbType.NVarChar).Value = rev.strReserveCol1
                sqlInsertCmd.Parameters.Add("@strReserveCol2", SqlDbType.NVarChar).Value = rev.strReserveCol2
                sqlInsertCmd.Parameters.Add("@strReserveCol3", SqlDbType.NVarChar).Value = rev.strReserveCol3
                sqlInsertCmd.Parameters.Add("@strReserveCol4", SqlDbType.NVarChar).Value = rev.strReserveCol4
                sqlInsertCmd.Parameters.Add("@strReserveCol5", SqlDbType.NVarChar).Value = rev.strReserveCol5
                sqlInsertCmd.Parameters.Add("@strReserveCol6", SqlDbType.NVarChar).Value = rev.strReserveCol6
                sqlInsertCmd.Parameters.Add("@strReserveCol7", SqlDbType.NVarChar).Value = rev.strReserveCol7
                sqlInsertCmd.Parameters.Add("@strReserveCol8", SqlDbType.NVarChar).Value = rev.strReserveCol8
                ' CDate(Nothing) is DateTime.MinValue, the value of an unset Date. It is sent as
                ' NULL because SQL Server's datetime type cannot hold dates before 1753.
                If rev.dtReserveCol9 = CDate(Nothing) Then
                    sqlInsertCmd.Parameters.Add("@dtReserveCol9", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    sqlInsertCmd.Parameters.Add("@dtReserveCol9", SqlDbType.DateTime).Value = rev.dtReserveCol9

                End If
                If rev.dtReserveCol10 = CDate(Nothing) Then
                    sqlInsertCmd.Parameters.Add("@dtReserveCol10", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    sqlInsertCmd.Parameters.Add("@dtReserveCol10", SqlDbType.DateTime).Value = rev.dtReserveCol10

                End If
                sqlInsertCmd.Parameters.Add("@dblReservecol11", SqlDbType.Float).Value = rev.dblReservecol11
                sqlInsertCmd.Parameters.Add("@dblReservecol12", SqlDbType.Float).Value = rev.dblReservecol12
                sqlInsertCmd.Parameters.Add("@dblReservecol13", SqlDbType.Float).Value = rev.dblReservecol13
                sqlInsertCmd.Parameters.Add("@dblReservecol14", SqlDbType.Float).Value = rev.dblReservecol14
                sqlInsertCmd.Parameters.Add("@strReserveCol15", SqlDbType.NVarChar).Value = rev.strReserveCol15
                sqlInsertCmd.Parameters.Add("@OperationTaskCode", SqlDbType.NVarChar).Value = rev.OperationTaskCode
                sqlInsertCmd.Parameters.Add("@OperationTaskDesc", SqlDbType.NVarChar).Value = rev.OperationTaskDesc

                sqlInsertCmd.Parameters.Add("@ReturnAmount", SqlDbType.Decimal).Value = rev.ReturnAmount
                sqlInsertCmd.Parameters.Add("@cRatio", SqlDbType.Decimal).Value = rev.cratio
                introw = sqlInsertCmd.ExecuteNonQuery

                ' For an UPDATE, ExecuteNonQuery returns the number of rows affected, so only -1
                ' counts as failure. An update touching zero rows still leaves intresult True.
                If introw = -1 Then
                    intresult = False
                End If
            Else  'insert new revision record
                ' Unlike the update, the insert has no strStatus column, and it also sets
                ' dtTxnDate, strCreator and intPrevTxnNo. The status only drives the code lookup
                ' whose result fills intPrevTxnNo.
                sqlInsert.Append("insert into SalesReturn(intSRID, intRevTxnNo, strRevisionNo, intPrevTxnNo, ")
                sqlInsert.Append("dtTxnDate, strCreator, strModUser, dtModDate, ")
                sqlInsert.Append("bMultipleCust, strCustcode, strCustname, strBillTo, strContact, strFaxno, strTelNo, ")
                sqlInsert.Append("strCustPoNo, strPayTerm, strSalesRep, strCurrency, strShipTo, bShipToSame,")
                sqlInsert.Append("intCompanyid, strReserveCol1, strReserveCol2, strReserveCol3, strReserveCol4, ")
                sqlInsert.Append("strReserveCol5, strReserveCol6, strReserveCol7, strReserveCol8, ")
                sqlInsert.Append("dtReserveCol9, dtReserveCol10, dblReservecol11, dblReservecol12, dblReservecol13, dblReservecol14, ")
                sqlInsert.Append("strReserveCol15,strRemark,OperationTaskCode,OperationTaskDesc,ReturnAmount,cRatio) ")
                sqlInsert.Append("values(@intSRID, @intRevTxnNo, @strRevisionNo, @intPrevTxnNo, ")
                sqlInsert.Append("@dtTxnDate, @strCreator, @strModUser, @dtModDate, ")
                sqlInsert.Append("@bMultipleCust, @strCustcode, @strCustname, @strBillTo, @strContact, @strFaxno, @strTelNo, ")
                sqlInsert.Append("@strCustPoNo, @strPayTerm, @strSalesRep, @strCurrency, @strShipTo, ")
                sqlInsert.Append("@bShipToSame, @intCompanyid, @strReserveCol1, @strReserveCol2, @strReserveCol3, @strReserveCol4, ")
                sqlInsert.Append("@strReserveCol5, @strReserveCol6, @strReserveCol7, ")
                sqlInsert.Append("@strReserveCol8, @dtReserveCol9, @dtReserveCol10, @dblReservecol11, @dblReservecol12, @dblReservecol13, @dblReservecol14, ")
                sqlInsert.Append("@strReserveCol15,@strRemark,@OperationTaskCode,@OperationTaskDesc,@ReturnAmount,@cRatio)")

                Dim intpr As Object
                Dim intst As Object

                ' Finds the base row with the master's strTxnNo and the same intRevTxnNo. Because
                ' the count above was zero, any row matched here has intSRID zero or NULL. A base
                ' row with intTxnID 310 gives the new row intSRID 310.
                sqlInsertCmd.CommandText = "select intTxnID from SalesReturn where strTxnNo " _
                              & " = @strTxnNoKey and intRevTxnNo = " & _MasterRow.intRevTxnNo & " "
                ' A Nothing strTxnNo is sent as an empty string rather than NULL, since comparing
                ' with NULL matches no row.
                sqlInsertCmd.Parameters.Add("@strTxnNoKey", SqlDbType.NVarChar).Value = If(_MasterRow.strTxnNo, String.Empty)

                intpr = sqlInsertCmd.ExecuteScalar
                ' Clearing empties the command's parameters, so the next lookup, and later the
                ' insert, carry only their own set.
                sqlInsertCmd.Parameters.Clear()

                ' A NULL intTxnID stops the save with False. When no row matches, ExecuteScalar
                ' returns Nothing rather than DBNull, and Convert.IsDBNull(Nothing) is False, so
                ' that case continues and CInt(Nothing) gives 0.
                If Convert.IsDBNull(intpr) Then
                    intresult = False
                    Exit Function
                End If

                ' Looks up the ARSTATUS system code whose strSystemCode equals the revision's
                ' status. Its intSystemCodeID is the value later stored in intPrevTxnNo.
                sqlInsertCmd.CommandText = "Select intSystemCodeID From SystemCode Where strSystemCode = @strStatusKey And strSystemType = 'ARSTATUS'"
                sqlInsertCmd.Parameters.Add("@strStatusKey", SqlDbType.NVarChar).Value = If(rev.strStatus, String.Empty)

                intst = sqlInsertCmd.ExecuteScalar
                sqlInsertCmd.Parameters.Clear()

                ' The same rule as the base-row lookup applies: only a NULL id stops the save, and
                ' a missing row continues with 0.
                If Convert.IsDBNull(intst) Then
                    intresult = False
                    Exit Function
                End If

                ' The insert text is attached only now, after both lookups have passed, so an
                ' early exit never runs it.
                sqlInsertCmd.CommandText = sqlInsert.ToString

                sqlInsertCmd.Parameters.Add("@intSRID", SqlDbType.Int).Value = CInt(intpr)
                sqlInsertCmd.Parameters.Add("@intRevTxnNo", SqlDbType.Int).Value = _MasterRow.intRevTxnNo
                sqlInsertCmd.Parameters.Add("@strRevisionNo", SqlDbType.NVarChar).Value = rev.strRevisionNo
                ' intPrevTxnNo receives the status code id found above, not a transaction number.
                sqlInsertCmd.Parameters.Add("@intPrevTxnNo", SqlDbType.Int).Value = CInt(intst)
                sqlInsertCmd.Parameters.Add("@dtTxnDate", SqlDbType.DateTime).Value = rev.dtTxnDate
                sqlInsertCmd.Parameters.Add("@strCreator", SqlDbType.NVarChar).Value = rev.strCreator
                sqlInsertCmd.Parameters.Add("@strModUser", SqlDbType.NVarChar).Value = rev.strModUser
                sqlInsertCmd.Parameters.Add("@dtModDate", SqlDbType.DateTime).Value = rev.dtModDate
                If rev.bMultipleCust = True Then
                    sqlInsertCmd.Parameters.Add("@bMultipleCust", SqlDbType.Bit).Value = 1
                Else
                    sqlInsertCmd.Parameters.Add("@bMultipleCust", SqlDbType.Bit).Value = 0
                End If
                sqlInsertCmd.Parameters.Add("@strCustcode", SqlDbType.NVarChar).Value = rev.strCustCode
                sqlInsertCmd.Parameters.Add("@strCustname", SqlDbType.NVarChar).Value = rev.strCustName
                sqlInsertCmd.Parameters.Add("@strBillTo", SqlDbType.NVarChar).Value = rev.strBillTo
                sqlInsertCmd.Parameters.Add("@strContact", SqlDbType.NVarChar).Value = rev.strContact
                sqlInsertCmd.Parameters.Add("@strFaxno", SqlDbType.NVarChar).Value = rev.strFaxNo
                sqlInsertCmd.Parameters.Add("@strTelNo", SqlDbType.NVarChar).Value = rev.strTelNo
                sqlInsertCmd.Parameters.Add("@strCustPoNo", SqlDbType.NVarChar).Value = rev.strCustPoNo
                sqlInsertCmd.Parameters.Add("@strPayTerm", SqlDbType.NVarChar).Value = rev.strPayTerm
                sqlInsertCmd.Parameters.Add("@strSalesRep", SqlDbType.NVarChar).Value = rev.strSalesRep
                sqlInsertCmd.Parameters.Add("@strCurrency", SqlDbType.NVarChar).Value = rev.strCurrency
                sqlInsertCmd.Parameters.Add("@strShipTo", SqlDbType.NVarChar).Value = rev.strShipTo
                sqlInsertCmd.Parameters.Add("@bShipToSame", SqlDbType.Bit).Value = rev.bShipToSame
                sqlInsertCmd.Parameters.Add("@intCompanyid", SqlDbType.Int).Value = rev.intCompanyID
                sqlInsertCmd.Parameters.Add("@strReserveCol1", SqlDbType.NVarChar).Value = rev.strReserveCol1
                sqlInsertCmd.Parameters.Add("@strReserveCol2", SqlDbType.NVarChar).Value = rev.strReserveCol2
                sqlInsertCmd.Parameters.Add("@strReserveCol3", SqlDbType.NVarChar).Value = rev.strReserveCol3
                sqlInsertCmd.Parameters.Add("@strReserveCol4", SqlDbType.NVarChar).Value = rev.strReserveCol4
                sqlInsertCmd.Parameters.Add("@strReserveCol5", SqlDbType.NVarChar).Value = rev.strReserveCol5
                sqlInsertCmd.Parameters.Add("@strReserveCol6", SqlDbType.NVarChar).Value = rev.strReserveCol6
                sqlInsertCmd.Parameters.Add("@strReserveCol7", SqlDbType.NVarChar).Value = rev.strReserveCol7
                sqlInsertCmd.Parameters.Add("@strReserveCol8", SqlDbType.NVarChar).Value = rev.strReserveCol8
                If rev.dtReserveCol9 = CDate(Nothing) Then
                    sqlInsertCmd.Parameters.Add("@dtReserveCol9", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    sqlInsertCmd.Parameters.Add("@dtReserveCol9", SqlDbType.DateTime).Value = rev.dtReserveCol9

                End If
                If rev.dtReserveCol10 = CDate(Nothing) Then
                    sqlInsertCmd.Parameters.Add("@dtReserveCol10", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    sqlInsertCmd.Parameters.Add("@dtReserveCol10", SqlDbType.DateTime).Value = rev.dtReserveCol10

                End If
                sqlInsertCmd.Parameters.Add("@dblReservecol11", SqlDbType.Float).Value = rev.dblReservecol11
                sqlInsertCmd.Parameters.Add("@dblReservecol12", SqlDbType.Float).Value = rev.dblReservecol12
                sqlInsertCmd.Parameters.Add("@dblReservecol13", SqlDbType.Float).Value = rev.dblReservecol13
                sqlInsertCmd.Parameters.Add("@dblReservecol14", SqlDbType.Float).Value = rev.dblReservecol14
                sqlInsertCmd.Parameters.Add("@strReserveCol15", SqlDbType.NVarChar).Value = rev.strReserveCol15
                sqlInsertCmd.Parameters.Add("@strRemark", SqlDbType.NVarChar).Value = rev.strRemark
                sqlInsertCmd.Parameters.Add("@OperationTaskCode", SqlDbType.NVarChar).Value = rev.OperationTaskCode
                sqlInsertCmd.Parameters.Add("@OperationTaskDesc", SqlDbType.NVarChar).Value = rev.OperationTaskDesc
                sqlInsertCmd.Parameters.Add("@ReturnAmount", SqlDbType.Decimal).Value = rev.ReturnAmount
                sqlInsertCmd.Parameters.Add("@cRatio", SqlDbType.Decimal).Value = rev.cratio
                introw = sqlInsertCmd.ExecuteNonQuery

                ' The insert's result is judged like the update's: only -1 flags failure.
                If introw = -1 Then
                    intresult = False
                End If
            End If

            ' Runs after either branch and relies on @strSalesRep and @intCompanyid still being in
            ' the parameter collection from the write. Clearing the parameters after the write
            ' would make these Item lookups fail. The other leftover parameters are sent as well,
            ' but these statements do not reference them.
            If Not rev.strSalesRep.ToString.Trim = String.Empty Then
                sqlInsertCmd.CommandText = "Select Count(*) From SalesPerson Where strSales = @strSalesRep AND intCompanyID = @intCompanyid"
                sqlInsertCmd.Parameters.Item("@strSalesRep").Value = rev.strSalesRep
                sqlInsertCmd.Parameters.Item("@intCompanyid").Value = rev.intCompanyID
                introw1 = sqlInsertCmd.ExecuteScalar
                ' The count is per name and company pair. A name not yet known for this company
                ' gets exactly one new SalesPerson row, and a name that already exists adds
                ' nothing.
                If CInt(introw1) = 0 Then
                    sqlInsertCmd.CommandText = "INSERT INTO SalesPerson ( strSales ,intCompanyID) VALUES (@strSalesRep,@intCompanyid)"
                    sqlInsertCmd.Parameters.Item("@strSalesRep").Value = rev.strSalesRep
                    sqlInsertCmd.Parameters.Item("@intCompanyid").Value = rev.intCompanyID
                    Dim intSalesPerson = sqlInsertCmd.ExecuteNonQuery
                    If intSalesPerson = -1 Then
                        intresult = False
                    End If
                End If
            End If

            ' Repost comes from the revision entry. The invoice update receives only the
            ' ConfirmInfo built here and is not given dbset.
            If rev.Repost Then
                Dim CInfo As New ConfirmInfo
                CInfo.strTxnNo = _MasterRow.strTxnNo
                CInfo.intRevTxnNo = _MasterRow.intRevTxnNo
                CInfo.UserID = rev.strModUser
                CInfo.intCompanyID = _MasterRow.intCompanyID
                CInfo.sono = rev.sono
                CInfo.SalesOrderOrCashSales = rev.SalesOrderOrCashSales
                ' A failed invoice update marks the result False, but the audit entry below is
                ' still written.
                If UpdateReturnAmountIntoInvoice(CInfo) = False Then
                    intresult = False
                End If
            End If

            ' Written on every path that reaches this point, even when intresult is already False.
            ' Its return value is not checked.
            Audit.SaveAuditTrail(dbset, Audit.auditmodule.salesreturn, _MasterRow.strTxnNo, _MasterRow.intRevTxnNo, rev.strModUser, "Sales Return Revision")

        Catch sqlEx As SqlException
            ' Only SqlException is caught, and other exceptions propagate to the caller. This
            ' method starts no transaction and does not undo statements that ran before the error.
            intresult = False
            MsgBox(sqlEx.Message)
        End Try

        ' True only when no step flagged failure.
        Return intresult

    End Function

End Class

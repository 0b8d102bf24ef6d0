' Saves the first pending revision of a sales delivery order to the SALESDELIVERYORDER table. It
' updates the row whose TxnID equals the master's intRevTxnNo when that row exists, and inserts a
' new row otherwise. The values come from the first entry in MasterRevRows and the target ID from
' _MasterTable, both state the rest of the partial class fills in. Before an insert, two lookups
' must return non-NULL values or the save stops. After either path, the revision's sales rep is
' added to the SalesRep table for its company if no matching row exists yet; all statements run in
' sequence on the caller's connection through one reused SqlCommand.
Imports System.Data
Imports System.Data.SqlClient


Partial Public Class clsNewSalesDeliveryOrder
#Region "data member"
#End Region

#Region "function"

    ''' <summary>
    ''' Returns False when the guard fails, a pre-insert lookup yields NULL, a write reports -1 or a
    ''' SqlException is caught, and True otherwise. dbset.DBConnection must already be open, because
    ''' the method never opens or closes it. The statements run separately with no transaction, so a
    ''' later failure leaves earlier writes in place.
    ''' </summary>
    Public Function SaveMasterRev(ByVal dbset As DBsetting) As Boolean
        ' The function-name variable holds the result. Later steps only ever set it to False and
        ' mostly keep going, so a failed order write still lets the sales-rep step run.
        SaveMasterRev = True
        Dim oRev As SalesDeliveryOrderRevRelTable
        ' PreTxnID is reused later for the sales-rep count. CurRevID and CurStaID are only tested
        ' for DBNull.
        Dim PreTxnID, CurStaID, CurRevID As Object

        Try
            Dim CmdText As New System.Text.StringBuilder
            ' One command object carries every statement. Its Parameters collection is never
            ' cleared, so parameters added for one statement stay attached to the later ones, and
            ' the sales-rep step at the end relies on that.
            Dim MasterCmd As New SqlCommand
            ' A target of -1 or an empty MasterRevRows ends the save with False before any
            ' database call is made.
            If Me._MasterTable.intRevTxnNo = -1 Or Me.MasterRevRows.Count = 0 Then Return False
            Dim RowEffected As Integer
            oRev = New SalesDeliveryOrderRevRelTable
            ' Only the first revision row is written; any further entries in MasterRevRows are not
            ' touched by this method.
            If Me.MasterRevRows.Count > 0 Then oRev = CType(MasterRevRows.Item(0), SalesDeliveryOrderRevRelTable)
            MasterCmd.Connection = dbset.DBConnection
            MasterCmd.CommandText = "SELECT TxnID FROM SALESDELIVERYORDER WHERE TxnID=" & Me._MasterTable.intRevTxnNo
            ' ExecuteScalar returns Nothing when no row matches, and CInt(Nothing) is 0, so a
            ' missing row falls to the insert branch. Example: intRevTxnNo = 42 with an existing
            ' row 42 gives 42 > 0 and takes the update path; with no row 42 it gives 0 and
            ' inserts.
            PreTxnID = MasterCmd.ExecuteScalar
            If CInt(PreTxnID) > 0 Then

                ' @TxnNo feeds both the SET of TxnNo and the WHERE on TxnID, so the updated row's
                ' TxnNo becomes its own TxnID value, e.g. row 42 gets TxnNo 42. TxnDate and
                ' Creator are not in the SET list, so an update keeps the row's original values
                ' for them.
                MasterCmd.CommandText = "UPDATE SALESDELIVERYORDER SET TxnNo=@TxnNo," + _
                "RevisionNo=@RevisionNo," + _
                "Status = @Status," + _
                "ModUser = @ModUser," + _
                "ModDate = @ModDate," + _
                "bMultipleCust = @bMultipleCust," + _
                "strRemark = @strRemark," + _
                "CustomerCode = @strCustCode," + _
                "CustomerName = @strCustName," + _
                "BillTo = @strBillTo," + _
                "Contact = @strContact," + _
                "FaxNo = @strFaxNo," + _
                "TelNo = @strTelNo," + _
                "CustomerPoNo = @strCustPoNo," + _
                "PayTerm = @strPayTerm," + _
                "SalesRep = @strSalesRep," + _
                "Currency = @strCurrency," + _
                "ShipTo = @strShipTo," + _
                "bShipToSame = @bShipToSame," + _
                "intCompanyID = @intCompanyID," + _
                "ReserveCol1 = @ReserveCol1," + _
                "ReserveCol2 = @ReserveCol2," + _
                "ReserveCol3 = @ReserveCol3," + _
                "ReserveCol4 = @ReserveCol4," + _
                "ReserveCol5 = @ReserveCol5," + _
                "ReserveCol6 = @ReserveCol6," + _
                "ReserveCol7 = @ReserveCol7," + _
                "ReserveCol8 = @ReserveCol8," + _
                "dtReserveCol9 = @dtReserveCol9," + _
                "dtReserveCol10 = @dtReserveCol10," + _
                "DeliveryDate = @dtReserveCol11," + _
                "dblReservecol11 = @dblReservecol11," + _
                "dblReservecol12 = @dblReservecol12," + _
                "dblReservecol13 = @dblReservecol13," + _
                "dblReservecol14 = @dblReservecol14," + _
                "ReserveCol15 = @ReserveCol15 " + _
                "WHERE TxnID=@TxnNo"



                MasterCmd.Parameters.Add("@TxnNo", SqlDbType.Int).Value = Me._MasterTable.intRevTxnNo
                MasterCmd.Parameters.Add("@RevisionNo", SqlDbType.NVarChar).Value = oRev.strRevisionNo

                MasterCmd.Parameters.Add("@Status", SqlDbType.NVarChar).Value = oRev.strStatus
                MasterCmd.Parameters.Add("@ModUser", SqlDbType.NVarChar).Value = oRev.strModUser

                MasterCmd.Parameters.Add("@ModDate", SqlDbType.DateTime).Value = oRev.dtModDate
                ' The Boolean is turned into an explicit 1 or 0 for the bit column.
                If oRev.bMultipleCust Then
                    MasterCmd.Parameters.Add("@bMultipleCust", SqlDbType.Bit).Value = 1
                Else
                    MasterCmd.Parameters.Add("@bMultipleCust", SqlDbType.Bit).Value = 0
                End If
                MasterCmd.Parameters.Add("@strRemark", SqlDbType.NVarChar).Value = oRev.strRemark
                MasterCmd.Parameters.Add("@strCustCode", SqlDbType.NVarChar).Value = oRev.strCustCode
                MasterCmd.Parameters.Add("@strCustName", SqlDbType.NVarChar).Value = oRev.strCustName
                MasterCmd.Parameters.Add("@strBillTo", SqlDbType.NVarChar).Value = oRev.strBillTo
                MasterCmd.Parameters.Add("@strContact", SqlDbType.NVarChar).Value = oRev.strContact
                MasterCmd.Parameters.Add("@strFaxNo", SqlDbType.NVarChar).Value = oRev.strFaxNo
                MasterCmd.Parameters.Add("@strTelNo", SqlDbType.NVarChar).Value = oRev.strTelNo
                MasterCmd.Parameters.Add("@strCustPoNo", SqlDbType.NVarChar).Value = oRev.strCustPoNo
                MasterCmd.Parameters.Add("@strPayTerm", SqlDbType.NVarChar).Value = oRev.strPayTerm
                MasterCmd.Parameters.Add("@strSalesRep", SqlDbType.NVarChar).Value = oRev.strSalesRep
                MasterCmd.Parameters.Add("@strCurrency", SqlDbType.NVarChar).Value = oRev.strCurrency
                MasterCmd.Parameters.Add("@strShipTo", SqlDbType.NVarChar).Value = oRev.strShipTo
                MasterCmd.Parameters.Add("@bShipToSame", SqlDbType.Bit).Value = oRev.bShipToSame
                MasterCmd.Parameters.Add("@intCompanyID", SqlDbType.Int).Value = oRev.intCompanyID
                MasterCmd.Parameters.Add("@ReserveCol1", SqlDbType.NVarChar).Value = oRev.strReserveCol1
                MasterCmd.Parameters.Add("@ReserveCol2", SqlDbType.NVarChar).Value = oRev.strReserveCol2
                MasterCmd.Parameters.Add("@ReserveCol3", SqlDbType.NVarChar).Value = oRev.strReserveCol3
                MasterCmd.Parameters.Add("@ReserveCol4", SqlDbType.NVarChar).Value = oRev.strReserveCol4
                MasterCmd.Parameters.Add("@ReserveCol5", SqlDbType.NVarChar).Value = oRev.strReserveCol5
                MasterCmd.Parameters.Add("@ReserveCol6", SqlDbType.NVarChar).Value = oRev.strReserveCol6
                MasterCmd.Parameters.Add("@ReserveCol7", SqlDbType.NVarChar).Value = oRev.strReserveCol7
                MasterCmd.Parameters.Add("@ReserveCol8", SqlDbType.NVarChar).Value = oRev.strReserveCol8

                ' CDate(Nothing) is DateTime.MinValue, the default of an unset Date, so an unset
                ' date is written as SQL NULL. This also keeps MinValue, which lies before the
                ' start of the SQL datetime range, out of the column.
                If oRev.dtReserveCol9 = CDate(Nothing) Then
                    MasterCmd.Parameters.Add("@dtReserveCol9", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    MasterCmd.Parameters.Add("@dtReserveCol9", SqlDbType.DateTime).Value = oRev.dtReserveCol9
                End If

                If oRev.dtReserveCol10 = CDate(Nothing) Then
                    MasterCmd.Parameters.Add("@dtReserveCol10", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    MasterCmd.Parameters.Add("@dtReserveCol10", SqlDbType.DateTime).Value = oRev.dtReserveCol10
                End If

                ' DeliveryDate travels through a parameter named @dtReserveCol11 but lands in the
                ' DeliveryDate column in both statements. The parameter name must match the SQL
                ' text, not the property.
                If oRev.DeliveryDate = CDate(Nothing) Then
                    MasterCmd.Parameters.Add("@dtReserveCol11", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    MasterCmd.Parameters.Add("@dtReserveCol11", SqlDbType.DateTime).Value = oRev.DeliveryDate
                End If

                ' dblReservecol11 is a float column of its own, separate from the @dtReserveCol11
                ' date parameter despite the shared numbering.
                MasterCmd.Parameters.Add("@dblReservecol11", SqlDbType.Float).Value = oRev.dblReservecol11
                MasterCmd.Parameters.Add("@dblReservecol12", SqlDbType.Float).Value = oRev.dblReservecol12
                MasterCmd.Parameters.Add("@dblReservecol13", SqlDbType.Float).Value = oRev.dblReservecol13
                MasterCmd.Parameters.Add("@dblReservecol14", SqlDbType.Float).Value = oRev.dblReservecol14
                MasterCmd.Parameters.Add("@ReserveCol15", SqlDbType.NVarChar).Value = oRev.strReserveCol15
                RowEffected = MasterCmd.ExecuteNonQuery

                ' ExecuteNonQuery returns the affected row count for an UPDATE. Only -1 flips the
                ' result, so an update that matches zero rows returns 0 and the result stays True.
                If RowEffected = -1 Then
                    SaveMasterRev = False
                End If
            Else


                ' The INSERT text is built here but only assigned to the command after the two
                ' lookups below return non-NULL values.
                CmdText.Append("INSERT INTO SALESDELIVERYORDER(TxnNo,RevisionNo,Status,TxnDate,Creator,ModUser,ModDate,")
                CmdText.Append("bMultipleCust,strRemark,CustomerCode,CustomerName,BillTo,Contact,FaxNo,TelNo,CustomerPoNo,PayTerm,")
                CmdText.Append("SalesRep,Currency,ShipTo,bShipToSame,intCompanyID,ReserveCol1,ReserveCol2,ReserveCol3,ReserveCol4,ReserveCol5,ReserveCol6,")
                CmdText.Append("ReserveCol7,ReserveCol8,dtReserveCol9,dtReserveCol10,DeliveryDate,dblReservecol11,dblReservecol12,dblReservecol13,dblReservecol14,ReserveCol15  ) ")
                CmdText.Append("VALUES(@TxnNo,@RevisionNo,@Status,@TxnDate,@Creator,@ModUser,@ModDate,")
                CmdText.Append("@bMultipleCust,@strRemark,@strCustCode,@strCustName,@strBillTo,@strContact,")
                CmdText.Append("@strFaxNo,@strTelNo,@strCustPoNo,@strPayTerm,@strSalesRep,@strCurrency,")
                CmdText.Append("@strShipTo,@bShipToSame,@intCompanyID,@ReserveCol1,@ReserveCol2,@ReserveCol3,@ReserveCol4,")
                CmdText.Append("@ReserveCol5,@ReserveCol6,@ReserveCol7,@ReserveCol8,@dtReserveCol9,@dtReserveCol10,@dtReserveCol11,")
                CmdText.Append("@dblReservecol11,@dblReservecol12,@dblReservecol13,@dblReservecol14,@ReserveCol15)")


                ' Looks for a row carrying the master's strTxnNo whose RevisionNo equals
                ' intRevTxnNo. strTxnNo goes in as a parameter, with Nothing replaced by an empty
                ' string, while the revision number is concatenated into the text.
                MasterCmd.CommandText = "SELECT TxnID from SALESDELIVERYORDER WHERE TxnNo=@SelTxnNo AND RevisionNo=" & Me._MasterTable.intRevTxnNo
                MasterCmd.Parameters.Add("@SelTxnNo", SqlDbType.NVarChar).Value = If(Me._MasterTable.strTxnNo, String.Empty)
                CurRevID = MasterCmd.ExecuteScalar
                ' ExecuteScalar gives DBNull only when a matching row holds NULL in TxnID. No
                ' matching row gives Nothing, which IsDBNull does not match, so in that case the
                ' insert still goes ahead.
                If Convert.IsDBNull(CurRevID) Then
                    SaveMasterRev = False
                    Exit Function
                End If
                ' Reads TxnDate from the first row having the revision's status. Only a NULL value
                ' stops the save; the date itself is not used afterwards.
                MasterCmd.CommandText = "SELECT TxnDate FROM SALESDELIVERYORDER WHERE Status = @SelStatus"
                MasterCmd.Parameters.Add("@SelStatus", SqlDbType.NVarChar).Value = If(oRev.strStatus, String.Empty)
                CurStaID = MasterCmd.ExecuteScalar
                If Convert.IsDBNull(CurStaID) Then
                    SaveMasterRev = False
                    Exit Function
                End If
                ' Switching CommandText leaves @SelTxnNo and @SelStatus in the collection; the
                ' INSERT text simply does not reference them.
                MasterCmd.CommandText = CmdText.ToString

                ' As in the update above, TxnNo holds the revision's number (TxnID).
                MasterCmd.Parameters.Add("@TxnNo", SqlDbType.Int).Value = Me._MasterTable.intRevTxnNo
                ' SqlClient binds parameters by name, so these Add calls need not follow the
                ' column order. @strRemark is added last yet still fills strRemark.
                MasterCmd.Parameters.Add("@RevisionNo", SqlDbType.NVarChar).Value = oRev.strRevisionNo
                MasterCmd.Parameters.Add("@Status", SqlDbType.NVarChar).Value = oRev.strStatus
                ' TxnDate and Creator are written only when a new row is inserted.
                MasterCmd.Parameters.Add("@TxnDate", SqlDbType.DateTime).Value = oRev.dtTxnDate
                MasterCmd.Parameters.Add("@Creator", SqlDbType.NVarChar).Value = oRev.strCreator
                MasterCmd.Parameters.Add("@ModUser", SqlDbType.NVarChar).Value = oRev.strModUser
                MasterCmd.Parameters.Add("@ModDate", SqlDbType.DateTime).Value = oRev.dtModDate
                If oRev.bMultipleCust Then
                    MasterCmd.Parameters.Add("@bMultipleCust", SqlDbType.Bit).Value = 1
                Else
                    MasterCmd.Parameters.Add("@bMultipleCust", SqlDbType.Bit).Value = 0
                End If
                MasterCmd.Parameters.Add("@strCustCode", SqlDbType.NVarChar).Value = oRev.strCustCode
                MasterCmd.Parameters.Add("@strCustName", SqlDbType.NVarChar).Value = oRev.strCustName
                MasterCmd.Parameters.Add("@strBillTo", SqlDbType.NVarChar).Value = oRev.strBillTo
                MasterCmd.Parameters.Add("@strContact", SqlDbType.NVarChar).Value = oRev.strContact
                MasterCmd.Parameters.Add("@strFaxNo", SqlDbType.NVarChar).Value = oRev.strFaxNo
                MasterCmd.Parameters.Add("@strTelNo", SqlDbType.NVarChar).Value = oRev.strTelNo
                MasterCmd.Parameters.Add("@strCustPoNo", SqlDbType.NVarChar).Value = oRev.strCustPoNo
                MasterCmd.Parameters.Add("@strPayTerm", SqlDbType.NVarChar).Value = oRev.strPayTerm
                MasterCmd.Parameters.Add("@strSalesRep", SqlDbType.NVarChar).Value = oRev.strSalesRep
                MasterCmd.Parameters.Add("@strCurrency", SqlDbType.NVarChar).Value = oRev.strCurrency
                MasterCmd.Parameters.Add("@strShipTo", SqlDbType.NVarChar).Value = oRev.strShipTo
                MasterCmd.Parameters.Add("@bShipToSame", SqlDbType.Bit).Value = oRev.bShipToSame
                MasterCmd.Parameters.Add("@intCompanyID", SqlDbType.Int).Value = oRev.intCompanyID
                MasterCmd.Parameters.Add("@ReserveCol1", SqlDbType.NVarChar).Value = oRev.strReserveCol1
                MasterCmd.Parameters.Add("@ReserveCol2", SqlDbType.NVarChar).Value = oRev.strReserveCol2
                MasterCmd.Parameters.Add("@ReserveCol3", SqlDbType.NVarChar).Value = oRev.strReserveCol3
                MasterCmd.Parameters.Add("@ReserveCol4", SqlDbType.NVarChar).Value = oRev.strReserveCol4
                MasterCmd.Parameters.Add("@ReserveCol5", SqlDbType.NVarChar).Value = oRev.strReserveCol5
                MasterCmd.Parameters.Add("@ReserveCol6", SqlDbType.NVarChar).Value = oRev.strReserveCol6
                MasterCmd.Parameters.Add("@ReserveCol7", SqlDbType.NVarChar).Value = oRev.strReserveCol7
                MasterCmd.Parameters.Add("@ReserveCol8", SqlDbType.NVarChar).Value = oRev.strReserveCol8

                If oRev.dtReserveCol9 = CDate(Nothing) Then
                    MasterCmd.Parameters.Add("@dtReserveCol9", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    MasterCmd.Parameters.Add("@dtReserveCol9", SqlDbType.DateTime).Value = oRev.dtReserveCol9
                End If

                If oRev.dtReserveCol10 = CDate(Nothing) Then
                    MasterCmd.Parameters.Add("@dtReserveCol10", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    MasterCmd.Parameters.Add("@dtReserveCol10", SqlDbType.DateTime).Value = oRev.dtReserveCol10
                End If

                If oRev.DeliveryDate = CDate(Nothing) Then
                    MasterCmd.Parameters.Add("@dtReserveCol11", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    MasterCmd.Parameters.Add("@dtReserveCol11", SqlDbType.DateTime).Value = oRev.DeliveryDate
                End If


                MasterCmd.Parameters.Add("@dblReservecol11", SqlDbType.Float).Value = oRev.dblReservecol11
                MasterCmd.Parameters.Add("@dblReservecol12", SqlDbType.Float).Value = oRev.dblReservecol12
                MasterCmd.Parameters.Add("@dblReservecol13", SqlDbType.Float).Value = oRev.dblReservecol13
                MasterCmd.Parameters.Add("@dblReservecol14", SqlDbType.Float).Value = oRev.dblReservecol14
                MasterCmd.Parameters.Add("@ReserveCol15", SqlDbType.NVarChar).Value = oRev.strReserveCol15
                MasterCmd.Parameters.Add("@strRemark", SqlDbType.NVarChar).Value = oRev.strRemark
                RowEffected = MasterCmd.ExecuteNonQuery

                ' Same rule as the update: only -1 counts as a failed insert.
                If RowEffected = -1 Then
                    SaveMasterRev = False
                End If

            End If


            ' Runs after either branch and reuses the @strSalesRep and @intCompanyID parameters
            ' that both branches added. If a branch stopped adding them, the by-name indexer
            ' lookups below would fail. Blank or whitespace-only rep names skip this step.
            If oRev.strSalesRep.ToString.Trim <> String.Empty Then
                ' Parameters left over from the order statement ride along, but this query only
                ' references the two it needs.
                MasterCmd.CommandText = "SELECT COUNT(*) FROM SalesRep WHERE SalesRep=@strSalesRep AND CompanyID=@intCompanyID"
                MasterCmd.Parameters("@strSalesRep").Value = oRev.strSalesRep
                MasterCmd.Parameters("@intCompanyID").Value = oRev.intCompanyID

                ' PreTxnID now holds the count; 0 means no SalesRep row exists yet for this rep
                ' and company.
                PreTxnID = MasterCmd.ExecuteScalar
                If CInt(PreTxnID) = 0 Then
                    ' The value assignments below set the same rep and company already placed on
                    ' the parameters for the count query.
                    MasterCmd.CommandText = "INSERT INTO SalesRep(Salesrep,CompanyID) " + _
                    "VALUES(@strSalesRep,@intCompanyID)"
                    MasterCmd.Parameters("@strSalesRep").Value = oRev.strSalesRep
                    MasterCmd.Parameters("@intCompanyID").Value = oRev.intCompanyID
                    RowEffected = MasterCmd.ExecuteNonQuery
                    ' A failed rep insert marks the whole save False even when the order row was
                    ' written.
                    If RowEffected = -1 Then
                        SaveMasterRev = False
                    End If
                End If
            End If
        Catch sqlExp As SqlException
            ' Only SqlException is caught, and its message is shown in a modal box that blocks
            ' until dismissed. Any other exception propagates to the caller.
            SaveMasterRev = False
            MsgBox(sqlExp.Message)
        End Try
        ' The Exit Function paths return through the same variable, which they have already set to
        ' False.
        Return SaveMasterRev
    End Function


#End Region

End Class

' Saves one sales order revision header into SalesOrderMaster_Rev and records the revision's sales
' rep for its company in CPMSys_Register. SaveMasterRev takes the revision number and transaction
' number from the master data field and every column value from the first element of the item
' list, so both private fields must be filled before it is called. It first counts rows with that
' revision number, then either updates the existing row or inserts a new one after two lookup
' queries. All of these steps run on one SqlCommand whose parameters are cleared or reused between
' statements. SQL Server errors are shown in a message box and reported as False or Nothing rather
' than thrown.
Imports System.Data.SqlClient

Partial Public Class clsNewSalesOrder

#Region "Private Data Member"
    ''' <summary>
    ''' Supplies intRevTxnNo, which selects the SalesOrderMaster_Rev row and becomes intChild on
    ''' insert, and strTxnNo, which is the lookup key and stored transaction number on insert.
    ''' </summary>
    Private SalesOrderMasterData As SalesOrderMasterTable
    ''' <summary>
    ''' Only element 0 is read, and it is cast to SalesOrderRevRelTable. Any other element type
    ''' makes CType throw InvalidCastException, which the SqlException handler below does not catch.
    ''' </summary>
    Private alSalesOrderItemData As ArrayList
#End Region

#Region "Save to PhysicalTable"
    ''' <summary>
    ''' Returns True unless a guard, a lookup or an ExecuteNonQuery result of -1 set bResult to
    ''' False. It writes to the database with no transaction, so a statement that succeeded stays
    ''' written even when a later step turns the result False. dbset.DBConnection must already be
    ''' open, because the commands are run without opening it.
    ''' </summary>
    Public Function SaveMasterRev(ByVal dbset As DBsetting) As Boolean
        'Return True as save ok else return false
        Dim bResult As Boolean = True

        Try
            Dim commandSQL As New System.Text.StringBuilder
            Dim cmd As New SqlClient.SqlCommand
            Dim intResult As Integer
            Dim intInsertResult As Integer
            Dim intRegisterResult As Integer
            Dim vParam As Object
            Dim vParent As Object
            Dim vStatus As Object
            ' Or evaluates both operands, so alSalesOrderItemData must not be Nothing even when
            ' intRevTxnNo is -1. Either condition ends the method with False before any SQL runs.
            If SalesOrderMasterData.intRevTxnNo = -1 Or alSalesOrderItemData.Count = 0 Then 'value to be updated or item no error
                bResult = False
                Return bResult
            End If
            'Update master
            Dim SalesOrderMasterRevRelData As New SalesOrderRevRelTable

            ' The guard above has already ruled out an empty list, so this branch is always taken
            ' and the New instance created just before is replaced by item 0.
            If alSalesOrderItemData.Count > 0 Then
                SalesOrderMasterRevRelData = CType(alSalesOrderItemData.Item(0), SalesOrderRevRelTable)
            End If

            cmd.Connection = dbset.DBConnection

            'Check record exist or not
            cmd.CommandText = "Select count(*) from SalesOrderMaster_Rev where intTxnNo =" & SalesOrderMasterData.intRevTxnNo & " "
            ' The count decides the branch. For example, with intRevTxnNo 42 and one row already
            ' holding intTxnNo 42, the count is 1 and the row is updated; with no such row, the
            ' count is 0 and a new row is inserted.
            vParam = cmd.ExecuteScalar
            If CType(vParam, Integer) > 0 Then 'update record

                'build SQL
                cmd.CommandText = "Update SalesOrderMaster_Rev Set " & _
                                        "strRevisionNo = @strRevisionNo ," & _
                                        "strStatus = @strStatus," & _
                                        "strModUser = @strModUser," & _
                                        "dtModDate = @dtModDate," & _
                                        "strCustCode = @strCustCode, " & _
                                        "strCustName = @strCustName, " & _
                                        "strBillTo = @strBillTo," & _
                                        "strContact = @strContact, " & _
                                        "strFaxNo = @strFaxNo," & _
                                        "strTelNo = @strTelNo," & _
                                        "strCustPoNo = @strCustPoNo," & _
                                        "strPayTerm = @strPayTerm, " & _
                                        "strSalesRep = @strSalesRep," & _
                                        "strCurrency = @strCurrency," & _
                                        "strShipTo = @strShipTo," & _
                                        "bShipToSame = @bShipToSame," & _
                                        "dtRequestDeliveryDate = @dtRequestDeliveryDate," & _
                                        "intPriceScheme = @intPriceScheme," & _
                                        "intTaxScheme = @intTaxScheme," & _
                                        "TaxTxnAmount = @TaxTxnAmount," & _
                                        "strRemark = @strRemark," & _
                                        "dblDeliveryCharges = @dblDeliveryCharges," & _
                                        "dblLessDeposit = @dblLessDeposit, " & _
                                        "dblNetAmount = @dblNetAmount," & _
                                        "intCompanyID = @intCompanyID, " & _
                                        "cRatio = @cRatio," & _
                                        "strReserveCol1 = @strReserveCol1 ," & _
                                        "strReserveCol2 = @strReserveCol2," & _
                                        "strReserveCol3 = @strReserveCol3," & _
                                        "strReserveCol4 = @strReserveCol4," & _
                                        "strReserveCol5 = @strReserveCol5," & _
                                        "strReserveCol6 = @strReserveCol6," & _
                                        "strReserveCol7 = @strReserveCol7," & _
                                        "strReserveCol8 = @strReserveCol8," & _
                                        "dtReserveCol9 = @dtReserveCol9," & _
                                        "dtReserveCol10 = @dtReserveCol10," & _
                                        "dblReservecol11 = @dblReservecol11," & _
                                        "dblReservecol12 = @dblReservecol12," & _
                                        "dblReservecol13 = @dblReservecol13," & _
                                        "dblReservecol14 = @dblReservecol14," & _
                                        "strReserveCol15 = @strReserveCol15 " & _
                                        "Where intTxnNo = @intTxnNo"
                ' SqlClient binds parameters by name, so the order of these Add calls need not
                ' match the order of the SET list. Each @name in the text still needs exactly one
                ' matching parameter.
                cmd.Parameters.Add("@intTxnNo", SqlDbType.Int).Value = SalesOrderMasterData.intRevTxnNo
                cmd.Parameters.Add("@strRevisionNo", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strRevisionNo
                cmd.Parameters.Add("@strStatus", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strStatus
                cmd.Parameters.Add("@strModUser", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strModUser
                cmd.Parameters.Add("@dtModDate", SqlDbType.DateTime).Value = SalesOrderMasterRevRelData.dtModDate
                cmd.Parameters.Add("@strCustCode", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strCustCode
                cmd.Parameters.Add("@strCustName", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strCustName
                cmd.Parameters.Add("@strBillTo", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strBillTo
                cmd.Parameters.Add("@strContact", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strContact
                cmd.Parameters.Add("@strFaxNo", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strFaxNo
                cmd.Parameters.Add("@strTelNo", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strTelNo
                cmd.Parameters.Add("@strCustPoNo", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strCustPoNo
                cmd.Parameters.Add("@strPayTerm", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strPayTerm
                cmd.Parameters.Add("@strSalesRep", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strSalesRep
                cmd.Parameters.Add("@strCurrency", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strCurrency
                cmd.Parameters.Add("@strShipTo", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strShipTo
                cmd.Parameters.Add("@bShipToSame", SqlDbType.Bit).Value = SalesOrderMasterRevRelData.bShipToSame
                cmd.Parameters.Add("@dtRequestDeliveryDate", SqlDbType.DateTime).Value = SalesOrderMasterRevRelData.dtRequestDeliveryDate
                cmd.Parameters.Add("@intPriceScheme", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.intPriceScheme
                cmd.Parameters.Add("@intTaxScheme", SqlDbType.Int).Value = SalesOrderMasterRevRelData.intTaxScheme
                cmd.Parameters.Add("@TaxTxnAmount", SqlDbType.Decimal).Value = SalesOrderMasterRevRelData.TaxTxnAmount
                cmd.Parameters.Add("@strRemark", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strRemark
                cmd.Parameters.Add("@dblDeliveryCharges", SqlDbType.Decimal).Value = SalesOrderMasterRevRelData.dblDeliveryCharges
                cmd.Parameters.Add("@dblLessDeposit", SqlDbType.Decimal).Value = SalesOrderMasterRevRelData.dblLessDeposit
                cmd.Parameters.Add("@dblNetAmount", SqlDbType.Decimal).Value = SalesOrderMasterRevRelData.dblNetAmount
                cmd.Parameters.Add("@intCompanyID", SqlDbType.Int).Value = SalesOrderMasterRevRelData.intCompanyID
                cmd.Parameters.Add("@cRatio", SqlDbType.Float).Value = SalesOrderMasterRevRelData.cRatio
                cmd.Parameters.Add("@strReserveCol1", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strReserveCol1
                cmd.Parameters.Add("@strReserveCol2", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strReserveCol2
                cmd.Parameters.Add("@strReserveCol3", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strReserveCol3
                cmd.Parameters.Add("@strReserveCol4", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strReserveCol4
                cmd.Parameters.Add("@strReserveCol5", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strReserveCol5
                cmd.Parameters.Add("@strReserveCol6", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strReserveCol6
                cmd.Parameters.Add("@strReserveCol7", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strReserveCol7
                cmd.Parameters.Add("@strReserveCol8", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strReserveCol8
                ' A date equal to 1999-01-01 00:00 is taken to mean "no date" and is stored as
                ' NULL; any other value is stored as it is. dtReserveCol10 follows the same rule.
                If SalesOrderMasterRevRelData.dtReserveCol9 = CType("1999-01-01 00:00", Date) Then
                    cmd.Parameters.Add("@dtReserveCol9", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmd.Parameters.Add("@dtReserveCol9", SqlDbType.DateTime).Value = SalesOrderMasterRevRelData.dtReserveCol9
                End If
                If SalesOrderMasterRevRelData.dtReserveCol10 = CType("1999-01-01 00:00", Date) Then
                    cmd.Parameters.Add("@dtReserveCol10", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmd.Parameters.Add("@dtReserveCol10", SqlDbType.DateTime).Value = SalesOrderMasterRevRelData.dtReserveCol10
                End If
                cmd.Parameters.Add("@dblReservecol11", SqlDbType.Float).Value = SalesOrderMasterRevRelData.dblReservecol11
                cmd.Parameters.Add("@dblReservecol12", SqlDbType.Float).Value = SalesOrderMasterRevRelData.dblReservecol12
                cmd.Parameters.Add("@dblReservecol13", SqlDbType.Float).Value = SalesOrderMasterRevRelData.dblReservecol13
                cmd.Parameters.Add("@dblReservecol14", SqlDbType.Float).Value = SalesOrderMasterRevRelData.dblReservecol14
                cmd.Parameters.Add("@strReserveCol15", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strReserveCol15
                ' For an UPDATE, ExecuteNonQuery returns the number of rows changed. Zero rows
                ' therefore still leaves bResult True; only -1 is treated as failure.
                intResult = cmd.ExecuteNonQuery

                If intResult = -1 Then
                    bResult = False
                End If
            Else 'insert new row

                'build SQL
                commandSQL.Append("Insert Into SalesOrderMaster_Rev (intParent,intChild,strTxnNo,strRevisionNo,dtTxnDate,")
                ' The insert also fills intParent, intChild, strTxnNo, dtTxnDate and strCreator,
                ' which the update leaves alone, and it does not write strStatus. The text is only
                ' built here and is not assigned to cmd until both lookups below have run.
                commandSQL.Append("strCreator,strModUser,dtModDate,strCustCode,strCustName,strBillTo,strContact,")
                commandSQL.Append("strFaxNo,strTelNo,strCustPoNo,strPayTerm,strSalesRep,strCurrency,strShipTo,")
                commandSQL.Append("bShipToSame,dtRequestDeliveryDate,intPriceScheme,intTaxScheme,TaxTxnAmount,")
                commandSQL.Append("strRemark,dblDeliveryCharges,dblLessDeposit,dblNetAmount,intCompanyID,cRatio,")
                commandSQL.Append("strReserveCol1,strReserveCol2,strReserveCol3,strReserveCol4,strReserveCol5,")
                commandSQL.Append("strReserveCol6,strReserveCol7,strReserveCol8,dtReserveCol9,dtReserveCol10,")
                commandSQL.Append("dblReservecol11,dblReservecol12,dblReservecol13,dblReservecol14,")
                commandSQL.Append("strReserveCol15) ")
                commandSQL.Append("Values(@intParent,@intChild,@strTxnNo,")
                commandSQL.Append("@strRevisionNo,@dtTxnDate,@strCreator,@strModUser,@dtModDate,@strCustCode,")
                commandSQL.Append("@strCustName,@strBillTo,@strContact,@strFaxNo,@strTelNo,@strCustPoNo,@strPayTerm,")
                commandSQL.Append("@strSalesRep,@strCurrency,@strShipTo,@bShipToSame,@dtRequestDeliveryDate,")
                commandSQL.Append("@intPriceScheme,@intTaxScheme,@TaxTxnAmount,@strRemark,@dblDeliveryCharges,")
                commandSQL.Append("@dblLessDeposit,@dblNetAmount,@intCompanyID,@cRatio,@strReserveCol1,@strReserveCol2,")
                commandSQL.Append("@strReserveCol3,@strReserveCol4,@strReserveCol5,@strReserveCol6,@strReserveCol7,@strReserveCol8,")
                commandSQL.Append("@dtReserveCol9,@dtReserveCol10,@dblReservecol11,@dblReservecol12,@dblReservecol13,@dblReservecol14,@strReserveCol15) ")
                'get parent and child
                cmd.CommandText = "Select intParent, intChild from SalesOrderMaster_Rev Where strTxnNo=@strTxnNoKey and intTxnNo = " & SalesOrderMasterData.intRevTxnNo & " "
                ' The fallback to an empty string keeps the parameter from having a Nothing value,
                ' which SqlClient rejects as a parameter that was not supplied. The key uses a
                ' different name from @strTxnNo so it cannot be mistaken for the insert parameter.
                cmd.Parameters.Add("@strTxnNoKey", SqlDbType.NVarChar).Value = If(SalesOrderMasterData.strTxnNo, String.Empty)
                vParent = cmd.ExecuteScalar
                ' The command is reused, so the lookup parameter is removed before the next
                ' statement defines its own.
                cmd.Parameters.Clear()

                ' Only a DBNull first column stops the insert. ExecuteScalar returns the first
                ' column of the first row, intParent, and that value is what the insert stores.
                If Convert.IsDBNull(vParent) Then
                    bResult = False
                    Return bResult
                End If

                'get status
                cmd.CommandText = "Select strDocStatus from docStatus Where strDocType = @strDocTypeKey"
                ' The docStatus table is keyed by the revision's strStatus used as a document
                ' type.
                cmd.Parameters.Add("@strDocTypeKey", SqlDbType.NVarChar).Value = If(SalesOrderMasterRevRelData.strStatus, String.Empty)

                ' This result acts only as a gate: a DBNull value ends the method with False
                ' before the insert runs, and the status text itself is not bound to the insert.
                vStatus = cmd.ExecuteScalar
                cmd.Parameters.Clear()

                If Convert.IsDBNull(vStatus) Then
                    bResult = False
                    Return bResult
                End If

                ' The insert text is swapped in only now, because the two lookups above needed
                ' cmd.CommandText and an empty parameter list.
                cmd.CommandText = commandSQL.ToString

                ' vParent is converted with CType, so it must hold a value convertible to
                ' Integer.
                cmd.Parameters.Add("@intParent", SqlDbType.Int).Value = CType(vParent, Integer)
                ' intChild is the revision number that was just found to be missing from intTxnNo,
                ' and intParent comes from the earlier lookup.
                cmd.Parameters.Add("@intChild", SqlDbType.Int).Value = SalesOrderMasterData.intRevTxnNo
                cmd.Parameters.Add("@strTxnNo", SqlDbType.NVarChar).Value = SalesOrderMasterData.strTxnNo
                ' The revision number is bound as in the update branch.
                cmd.Parameters.Add("@strRevisionNo", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strRevisionNo
                cmd.Parameters.Add("@dtTxnDate", SqlDbType.DateTime).Value = SalesOrderMasterRevRelData.dtTxnDate
                cmd.Parameters.Add("@strCreator", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strCreator
                cmd.Parameters.Add("@strModUser", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strModUser
                cmd.Parameters.Add("@dtModDate", SqlDbType.DateTime).Value = SalesOrderMasterRevRelData.dtModDate
                cmd.Parameters.Add("@strCustCode", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strCustCode
                cmd.Parameters.Add("@strCustName", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strCustName
                cmd.Parameters.Add("@strBillTo", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strBillTo
                cmd.Parameters.Add("@strContact", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strContact
                cmd.Parameters.Add("@strFaxNo", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strFaxNo
                cmd.Parameters.Add("@strTelNo", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strTelNo
                cmd.Parameters.Add("@strCustPoNo", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strCustPoNo
                cmd.Parameters.Add("@strPayTerm", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strPayTerm
                cmd.Parameters.Add("@strSalesRep", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strSalesRep
                cmd.Parameters.Add("@strCurrency", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strCurrency
                cmd.Parameters.Add("@strShipTo", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strShipTo
                cmd.Parameters.Add("@bShipToSame", SqlDbType.Bit).Value = SalesOrderMasterRevRelData.bShipToSame
                cmd.Parameters.Add("@dtRequestDeliveryDate", SqlDbType.DateTime).Value = SalesOrderMasterRevRelData.dtRequestDeliveryDate
                cmd.Parameters.Add("@intPriceScheme", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.intPriceScheme
                cmd.Parameters.Add("@intTaxScheme", SqlDbType.Int).Value = SalesOrderMasterRevRelData.intTaxScheme
                cmd.Parameters.Add("@TaxTxnAmount", SqlDbType.Decimal).Value = SalesOrderMasterRevRelData.TaxTxnAmount
                cmd.Parameters.Add("@strRemark", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strRemark
                cmd.Parameters.Add("@dblDeliveryCharges", SqlDbType.Decimal).Value = SalesOrderMasterRevRelData.dblDeliveryCharges
                cmd.Parameters.Add("@dblLessDeposit", SqlDbType.Decimal).Value = SalesOrderMasterRevRelData.dblLessDeposit
                cmd.Parameters.Add("@dblNetAmount", SqlDbType.Decimal).Value = SalesOrderMasterRevRelData.dblNetAmount
                cmd.Parameters.Add("@intCompanyID", SqlDbType.Int).Value = SalesOrderMasterRevRelData.intCompanyID
                cmd.Parameters.Add("@cRatio", SqlDbType.Float).Value = SalesOrderMasterRevRelData.cRatio
                cmd.Parameters.Add("@strReserveCol1", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strReserveCol1
                cmd.Parameters.Add("@strReserveCol2", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strReserveCol2
                cmd.Parameters.Add("@strReserveCol3", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strReserveCol3
                cmd.Parameters.Add("@strReserveCol4", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strReserveCol4
                cmd.Parameters.Add("@strReserveCol5", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strReserveCol5
                cmd.Parameters.Add("@strReserveCol6", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strReserveCol6
                cmd.Parameters.Add("@strReserveCol7", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strReserveCol7
                cmd.Parameters.Add("@strReserveCol8", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strReserveCol8
                ' This uses the same 1999-01-01 00:00 rule as the update branch: that exact date
                ' is written as NULL for both reserve date columns.
                If SalesOrderMasterRevRelData.dtReserveCol9 = CType("1999-01-01 00:00", Date) Then
                    cmd.Parameters.Add("@dtReserveCol9", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmd.Parameters.Add("@dtReserveCol9", SqlDbType.DateTime).Value = SalesOrderMasterRevRelData.dtReserveCol9
                End If
                If SalesOrderMasterRevRelData.dtReserveCol10 = CType("1999-01-01 00:00", Date) Then
                    cmd.Parameters.Add("@dtReserveCol10", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmd.Parameters.Add("@dtReserveCol10", SqlDbType.DateTime).Value = SalesOrderMasterRevRelData.dtReserveCol10
                End If
                cmd.Parameters.Add("@dblReservecol11", SqlDbType.Float).Value = SalesOrderMasterRevRelData.dblReservecol11
                cmd.Parameters.Add("@dblReservecol12", SqlDbType.Float).Value = SalesOrderMasterRevRelData.dblReservecol12
                cmd.Parameters.Add("@dblReservecol13", SqlDbType.Float).Value = SalesOrderMasterRevRelData.dblReservecol13
                cmd.Parameters.Add("@dblReservecol14", SqlDbType.Float).Value = SalesOrderMasterRevRelData.dblReservecol14
                cmd.Parameters.Add("@strReserveCol15", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strReserveCol15
                ' As in the update branch, only -1 counts as failure; the insert's row count is
                ' not otherwise checked.
                intInsertResult = cmd.ExecuteNonQuery

                If intInsertResult = -1 Then
                    bResult = False
                End If

            End If

            '---To update CPMSys intNewDB14 to those new company code
            If SalesOrderMasterRevRelData.strSalesRep.ToString.Trim <> String.Empty Then
                ' The register step runs after either branch, even when bResult is already False,
                ' because neither failure path returns early. strSalesRep must not be Nothing,
                ' since calling ToString on it throws a NullReferenceException that is not caught
                ' here. A rep that is blank after trimming skips the step. The statement inserts
                ' the rep and company pair only if that pair is not already registered.
                cmd.CommandText = " IF NOT EXISTS (Select null from CPMSys_Register where strCode = @strCode and intCompanyID=@intCompanyID)" & _
                   " Insert Into CPMSys_Register (strCode, intCompanyID) Values (@strCode, @intCompanyID)"
                ' @strCode is added here. @intCompanyID already exists on the command and is set
                ' by name.
                cmd.Parameters.Add("@strCode", SqlDbType.NVarChar).Value = SalesOrderMasterRevRelData.strSalesRep
                cmd.Parameters("@intCompanyID").Value = SalesOrderMasterRevRelData.intCompanyID
                ' An IF NOT EXISTS ... INSERT batch returns no result set, so ExecuteScalar gives
                ' Nothing, and CType turns Nothing into 0. The next branch is therefore taken
                ' whenever this statement completes without a SqlException.
                vParam = cmd.ExecuteScalar
                If CType(vParam, Integer) = 0 Then      'New record create
                    ' This sets intNewDB14 to its current value on the matching CPMSys_Register
                    ' row. The two parameters are set by name to the same rep and company values
                    ' as in the statement before.
                    cmd.CommandText = " Update CPMSys_Register Set intNewDB14 = intNewDB14 " & _
                        "Where strCode=@strCode and intCompanyID=@intCompanyID"
                    cmd.Parameters("@strCode").Value = SalesOrderMasterRevRelData.strSalesRep
                    cmd.Parameters("@intCompanyID").Value = SalesOrderMasterRevRelData.intCompanyID
                    intRegisterResult = cmd.ExecuteNonQuery
                    ' The same -1 test as the header writes applies here. A zero-row update leaves
                    ' the result unchanged.
                    If intRegisterResult = -1 Then
                        bResult = False
                    End If
                End If
            End If
        Catch ex As SqlException
            ' Only SqlException is handled here. Cast failures, null references and a closed
            ' connection propagate to the caller without the message box. Because MsgBox shows a
            ' modal dialog, this method needs an interactive session.
            bResult = False
            MsgBox(ex.Message)
        End Try

        ' A True result means each check that ran passed; it does not confirm that any row was
        ' actually changed.
        Return bResult
    End Function

    ''' <summary>
    ''' Runs the given SQL text on dbset's connection and returns the first column of the first row.
    ''' SaveMasterRev does not call this helper and uses its own command instead. dbset is passed
    ''' ByRef but is only read. The connection must already be open.
    ''' </summary>
    Public Function ExecuteScalar(ByRef dbset As DBsetting, ByVal sqlstring As String) As Object
        ' The result stays Nothing when the query returns no rows and also when a SqlException is
        ' caught, so callers cannot tell those two cases apart from the return value.
        Dim returnValue As Object = Nothing
        Try
            Dim cmd As New SqlClient.SqlCommand
            cmd.Connection = dbset.DBConnection
            cmd.CommandText = sqlstring
            ' A row whose first column is NULL yields DBNull.Value rather than Nothing. This is
            ' the same case that SaveMasterRev tests with Convert.IsDBNull.
            returnValue = cmd.ExecuteScalar
        Catch ex As SqlException
            ' The error is shown to the user and swallowed. Other exception types, such as an
            ' unopened connection, are not caught and reach the caller.
            MsgBox(ex.Message)
        End Try
        Return returnValue
    End Function

#End Region

End Class

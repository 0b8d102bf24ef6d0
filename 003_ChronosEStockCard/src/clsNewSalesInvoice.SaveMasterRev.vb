' Writes a revised sales invoice header to tblSalesInvoiceTableMaster from the first element of
' m_MasterRevList, keyed by m_MasterRow.intRevTxnNo. Both of those are fields shared across the
' partial class and must be filled before the call. The steps run in a fixed order on the caller's
' open connection: a count decides between UPDATE and INSERT, the sales rep is registered in
' tblsalesrep, RepostInvoice runs when the row asks for it, and Audit.SaveAuditTrail records the
' new net amount. A single SqlCommand carries every statement. Its parameters pile up from step to
' step, and the sales rep step depends on that.
#Region "Imports"
Imports System.Text
Imports System.Data.SqlClient
#End Region

Partial Public Class clsNewSalesInvoice



    ''' <summary>
    ''' Saves the revised header from the first detail row, then registers the sales rep, reposts if
    ''' flagged, and audits the revision. dbset.DBConnection must already be open. Returns False
    ''' when there is no revision number or no detail rows, or when a step fails.
    ''' </summary>
    Public Function SaveMasterRev(ByVal dbset As DBsetting) As Boolean
        ' The result starts True, and each failing step sets it to False. Only the lookup and
        ' repost failures stop the method early.
        SaveMasterRev = True

        ' Holds the result of each count query. It is used first for the header lookup and again
        ' for the sales rep lookup. Both queries are count(*), which always returns one row, so
        ' CInt always receives a number.
        Dim id As Object
        ' Holds the header values. Every column written below is read from this one revision row
        ' rather than from m_MasterRow, except for the transaction keys.
        Dim mastertable As SalesInvoiceRevRelTable
        ' One command serves every statement in this method. Its Parameters collection is never
        ' cleared, so each later statement carries the parameters added before it, and a name
        ' reused in a later statement must be set by name rather than added again.
        Dim rcmd As SqlCommand
        ' Row count from the UPDATE. ExecuteNonQuery returns the number of affected rows.
        Dim res As Integer
        ' Raw ExecuteScalar result of the transaction-number lookup. It is kept as Object so that
        ' the DBNull check can run before the CInt conversion.
        Dim stroutTxnNo As Object
        ' Raw ExecuteScalar result of the revision-link lookup. It is tested for DBNull and then
        ' converted to Int for the status column.
        Dim stroutstatus As Object
        Dim sb As StringBuilder
        ' Row count from the header INSERT. It is tested for -1 in the same way as res.
        Dim xbResult2 As Integer
        ' Row count from the tblsalesrep INSERT.
        Dim xbResult3 As Integer

        ' Only SqlException is caught below. Any other exception, such as a failed CType or CInt
        ' conversion, leaves the method without a message and without a return value, and the
        ' caller must handle it.
        Try
            ' The builder is filled only in the INSERT branch. The UPDATE text is a single
            ' literal.
            sb = New StringBuilder
            ' The command gets its connection only after the guard passes, so the guard itself
            ' touches no database.
            rcmd = New SqlCommand

            ' Either condition means there is nothing to save, so nothing is written. Because Or
            ' evaluates both sides, m_MasterRevList must not be Nothing even when intRevTxnNo is -1.
            If m_MasterRow.intRevTxnNo = -1 Or m_MasterRevList.Count = 0 Then
                SaveMasterRev = False
            Else
                ' Inside this Else the list holds at least one element, so the check below always
                ' assigns mastertable before any of its members are read.
                mastertable = Nothing

                If m_MasterRevList.Count > 0 Then
                    ' Only the first element supplies header values. CType throws if that element
                    ' is not a SalesInvoiceRevRelTable.
                    mastertable = CType(m_MasterRevList(0), SalesInvoiceRevRelTable)
                End If

                ' The connection belongs to the caller. This method neither opens nor closes it,
                ' and every statement below depends on it being open already.
                rcmd.Connection = dbset.DBConnection
                ' The revision number is joined into the SQL text here, while the later statements
                ' bind it as a parameter.
                rcmd.CommandText = "Select count(*) from tblSalesInvoiceTableMaster where intTxnNo=" & m_MasterRow.intRevTxnNo & ""
                ' ExecuteScalar returns the single count. For example, 1 means a row with intTxnNo
                ' equal to the revision number already exists, which selects the UPDATE branch.
                id = rcmd.ExecuteScalar()
                ' An existing row whose intTxnNo equals the revision number is updated in place.
                ' Otherwise a new header row is inserted.
                If CInt(id) > 0 Then
                    ' The UPDATE leaves strTxnNo, intRevTxnNo, strCreator and dtTxnDate untouched,
                    ' and it writes the status text as it stands. The INSERT branch sets all four
                    ' of those columns and stores a looked-up Int for the status instead.
                    rcmd.CommandText = "UPDATE tblSalesInvoiceTableMaster SET strRevisionNo=@strRevisionNo, strStatus=@strStatus, strModUser=@strModUser, " & _
                                        "dtModDate=@dtModDate, bMultipleCust=@bMultipleCust, strRemark=@strRemark, " & _
                                        "strCustCode=@strCustCode, strCustName=@strCustName, strBillTo=@strBillTo, " & _
                                        "strContact=@strContact, strFaxNo=@strFaxNo, strTelNo=@strTelNo, strCustPoNo=@strCustPoNo, " & _
                                        "strPayTerm=@strPayTerm, strSalesRep=@strSalesRep, strCurrency=@strCurrency, strShipTo=@strShipTo, " & _
                                        "bShipToSame=@bShipToSame, intCompanyID=@intCompanyID, DeliveryCharges=@DeliveryCharges, " & _
                                        "LessDeposit=@LessDeposit, NetAmount=@NetAmount, ReceiveAmount=@ReceiveAmount, TxnTaxAmount=@TxnTaxAmount, " & _
                                        "TxnTaxScheme=@TxnTaxScheme, cratio=@cratio, " & _
                                        "strReserveCol1=@strReserveCol1, strReserveCol2=@strReserveCol2, " & _
                                        "strReserveCol3=@strReserveCol3, strReserveCol4=@strReserveCol4, " & _
                                        "strReserveCol5=@strReserveCol5, strReserveCol6=@strReserveCol6, " & _
                                        "strReserveCol7=@strReserveCol7, strReserveCol8=@strReserveCol8, " & _
                                        "dtReserveCol9=@dtReserveCol9, dtReserveCol10=@dtReserveCol10, InvoiceDate=@InvoiceDate," & _
                                        "dblReservecol11=@dblReservecol11, dblReservecol12=@dblReservecol12, " & _
                                        "dblReservecol13=@dblReservecol13, dblReservecol14=@dblReservecol14, " & _
                                        "strReserveCol15=@strReserveCol15 WHERE intTxnNo=@intTxnNo"
                    ' SqlClient binds parameters by name, so the order of these Add calls does not
                    ' have to follow the order of the placeholders in the SQL text.
                    rcmd.Parameters.Add("@intTxnNo", SqlDbType.Int).Value = m_MasterRow.intRevTxnNo
                    rcmd.Parameters.Add("@strRevisionNo", SqlDbType.NVarChar).Value = mastertable.strRevisionNo
                    rcmd.Parameters.Add("@strStatus", SqlDbType.NVarChar).Value = mastertable.strStatus
                    rcmd.Parameters.Add("@strModUser", SqlDbType.NVarChar).Value = mastertable.strModUser
                    rcmd.Parameters.Add("@dtModDate", SqlDbType.DateTime).Value = mastertable.dtModDate
                    ' Converts the Boolean to an explicit 1 or 0 for the Bit column.
                    If mastertable.bMultipleCust Then
                        rcmd.Parameters.Add("@bMultipleCust", SqlDbType.Bit).Value = 1
                    Else
                        rcmd.Parameters.Add("@bMultipleCust", SqlDbType.Bit).Value = 0
                    End If
                    rcmd.Parameters.Add("@strRemark", SqlDbType.NVarChar).Value = mastertable.strRemark
                    rcmd.Parameters.Add("@strCustCode", SqlDbType.NVarChar).Value = mastertable.strCustCode
                    rcmd.Parameters.Add("@strCustName", SqlDbType.NVarChar).Value = mastertable.strCustName
                    rcmd.Parameters.Add("@strBillTo", SqlDbType.NVarChar).Value = mastertable.strBillTo
                    rcmd.Parameters.Add("@strContact", SqlDbType.NVarChar).Value = mastertable.strContact
                    rcmd.Parameters.Add("@strFaxNo", SqlDbType.NVarChar).Value = mastertable.strFaxNo
                    rcmd.Parameters.Add("@strTelNo", SqlDbType.NVarChar).Value = mastertable.strTelNo
                    rcmd.Parameters.Add("@strCustPoNo", SqlDbType.NVarChar).Value = mastertable.strCustPoNo
                    rcmd.Parameters.Add("@strPayTerm", SqlDbType.NVarChar).Value = mastertable.strPayTerm
                    rcmd.Parameters.Add("@strSalesRep", SqlDbType.NVarChar).Value = mastertable.strSalesRep
                    rcmd.Parameters.Add("@strCurrency", SqlDbType.NVarChar).Value = mastertable.strCurrency
                    rcmd.Parameters.Add("@strShipTo", SqlDbType.NVarChar).Value = mastertable.strShipTo
                    ' The Boolean is passed without conversion. SqlClient maps True and False onto
                    ' the Bit column as 1 and 0.
                    rcmd.Parameters.Add("@bShipToSame", SqlDbType.Bit).Value = mastertable.bShipToSame
                    rcmd.Parameters.Add("@intCompanyID", SqlDbType.Int).Value = mastertable.intCompanyID
                    rcmd.Parameters.Add("@DeliveryCharges", SqlDbType.Decimal).Value = mastertable.DeliveryCharges
                    rcmd.Parameters.Add("@LessDeposit", SqlDbType.Decimal).Value = mastertable.LessDeposit
                    rcmd.Parameters.Add("@NetAmount", SqlDbType.Decimal).Value = mastertable.NetAmount
                    rcmd.Parameters.Add("@ReceiveAmount", SqlDbType.Decimal).Value = mastertable.ReceiveAmount
                    rcmd.Parameters.Add("@TxnTaxAmount", SqlDbType.Decimal).Value = mastertable.TxnTaxAmount
                    rcmd.Parameters.Add("@TxnTaxScheme", SqlDbType.NVarChar).Value = mastertable.TxnTaxScheme
                    ' cratio goes to a Float parameter and the money fields to Decimal. If a
                    ' column type changes, the matching SqlDbType must change with it.
                    rcmd.Parameters.Add("@cratio", SqlDbType.Float).Value = mastertable.cratio
                    rcmd.Parameters.Add("@strReserveCol1", SqlDbType.NVarChar).Value = mastertable.strReserveCol1
                    rcmd.Parameters.Add("@strReserveCol2", SqlDbType.NVarChar).Value = mastertable.strReserveCol2
                    rcmd.Parameters.Add("@strReserveCol3", SqlDbType.NVarChar).Value = mastertable.strReserveCol3
                    rcmd.Parameters.Add("@strReserveCol4", SqlDbType.NVarChar).Value = mastertable.strReserveCol4
                    rcmd.Parameters.Add("@strReserveCol5", SqlDbType.NVarChar).Value = mastertable.strReserveCol5
                    rcmd.Parameters.Add("@strReserveCol6", SqlDbType.NVarChar).Value = mastertable.strReserveCol6
                    rcmd.Parameters.Add("@strReserveCol7", SqlDbType.NVarChar).Value = mastertable.strReserveCol7
                    rcmd.Parameters.Add("@strReserveCol8", SqlDbType.NVarChar).Value = mastertable.strReserveCol8
                    ' An unset Date holds the type default of 1 January 0001 at midnight. SQL
                    ' Server datetime cannot store a year before 1753, so that default is sent as
                    ' NULL instead of raising an out-of-range error.
                    If mastertable.dtReserveCol9 = CDate("#12:00:00 AM#") Then
                        rcmd.Parameters.Add("@dtReserveCol9", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        rcmd.Parameters.Add("@dtReserveCol9", SqlDbType.DateTime).Value = mastertable.dtReserveCol9
                    End If
                    ' The same NULL rule applies to the second reserve date.
                    If mastertable.dtReserveCol10 = CDate("#12:00:00 AM#") Then
                        rcmd.Parameters.Add("@dtReserveCol10", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        rcmd.Parameters.Add("@dtReserveCol10", SqlDbType.DateTime).Value = mastertable.dtReserveCol10
                    End If
                    ' The same NULL rule applies to the invoice date, so a header saved without a
                    ' date stores NULL.
                    If mastertable.InvoiceDate = CDate("#12:00:00 AM#") Then
                        rcmd.Parameters.Add("@InvoiceDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        rcmd.Parameters.Add("@InvoiceDate", SqlDbType.DateTime).Value = mastertable.InvoiceDate
                    End If
                    rcmd.Parameters.Add("@dblReservecol11", SqlDbType.Float).Value = mastertable.dblReservecol11
                    rcmd.Parameters.Add("@dblReservecol12", SqlDbType.Float).Value = mastertable.dblReservecol12
                    rcmd.Parameters.Add("@dblReservecol13", SqlDbType.Float).Value = mastertable.dblReservecol13
                    rcmd.Parameters.Add("@dblReservecol14", SqlDbType.Float).Value = mastertable.dblReservecol14
                    rcmd.Parameters.Add("@strReserveCol15", SqlDbType.NVarChar).Value = mastertable.strReserveCol15
                    ' The UPDATE matches on intTxnNo only, and the count above showed that at
                    ' least one such row exists.
                    res = rcmd.ExecuteNonQuery()
                    ' ExecuteNonQuery returns -1 only when no row count is reported. An UPDATE
                    ' that matches no rows returns 0, which is not treated as a failure here.
                    If res = -1 Then
                        ' The method does not exit here. The sales rep step, the repost and the
                        ' audit still run with the result already False.
                        SaveMasterRev = False
                    End If
                Else
                    ' The INSERT text is built here but runs only after both lookups below
                    ' succeed.
                    sb.Append("INSERT INTO tblSalesInvoiceTableMaster (strTxnNo, intRevTxnNo, strRevisionNo, strStatus, strCreator, ")
                    ' The column list continues across several Append calls. Each trailing space
                    ' keeps the joined names apart in the final text.
                    sb.Append("dtTxnDate, strModUser, dtModDate, bMultipleCust, strCustCode, strCustName, strBillTo, strContact, ")
                    sb.Append("strFaxNo, strTelNo, strCustPoNo, strPayTerm, strSalesRep, strCurrency, ")
                    sb.Append("strShipTo, bShipToSame, intCompanyID, DeliveryCharges, LessDeposit, NetAmount, ReceiveAmount, TxnTaxAmount, ")
                    sb.Append("TxnTaxScheme, cratio, strReserveCol1, strReserveCol2, strReserveCol3, strReserveCol4, strReserveCol5, ")
                    sb.Append("strReserveCol6, strReserveCol7, strReserveCol8, dtReserveCol9, dtReserveCol10, InvoiceDate, dblReservecol11, ")
                    sb.Append("dblReservecol12, dblReservecol13, dblReservecol14, strReserveCol15, strRemark) ")
                    ' Each placeholder in VALUES must sit at the same position as its column in
                    ' the list above. Binding by name does not fix a mismatch in position between
                    ' the two lists.
                    sb.Append("VALUES (@strTxnNo, @intRevTxnNo, @strRevisionNo, @strStatus, @strCreator, ")
                    sb.Append("@dtTxnDate, @strModUser, @dtModDate, @bMultipleCust, @strCustCode, @strCustName, @strBillTo, @strContact, ")
                    sb.Append("@strFaxNo, @strTelNo, @strCustPoNo, @strPayTerm, @strSalesRep, @strCurrency, ")
                    sb.Append("@strShipTo, @bShipToSame, @intCompanyID, @DeliveryCharges, @LessDeposit, @NetAmount, @ReceiveAmount, @TxnTaxAmount, ")
                    sb.Append("@TxnTaxScheme, @cratio, @strReserveCol1, @strReserveCol2, @strReserveCol3, @strReserveCol4, @strReserveCol5, ")
                    sb.Append("@strReserveCol6, @strReserveCol7, @strReserveCol8, @dtReserveCol9, @dtReserveCol10, @InvoiceDate, @dblReservecol11, ")
                    sb.Append("@dblReservecol12, @dblReservecol13, @dblReservecol14, @strReserveCol15, @strRemark)")

                    ' The lookup parameter has its own name, distinct from the @strTxnNo that the
                    ' INSERT adds later. This lets both stay on the shared command without
                    ' clashing.
                    rcmd.CommandText = "Select strTxnNo from tblSalesInvoiceTableMaster where strTxnNo=@strTxnNoLookup and intTxnNo=" & m_MasterRow.intRevTxnNo & ""
                    rcmd.Parameters.Add("@strTxnNoLookup", SqlDbType.NVarChar).Value = m_MasterRow.strTxnNo
                    ' The scalar is the strTxnNo of the first matching row, compared as NVarChar
                    ' against m_MasterRow.strTxnNo.
                    stroutTxnNo = rcmd.ExecuteScalar()
                    ' A NULL stored transaction number ends the method with False before anything
                    ' is inserted.
                    If Convert.IsDBNull(stroutTxnNo) Then
                        SaveMasterRev = False
                        Exit Function
                    Else
                        ' The status text is matched against strRevisionNo in
                        ' tblSalesInvoiceRevRelTable. @strStatusLookup is kept separate from the
                        ' @strStatus used by the INSERT.
                        rcmd.CommandText = "Select intRevTxnNo from tblSalesInvoiceRevRelTable where strRevisionNo=@strStatusLookup"
                        rcmd.Parameters.Add("@strStatusLookup", SqlDbType.NVarChar).Value = mastertable.strStatus
                        ' The first matching row's intRevTxnNo is returned, and it becomes the
                        ' stored status value below.
                        stroutstatus = rcmd.ExecuteScalar()
                        ' A NULL revision link for this status ends the method with False before
                        ' anything is inserted.
                        If Convert.IsDBNull(stroutstatus) Then
                            SaveMasterRev = False
                            Exit Function
                        End If

                        ' Switching CommandText keeps both lookup parameters on the command. The
                        ' INSERT text does not reference them.
                        rcmd.CommandText = sb.ToString
                        ' CInt needs the stored transaction number to be numeric text. Non-numeric
                        ' text raises InvalidCastException, which the SqlException handler below
                        ' does not catch, so it reaches the caller.
                        rcmd.Parameters.Add("@strTxnNo", SqlDbType.Int).Value = CInt(stroutTxnNo)
                        ' The new row's intRevTxnNo is the same revision number that the count
                        ' found no intTxnNo match for. intTxnNo is not in the column list, so the
                        ' INSERT supplies no value for it.
                        rcmd.Parameters.Add("@intRevTxnNo", SqlDbType.Int).Value = m_MasterRow.intRevTxnNo
                        ' strRevisionNo comes from the revision row and is not derived from the
                        ' looked-up values.
                        rcmd.Parameters.Add("@strRevisionNo", SqlDbType.NVarChar).Value = mastertable.strRevisionNo
                        ' The status column receives the intRevTxnNo of the revision row whose
                        ' strRevisionNo equals the status text, not the status text itself.
                        rcmd.Parameters.Add("@strStatus", SqlDbType.Int).Value = CInt(stroutstatus)
                        ' Only the INSERT writes the transaction date and the creator. A later
                        ' UPDATE of the same row leaves both as they are.
                        rcmd.Parameters.Add("@dtTxnDate", SqlDbType.DateTime).Value = mastertable.dtTxnDate
                        rcmd.Parameters.Add("@strCreator", SqlDbType.NVarChar).Value = mastertable.strCreator
                        rcmd.Parameters.Add("@strModUser", SqlDbType.NVarChar).Value = mastertable.strModUser
                        rcmd.Parameters.Add("@dtModDate", SqlDbType.DateTime).Value = mastertable.dtModDate
                        ' The same Boolean-to-Bit conversion as in the UPDATE branch.
                        If mastertable.bMultipleCust Then
                            rcmd.Parameters.Add("@bMultipleCust", SqlDbType.Bit).Value = 1
                        Else
                            rcmd.Parameters.Add("@bMultipleCust", SqlDbType.Bit).Value = 0
                        End If
                        rcmd.Parameters.Add("@strCustCode", SqlDbType.NVarChar).Value = mastertable.strCustCode
                        rcmd.Parameters.Add("@strCustName", SqlDbType.NVarChar).Value = mastertable.strCustName
                        rcmd.Parameters.Add("@strBillTo", SqlDbType.NVarChar).Value = mastertable.strBillTo
                        rcmd.Parameters.Add("@strContact", SqlDbType.NVarChar).Value = mastertable.strContact
                        rcmd.Parameters.Add("@strFaxNo", SqlDbType.NVarChar).Value = mastertable.strFaxNo
                        rcmd.Parameters.Add("@strTelNo", SqlDbType.NVarChar).Value = mastertable.strTelNo
                        rcmd.Parameters.Add("@strCustPoNo", SqlDbType.NVarChar).Value = mastertable.strCustPoNo
                        rcmd.Parameters.Add("@strPayTerm", SqlDbType.NVarChar).Value = mastertable.strPayTerm
                        rcmd.Parameters.Add("@strSalesRep", SqlDbType.NVarChar).Value = mastertable.strSalesRep
                        rcmd.Parameters.Add("@strCurrency", SqlDbType.NVarChar).Value = mastertable.strCurrency
                        rcmd.Parameters.Add("@strShipTo", SqlDbType.NVarChar).Value = mastertable.strShipTo
                        rcmd.Parameters.Add("@bShipToSame", SqlDbType.Bit).Value = mastertable.bShipToSame
                        rcmd.Parameters.Add("@intCompanyID", SqlDbType.Int).Value = mastertable.intCompanyID
                        ' These Decimal parameters have no precision or scale set, so SqlClient
                        ' takes them from each value it sends.
                        rcmd.Parameters.Add("@DeliveryCharges", SqlDbType.Decimal).Value = mastertable.DeliveryCharges
                        rcmd.Parameters.Add("@LessDeposit", SqlDbType.Decimal).Value = mastertable.LessDeposit
                        rcmd.Parameters.Add("@NetAmount", SqlDbType.Decimal).Value = mastertable.NetAmount
                        rcmd.Parameters.Add("@ReceiveAmount", SqlDbType.Decimal).Value = mastertable.ReceiveAmount
                        rcmd.Parameters.Add("@TxnTaxAmount", SqlDbType.Decimal).Value = mastertable.TxnTaxAmount
                        rcmd.Parameters.Add("@TxnTaxScheme", SqlDbType.NVarChar).Value = mastertable.TxnTaxScheme
                        rcmd.Parameters.Add("@cratio", SqlDbType.Float).Value = mastertable.cratio
                        rcmd.Parameters.Add("@strReserveCol1", SqlDbType.NVarChar).Value = mastertable.strReserveCol1
                        rcmd.Parameters.Add("@strReserveCol2", SqlDbType.NVarChar).Value = mastertable.strReserveCol2
                        rcmd.Parameters.Add("@strReserveCol3", SqlDbType.NVarChar).Value = mastertable.strReserveCol3
                        rcmd.Parameters.Add("@strReserveCol4", SqlDbType.NVarChar).Value = mastertable.strReserveCol4
                        rcmd.Parameters.Add("@strReserveCol5", SqlDbType.NVarChar).Value = mastertable.strReserveCol5
                        rcmd.Parameters.Add("@strReserveCol6", SqlDbType.NVarChar).Value = mastertable.strReserveCol6
                        rcmd.Parameters.Add("@strReserveCol7", SqlDbType.NVarChar).Value = mastertable.strReserveCol7
                        rcmd.Parameters.Add("@strReserveCol8", SqlDbType.NVarChar).Value = mastertable.strReserveCol8
                        ' The same rule as in the UPDATE branch applies: the default Date value is
                        ' sent as NULL so that datetime accepts it.
                        If mastertable.dtReserveCol9 = CDate("#12:00:00 AM#") Then
                            rcmd.Parameters.Add("@dtReserveCol9", SqlDbType.DateTime).Value = DBNull.Value
                        Else
                            rcmd.Parameters.Add("@dtReserveCol9", SqlDbType.DateTime).Value = mastertable.dtReserveCol9
                        End If
                        If mastertable.dtReserveCol10 = CDate("#12:00:00 AM#") Then
                            rcmd.Parameters.Add("@dtReserveCol10", SqlDbType.DateTime).Value = DBNull.Value
                        Else
                            rcmd.Parameters.Add("@dtReserveCol10", SqlDbType.DateTime).Value = mastertable.dtReserveCol10
                        End If
                        If mastertable.InvoiceDate = CDate("#12:00:00 AM#") Then
                            rcmd.Parameters.Add("@InvoiceDate", SqlDbType.DateTime).Value = DBNull.Value
                        Else
                            rcmd.Parameters.Add("@InvoiceDate", SqlDbType.DateTime).Value = mastertable.InvoiceDate
                        End If
                        rcmd.Parameters.Add("@dblReservecol11", SqlDbType.Float).Value = mastertable.dblReservecol11
                        rcmd.Parameters.Add("@dblReservecol12", SqlDbType.Float).Value = mastertable.dblReservecol12
                        rcmd.Parameters.Add("@dblReservecol13", SqlDbType.Float).Value = mastertable.dblReservecol13
                        rcmd.Parameters.Add("@dblReservecol14", SqlDbType.Float).Value = mastertable.dblReservecol14
                        rcmd.Parameters.Add("@strReserveCol15", SqlDbType.NVarChar).Value = mastertable.strReserveCol15
                        ' strRemark is the last column in both lists, so a new column added to the
                        ' INSERT must be placed consistently in both.
                        rcmd.Parameters.Add("@strRemark", SqlDbType.NVarChar).Value = mastertable.strRemark
                        ' The INSERT runs only after both lookups have passed their DBNull checks.
                        xbResult2 = rcmd.ExecuteNonQuery()
                        ' As with the UPDATE, the method keeps going after this failure and
                        ' reaches the sales rep step.
                        If xbResult2 = -1 Then
                            SaveMasterRev = False
                        End If
                    End If
                End If

                ' Names that are blank or only whitespace skip registration.
                If mastertable.strSalesRep.ToString.Trim <> String.Empty Then
                    ' sequencename is compared by plain equality with the untrimmed name. The
                    ' emptiness check trims the name, but the stored value does not, so " Ann" and
                    ' "Ann" count as different reps.
                    rcmd.CommandText = "Select count(*) from tblsalesrep where sequencename=@strSalesRep and intCompanyID=@intCompanyID"
                    ' Setting these by name only works because both the UPDATE and INSERT branches
                    ' already added @strSalesRep and @intCompanyID to this command. Parameters are
                    ' never cleared, so the earlier ones stay attached but the query does not
                    ' reference them.
                    rcmd.Parameters("@strSalesRep").Value = mastertable.strSalesRep
                    ' The values match those bound for the header write, so the rep is registered
                    ' under the same company ID that the header row carries.
                    rcmd.Parameters("@intCompanyID").Value = mastertable.intCompanyID
                    ' The count returns one row, so id always converts to a number here.
                    id = rcmd.ExecuteScalar
                    ' The count check keeps one tblsalesrep row per name and company pair, so
                    ' repeated saves do not add duplicates.
                    If CInt(id) = 0 Then
                        ' Only this statement creates a tblsalesrep row, and only when the count
                        ' above was 0.
                        rcmd.CommandText = "INSERT INTO tblsalesrep ([sequencename], [intCompanyID]) VALUES (@strSalesRep, @intCompanyID)"
                        ' Both parameters already hold these values from the count query. Setting
                        ' them again keeps the INSERT correct even if the count query changes.
                        rcmd.Parameters("@strSalesRep").Value = mastertable.strSalesRep
                        rcmd.Parameters("@intCompanyID").Value = mastertable.intCompanyID
                        xbResult3 = rcmd.ExecuteNonQuery()
                        If xbResult3 = -1 Then
                            SaveMasterRev = False
                        End If
                    End If

                End If

                ' The repost flag, like every other header value, is read only from the first
                ' revision row.
                If mastertable.repost = True Then
                    ' A failed repost returns False before the audit entry is written. The header
                    ' and sales rep writes above stay in place, because this method opens no
                    ' transaction.
                    If RepostInvoice(dbset, m_MasterRow.strTxnNo, m_MasterRow.intRevTxnNo, mastertable.NetAmount) = False Then
                        ' RepostInvoice receives the transaction number from m_MasterRow and the
                        ' net amount from the revision row.
                        SaveMasterRev = False
                        ' Exiting here skips the audit entry. The False result is then the
                        ' caller's only sign that the repost failed.
                        Exit Function
                    End If
                End If
                ' The audit entry is written even when an earlier step set the result to False
                ' without exiting. NetAmount.ToString follows the current culture. For example,
                ' 1250.50 becomes "1250.50" where the decimal separator is a period.
                Call Audit.SaveAuditTrail(dbset, Audit.auditmodule.salesinvoice, m_MasterRow.strTxnNo, m_MasterRow.intRevTxnNo, mastertable.strModUser, "Sales Invoice has been Revised. New Net Amount: " & mastertable.NetAmount.ToString)

            End If

        Catch ex As SqlException
            ' Any SQL error, whether from a lookup, a write or the sales rep step, ends the method
            ' here. Writes that already succeeded remain, and the audit entry is not written.
            SaveMasterRev = False
            ' MsgBox blocks until the user closes it, so this method expects to run on a thread
            ' that can show a dialog.
            MsgBox(ex.Message)
        End Try
    End Function

End Class

' Writes a sales picking revision header to the la03T table, then makes sure the header's sales
' rep is listed in lareference. SaveMasterRev reads the revision transaction number from the
' master row and takes every header value from the first entry of the revision list, so both must
' be filled before the call. A count on la03T decides between updating the existing row and
' inserting a new one. A new row takes its ID from the matching la03M row and its status from
' laMetaData. One SqlCommand is used for every statement and its parameters pile up, so the
' closing lareference query reuses the @SalesRep and @CompanyID that whichever branch ran has
' already added.
Option Strict Off
Option Explicit On

Imports System.data.SqlClient
Imports DevExpress.XtraPrinting

Partial Public Class clsNewSalesPicking

    ' The master row SaveMaster numbers and the revision rows AddMasterRev queues, under this piece's names.
    Private ReadOnly Property SalesPickingMaster As SalesPickingMasterTable
        Get
            Return pSalesPickingTable
        End Get
    End Property

    ''' <summary>
    ''' Held as an untyped ArrayList, so SaveMasterRev casts its first item with DirectCast, which
    ''' throws InvalidCastException if some other type was queued.
    ''' </summary>
    Private ReadOnly Property SalesPickingRevMaster As ArrayList
        Get
            Return pSalesPickingRevRelMasterTable
        End Get
    End Property

    ''' <summary>
    ''' Saves the first queued revision header. If a la03T row already exists for intRevTxnNo, that
    ''' row is updated; otherwise a new la03T row is inserted. A sales rep that is not yet listed
    ''' is then added to lareference. The connection must already be open. Returns False when there
    ''' is no revision number, the list is empty, a lookup fails or a SqlException occurs.
    ''' </summary>
    Public Function SaveMasterRev(ByRef sqlconn As SqlClient.SqlConnection) As Boolean

        ' Starts True and is only ever cleared by a failing step, so a run that reaches the end
        ' with no failure returns True.
        Dim bIsSuccess As Boolean = True
        Dim obj As Object
        ' Each lookup keeps its own result: objj and objjjjj hold la01 ids, objjj the la03M id and
        ' objjjj the laMetaData status id.
        Dim objj As Object
        Dim objjj As Object
        Dim objjjj As Object
        Dim objjjjj As Object
        ' Filled only on the insert path, where the INSERT text is built in pieces and assigned to
        ' the command after the lookups.
        Dim sbQueryString As New System.Text.StringBuilder

        Dim iCmd As Integer
        ' One command serves every statement below and its Parameters collection is never cleared.
        ' Each parameter is therefore added once per run, and later statements only reassign the
        ' values of parameters already present.
        Dim sqlcmd As New SqlClient.SqlCommand

        Try
            ' Or evaluates both sides. Either a revision number of -1 or an empty list ends the
            ' call with False before the connection is used.
            If SalesPickingMaster.intRevTxnNo = -1 Or SalesPickingRevMaster.Count = 0 Then
                bIsSuccess = False
                Return bIsSuccess
            End If
            Dim orm As New SalesPickingRevRelTable
            ' Only item 0 is saved; later entries in the list are not read here.
            If SalesPickingRevMaster.Count > 0 Then
                Dim obj1 As Object = SalesPickingRevMaster.Item(0)
                orm = DirectCast(obj1, SalesPickingRevRelTable)
            End If
            sqlcmd.Connection = sqlconn
            ' The revision number doubles as the la03T Txnno. A count above zero means this
            ' revision header was already written and selects the update; zero selects the insert.
            sqlcmd.CommandText = "SELECT Count(id) FROM la03T WHERE Txnno = " & CStr(SalesPickingMaster.intRevTxnNo) & " "
            obj = sqlcmd.ExecuteScalar
            If CInt(obj) > 0 Then
                ' Operation task and master company id select the la01 row. The task text passes
                ' through FixApostrophe because it sits inside a quoted literal.
                sqlcmd.CommandText = "SELECT la01ID FROM la01 WHERE strTxnCode ='" & FixApostrophe(orm.strOperationTask) & "' AND intCompanyID=" & CStr(SalesPickingMaster.intCompanyID) & " "
                objj = sqlcmd.ExecuteScalar
                ' ExecuteScalar returns Nothing when no row matches, which is not DBNull, so that
                ' case reaches CInt and becomes 0. Only a stored NULL la01ID is sent as a database
                ' NULL.
                If Convert.IsDBNull(objj) Then
                    sqlcmd.Parameters.Add("@JobD", Data.SqlDbType.Int).Value = System.DBNull.Value

                Else
                    sqlcmd.Parameters.Add("@JobD", Data.SqlDbType.Int).Value = CInt(objj)

                End If

                ' Overwrites the header columns from the revision entry. Creator, location, active
                ' flag, user, group, department and prefix are not in the SET list, so they keep
                ' what the insert wrote.
                sqlcmd.CommandText = "UPDATE la03T SET strCustCode = @Customer, strContact = @Contact, strTelNo = @Tel, strFaxNo = @Fax, strCurrency = @Currency, strBillTo = @BillTo, strShipTo = @ShipTo, strSalesRep = @SalesRep, strRemark = @Remark, dtTxnDate = @TxnDate, strPayTerm = @PayTerm, strModUser = @ModUser, dtModDate = @ModDate, strRevisionNo = @RevisionNo, strStatus = @Status, IsShipToSameAsBillTo = @IsShipToSameAsBillTo, strCustPONo = @CustomerPONo, CompanyID = @CompanyID, strReserveCol1 = @ReserveCol1, strReserveCol2 = @ReserveCol2, strReserveCol3 = @ReserveCol3, strReserveCol4 = @ReserveCol4, strReserveCol5 = @ReserveCol5, strReserveCol6 = @ReserveCol6, strReserveCol7 = @ReserveCol7, strReserveCol8 = @ReserveCol8, dtReserveCol9 = @ReserveCol9, dtReserveCol10 = @ReserveCol10, dblReserveCol11 = @ReserveCol11, dblReserveCol12 = @ReserveCol12, dblReserveCol13 = @ReserveCol13, dblReserveCol14 = @ReserveCol14, strReserveCol15 = @ReserveCol15, MultipleCust = @MultipleCust WHERE Txnno = @Id"
                ' Keys the update by revision number, the same value the count above used.
                sqlcmd.Parameters.Add("@Id", Data.SqlDbType.Int).Value = SalesPickingMaster.intRevTxnNo
                sqlcmd.Parameters.Add("@RevisionNo", Data.SqlDbType.NVarChar).Value = orm.strRevisionNo
                sqlcmd.Parameters.Add("@Status", Data.SqlDbType.NVarChar).Value = orm.strStatus
                sqlcmd.Parameters.Add("@ModUser", Data.SqlDbType.NVarChar).Value = orm.strModUser
                sqlcmd.Parameters.Add("@ModDate", Data.SqlDbType.DateTime).Value = orm.dtModDate
                ' Stored as given, time included; the insert path keeps only the date part and
                ' adds the current time.
                sqlcmd.Parameters.Add("@TxnDate", Data.SqlDbType.DateTime).Value = orm.dtTxnDate
                ' The Boolean is written as an explicit 1 or 0 for the bit column.
                If orm.bMultipleCust = True Then
                    sqlcmd.Parameters.Add("@MultipleCust", Data.SqlDbType.Bit).Value = 1
                Else
                    sqlcmd.Parameters.Add("@MultipleCust", Data.SqlDbType.Bit).Value = 0
                End If
                sqlcmd.Parameters.Add("@Remark", Data.SqlDbType.NVarChar).Value = orm.strRemark
                sqlcmd.Parameters.Add("@Customer", Data.SqlDbType.NVarChar).Value = orm.strCustCode
                sqlcmd.Parameters.Add("@strCustName", Data.SqlDbType.NVarChar).Value = orm.strCustName
                sqlcmd.Parameters.Add("@BillTo", Data.SqlDbType.NVarChar).Value = orm.strBillTo
                sqlcmd.Parameters.Add("@Contact", Data.SqlDbType.NVarChar).Value = orm.strContact
                sqlcmd.Parameters.Add("@Fax", Data.SqlDbType.NVarChar).Value = orm.strFaxNo
                sqlcmd.Parameters.Add("@Tel", Data.SqlDbType.NVarChar).Value = orm.strTelNo
                sqlcmd.Parameters.Add("@CustomerPONo", Data.SqlDbType.NVarChar).Value = orm.strCustPoNo
                sqlcmd.Parameters.Add("@PayTerm", Data.SqlDbType.NVarChar).Value = orm.strPayTerm
                sqlcmd.Parameters.Add("@SalesRep", Data.SqlDbType.NVarChar).Value = orm.strSalesRep
                sqlcmd.Parameters.Add("@Currency", Data.SqlDbType.NVarChar).Value = orm.strCurrency
                sqlcmd.Parameters.Add("@ShipTo", Data.SqlDbType.NVarChar).Value = orm.strShipTo
                sqlcmd.Parameters.Add("@IsShipToSameAsBillTo", Data.SqlDbType.Bit).Value = orm.bShipToSame
                ' The company written here comes from the revision entry, while the la01 lookup
                ' above used the master's company id.
                sqlcmd.Parameters.Add("@CompanyID", Data.SqlDbType.Int).Value = orm.intCompanyID
                sqlcmd.Parameters.Add("@intPriority", Data.SqlDbType.NVarChar).Value = orm.Priority
                sqlcmd.Parameters.Add("@intPickBy", Data.SqlDbType.NVarChar).Value = orm.PickBy
                sqlcmd.Parameters.Add("@ReserveCol1", Data.SqlDbType.NVarChar).Value = orm.strReserveCol1
                sqlcmd.Parameters.Add("@ReserveCol2", Data.SqlDbType.NVarChar).Value = orm.strReserveCol2
                sqlcmd.Parameters.Add("@ReserveCol3", Data.SqlDbType.NVarChar).Value = orm.strReserveCol3
                sqlcmd.Parameters.Add("@ReserveCol4", Data.SqlDbType.NVarChar).Value = orm.strReserveCol4
                sqlcmd.Parameters.Add("@ReserveCol5", Data.SqlDbType.NVarChar).Value = orm.strReserveCol5
                sqlcmd.Parameters.Add("@ReserveCol6", Data.SqlDbType.NVarChar).Value = orm.strReserveCol6
                sqlcmd.Parameters.Add("@ReserveCol7", Data.SqlDbType.NVarChar).Value = orm.strReserveCol7
                sqlcmd.Parameters.Add("@ReserveCol8", Data.SqlDbType.NVarChar).Value = orm.strReserveCol8
                ' CDate of a bare midnight time gives the default Date value (Date.MinValue),
                ' which is what an unassigned Date field holds. That value is sent as NULL so the
                ' column stays empty.
                If orm.dtReserveCol9 = CDate("12:00:00 AM") Then
                    sqlcmd.Parameters.Add("@ReserveCol9", Data.SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    sqlcmd.Parameters.Add("@ReserveCol9", Data.SqlDbType.DateTime).Value = orm.dtReserveCol9
                End If
                If orm.dtReserveCol10 = CDate("12:00:00 AM") Then
                    sqlcmd.Parameters.Add("@ReserveCol10", Data.SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    sqlcmd.Parameters.Add("@ReserveCol10", Data.SqlDbType.DateTime).Value = orm.dtReserveCol10
                End If
                sqlcmd.Parameters.Add("@ReserveCol11", Data.SqlDbType.Float).Value = orm.dblReservecol11
                sqlcmd.Parameters.Add("@ReserveCol12", Data.SqlDbType.Float).Value = orm.dblReservecol12
                sqlcmd.Parameters.Add("@ReserveCol13", Data.SqlDbType.Float).Value = orm.dblReservecol13
                sqlcmd.Parameters.Add("@ReserveCol14", Data.SqlDbType.Float).Value = orm.dblReservecol14
                sqlcmd.Parameters.Add("@ReserveCol15", Data.SqlDbType.NVarChar).Value = orm.strReserveCol15

                iCmd = sqlcmd.ExecuteNonQuery
                ' For an UPDATE, ExecuteNonQuery returns the number of affected rows, so only -1
                ' is treated as failure; an update that touches zero rows still counts as success.
                If iCmd = -1 Then
                    bIsSuccess = False
                End If

            Else 'master revision insert


                ' ID receives the la03M Id found below and txnno the revision number, which ties
                ' the revision header to its master row.
                sbQueryString.Append("INSERT INTO la03T (ID, txnno,strCustCode, strContact, ")

                sbQueryString.Append("strTelNo, strFaxNo, strCurrency, strBillTo, ")

                sbQueryString.Append("strShipTo, strLocation, strSalesRep, strActive, ")

                sbQueryString.Append("strRemark, dtTxnDate, ")

                sbQueryString.Append("strPayTerm, strCreator, strModUser, dtModDate, strRevisionNo, strStatus, intUserID, ")
                sbQueryString.Append("intGroup, intDepart, strPrefix, IsShipToSameAsBillTo, ")
                sbQueryString.Append("strCustPONo, CompanyID, strReserveCol1,strReserveCol2,strReserveCol3,strReserveCol4,strReserveCol5,strReserveCol6,strReserveCol7,strReserveCol8,dtReserveCol9,dtReserveCol10,dblReserveCol11,dblReserveCol12,dblReserveCol13,dblReserveCol14,strReserveCol15,MultipleCust) ")
                sbQueryString.Append("VALUES (@ID, @TxnNo,@Customer, @Contact, ")


                sbQueryString.Append("@Tel, @Fax, @Currency, @BillTo, ")
                ' Location and active flag are written as fixed 1s rather than taken from
                ' parameters.
                sbQueryString.Append("@ShipTo, 1, @SalesRep, 1, ")

                sbQueryString.Append("@Remark, ")

                sbQueryString.Append("@TxnDate, ")

                ' intUserID, intGroup and intDepart are fixed at 0 and strPrefix at an empty
                ' string.
                sbQueryString.Append("@PayTerm, @Creator, @ModUser, @ModDate, @RevisionNo, @Status, 0, ")
                sbQueryString.Append("0, 0, '', @IsShipToSameAsBillTo,")
                sbQueryString.Append("@CustomerPONo, @CompanyID,@ReserveCol1,@ReserveCol2,@ReserveCol3,@ReserveCol4,@ReserveCol5,@ReserveCol6,@ReserveCol7,@ReserveCol8,@ReserveCol9,@ReserveCol10,@ReserveCol11,@ReserveCol12,@ReserveCol13,@ReserveCol14,@ReserveCol15,@MultipleCust) ")


                ' The master row is found by its text transaction number plus the revision number
                ' as REvisionNo. Both values come from the master object, not from the revision
                ' entry.
                sqlcmd.CommandText = "SELECT Id FROM la03M WHERE Txnno ='" & FixApostrophe(SalesPickingMaster.strTxnNo) & "' and REvisionNo=" & CStr(SalesPickingMaster.intRevTxnNo) & ""
                objjj = sqlcmd.ExecuteScalar

                ' Without a master row nothing is inserted and the method returns False at once,
                ' which also skips the sales rep step.
                If objjj Is Nothing OrElse Convert.IsDBNull(objjj) Then
                    bIsSuccess = False
                    Return bIsSuccess
                Else

                    ' Translates the status code to its laMetaData Id. An unknown code also ends
                    ' the call with False before any write.
                    sqlcmd.CommandText = "SELECT Id FROM laMetaData WHERE  Code='" & FixApostrophe(orm.strStatus) & "' "
                    objjjj = sqlcmd.ExecuteScalar
                    If objjjj Is Nothing OrElse Convert.IsDBNull(objjjj) Then
                        bIsSuccess = False
                        Return bIsSuccess
                    End If


                    sqlcmd.CommandText = "SELECT la01ID FROM la01 WHERE strTxnCode ='" & FixApostrophe(orm.strOperationTask) & "' AND intCompanyID=" & CStr(SalesPickingMaster.intCompanyID) & " "

                    objjjjj = sqlcmd.ExecuteScalar

                    ' As on the update path, a stored NULL becomes a database NULL and a missing
                    ' row becomes 0 through CInt.
                    If Convert.IsDBNull(objjjjj) Then
                        sqlcmd.Parameters.Add("@Job", Data.SqlDbType.Int).Value = System.DBNull.Value
                    Else
                        sqlcmd.Parameters.Add("@Job", Data.SqlDbType.Int).Value = CInt(objjjjj)
                    End If

                    ' The INSERT text replaces the lookup query only now, after all three lookups
                    ' have run on this same command.
                    sqlcmd.CommandText = sbQueryString.ToString

                    sqlcmd.Parameters.Add("@ID", Data.SqlDbType.Int).Value = CType(objjj, Integer)
                    sqlcmd.Parameters.Add("@TxnNo", Data.SqlDbType.Int).Value = SalesPickingMaster.intRevTxnNo
                    sqlcmd.Parameters.Add("@RevisionNo", Data.SqlDbType.NVarChar).Value = orm.strRevisionNo
                    ' The update writes the status code text, but the insert stores the numeric
                    ' laMetaData Id.
                    sqlcmd.Parameters.Add("@Status", Data.SqlDbType.Int).Value = CType(objjjj, Integer)

                    ' Keeps the day from dtTxnDate and takes the clock time from now. A value at
                    ' midnight saved at 3:45 PM is stored as that day at 3:45 PM. The parts are
                    ' joined as text and parsed back under the current culture, so formatting and
                    ' parsing must use that same culture.
                    sqlcmd.Parameters.Add("@TxnDate", Data.SqlDbType.DateTime).Value = DateTime.Parse(orm.dtTxnDate.ToShortDateString() & " " & Now.ToShortTimeString)
                    ' Only the insert writes strCreator; updates leave it as first saved.
                    sqlcmd.Parameters.Add("@Creator", Data.SqlDbType.NVarChar).Value = orm.strCreator
                    sqlcmd.Parameters.Add("@ModUser", Data.SqlDbType.NVarChar).Value = orm.strModUser
                    sqlcmd.Parameters.Add("@ModDate", Data.SqlDbType.DateTime).Value = orm.dtModDate


                    If orm.bMultipleCust = True Then
                        sqlcmd.Parameters.Add("@MultipleCust", Data.SqlDbType.Bit).Value = 1
                    Else
                        sqlcmd.Parameters.Add("@MultipleCust", Data.SqlDbType.Bit).Value = 0

                    End If

                    sqlcmd.Parameters.Add("@Customer", Data.SqlDbType.NVarChar).Value = orm.strCustCode
                    sqlcmd.Parameters.Add("@strCustName", Data.SqlDbType.NVarChar).Value = orm.strCustName
                    sqlcmd.Parameters.Add("@BillTo", Data.SqlDbType.NVarChar).Value = orm.strBillTo
                    sqlcmd.Parameters.Add("@Contact", Data.SqlDbType.NVarChar).Value = orm.strContact
                    sqlcmd.Parameters.Add("@Fax", Data.SqlDbType.NVarChar).Value = orm.strFaxNo
                    sqlcmd.Parameters.Add("@Tel", Data.SqlDbType.NVarChar).Value = orm.strTelNo
                    sqlcmd.Parameters.Add("@CustomerPONo", Data.SqlDbType.NVarChar).Value = orm.strCustPoNo
                    sqlcmd.Parameters.Add("@PayTerm", Data.SqlDbType.NVarChar).Value = orm.strPayTerm
                    sqlcmd.Parameters.Add("@SalesRep", Data.SqlDbType.NVarChar).Value = orm.strSalesRep
                    sqlcmd.Parameters.Add("@Currency", Data.SqlDbType.NVarChar).Value = orm.strCurrency
                    sqlcmd.Parameters.Add("@ShipTo", Data.SqlDbType.NVarChar).Value = orm.strShipTo
                    sqlcmd.Parameters.Add("@IsShipToSameAsBillTo", Data.SqlDbType.Bit).Value = orm.bShipToSame
                    sqlcmd.Parameters.Add("@CompanyID", Data.SqlDbType.Int).Value = orm.intCompanyID
                    sqlcmd.Parameters.Add("@intPriority", Data.SqlDbType.NVarChar).Value = orm.Priority
                    sqlcmd.Parameters.Add("@intPickBy", Data.SqlDbType.NVarChar).Value = orm.PickBy
                    sqlcmd.Parameters.Add("@ReserveCol1", Data.SqlDbType.NVarChar).Value = orm.strReserveCol1
                    sqlcmd.Parameters.Add("@ReserveCol2", Data.SqlDbType.NVarChar).Value = orm.strReserveCol2
                    sqlcmd.Parameters.Add("@ReserveCol3", Data.SqlDbType.NVarChar).Value = orm.strReserveCol3
                    sqlcmd.Parameters.Add("@ReserveCol4", Data.SqlDbType.NVarChar).Value = orm.strReserveCol4
                    sqlcmd.Parameters.Add("@ReserveCol5", Data.SqlDbType.NVarChar).Value = orm.strReserveCol5
                    sqlcmd.Parameters.Add("@ReserveCol6", Data.SqlDbType.NVarChar).Value = orm.strReserveCol6
                    sqlcmd.Parameters.Add("@ReserveCol7", Data.SqlDbType.NVarChar).Value = orm.strReserveCol7
                    sqlcmd.Parameters.Add("@ReserveCol8", Data.SqlDbType.NVarChar).Value = orm.strReserveCol8
                    If orm.dtReserveCol9 = CDate("12:00:00 AM") Then
                        sqlcmd.Parameters.Add("@ReserveCol9", Data.SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        sqlcmd.Parameters.Add("@ReserveCol9", Data.SqlDbType.DateTime).Value = orm.dtReserveCol9
                    End If
                    If orm.dtReserveCol10 = CDate("12:00:00 AM") Then
                        sqlcmd.Parameters.Add("@ReserveCol10", Data.SqlDbType.DateTime).Value = System.DBNull.Value
                    Else
                        sqlcmd.Parameters.Add("@ReserveCol10", Data.SqlDbType.DateTime).Value = orm.dtReserveCol10
                    End If
                    sqlcmd.Parameters.Add("@ReserveCol11", Data.SqlDbType.Float).Value = orm.dblReservecol11
                    sqlcmd.Parameters.Add("@ReserveCol12", Data.SqlDbType.Float).Value = orm.dblReservecol12
                    sqlcmd.Parameters.Add("@ReserveCol13", Data.SqlDbType.Float).Value = orm.dblReservecol13
                    sqlcmd.Parameters.Add("@ReserveCol14", Data.SqlDbType.Float).Value = orm.dblReservecol14
                    sqlcmd.Parameters.Add("@ReserveCol15", Data.SqlDbType.NVarChar).Value = orm.strReserveCol15
                    sqlcmd.Parameters.Add("@Remark", Data.SqlDbType.NVarChar).Value = orm.strRemark

                    iCmd = sqlcmd.ExecuteNonQuery
                    ' Same -1 check as the update; for an INSERT the count is the number of rows
                    ' added.
                    If iCmd = -1 Then
                        bIsSuccess = False
                    End If
                End If

            End If

            'if salesrep field is not empty, add the salesrep record into lareference (master) when it does not exist yet.
            If orm.strSalesRep.ToString.Trim = String.Empty Then
            Else
                ' Runs after either branch for a sales rep that is not blank or only spaces. Both
                ' branches have added @SalesRep and @CompanyID by this point, and indexing by name
                ' needs them there. The early returns skip this step.
                sqlcmd.CommandText = "SELECT count(*) FROM lareference WHERE strDescription = @SalesRep AND intCompanyID = @CompanyID"
                ' Values are reassigned from the same entry, so they match what the branch already
                ' set.
                sqlcmd.Parameters("@SalesRep").Value = orm.strSalesRep
                sqlcmd.Parameters("@CompanyID").Value = orm.intCompanyID
                obj = sqlcmd.ExecuteScalar

                ' A zero count means the rep is not yet listed for this company. Matching is by
                ' description within one company, so the same name under another company gets its
                ' own row.
                If CInt(obj) = 0 Then
                    ' New rep rows start active, with HActiveFlag set to 1.
                    sqlcmd.CommandText = "INSERT INTO lareference (HActiveFlag, strDescription, intCompanyID) VALUES (1, @SalesRep, @CompanyID)"
                    sqlcmd.Parameters("@SalesRep").Value = orm.strSalesRep
                    sqlcmd.Parameters("@CompanyID").Value = orm.intCompanyID
                    iCmd = sqlcmd.ExecuteNonQuery
                    If iCmd = -1 Then
                        bIsSuccess = False
                    End If
                End If
            End If

        Catch exSQL As SqlException
            ' Only SqlException is caught: its message is shown to the user and the method returns
            ' False. Other exceptions, such as a failed cast, reach the caller.
            bIsSuccess = False
            MsgBox(exSQL.Message)
        End Try

        ' Reached on success and after a caught SqlException; the lookup failures above return
        ' directly.
        Return bIsSuccess


    End Function

End Class

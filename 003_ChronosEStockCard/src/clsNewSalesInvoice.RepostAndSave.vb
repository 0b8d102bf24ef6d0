' Saves a sales invoice and its related records inside one database session, and updates applied
' amounts on credit/debit memos. Save opens the shared CS connection, sends an opening command,
' then runs SaveMaster, SaveMasterRev, SaveRevRelDetail, SaveAttachment and SaveSalesRelations in
' that order on the same connection. Each step reads the class's in-memory state (m_MasterRow,
' m_RevDetailList, m_AttachmentTable, m_FromConvertToInfo) and reports success as a Boolean. The
' first False or any exception makes Save send a different closing command than the one sent after
' every step succeeds. RemoveTxnAttachment and ExecuteScalar are standalone helpers, and
' ExecuteScalar is also used for COA lookups while detail rows are saved.
Imports System.Data.SqlClient
Imports System.Text

Partial Public Class clsNewSalesInvoice
    ''' <summary>
    ''' Shared connection settings. Save and RemoveTxnAttachment open and close it themselves, and
    ''' SaveRevRelDetail passes it to ExecuteScalar for its COA lookups, so those lookups share
    ''' Save's connection.
    ''' </summary>
    Dim CS As DBsetting

    ''' <summary>
    ''' Writes Amount into AppliedAmount on every CPMCrDbMemo row whose DbMemoNo equals InvoiceNo.
    ''' The command runs on the caller's dbset connection, which must already be open. A thrown
    ''' exception is shown in a message box and the function returns False.
    ''' </summary>
    Public Function RepostInvoice(ByRef dbset As DBsetting, ByVal InvoiceNo As String, ByVal InvoiceRevTxnNo As Integer, ByVal Amount As Double) As Boolean
        Dim blRep As Boolean = False
        Try
            Using cmRepostInvoice As New SqlCommand
                cmRepostInvoice.Connection = dbset.DBConnection
                ' Allows up to one hour (3600 seconds) for the update before it times out.
                cmRepostInvoice.CommandTimeout = 3600
                cmRepostInvoice.CommandText = "Update CPMCrDbMemo Set AppliedAmount=@AppliedAmount Where DbMemoNo=@InvoiceNo "

                cmRepostInvoice.Parameters.Clear()
                cmRepostInvoice.Parameters.Add("@AppliedAmount", SqlDbType.Float).Value = Amount
                cmRepostInvoice.Parameters.Add("@InvoiceNo", SqlDbType.NVarChar).Value = InvoiceNo

                Dim intN1 As Integer = cmRepostInvoice.ExecuteNonQuery
                ' ExecuteNonQuery returns the affected-row count, so the result is True once the
                ' statement completes, even when no row matched.
                If intN1 = -1 Then
                    blRep = False
                End If
                blRep = True
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return blRep
    End Function


    ''' <summary>
    ''' Replaces the whole detail set for the current revision: it deletes every ARrevDetail row
    ''' with that TxnNo, then inserts one row per entry in m_RevDetailList. It returns False when
    ''' the revision number is -1 or the list is empty. Because Save treats False as failure, an
    ''' invoice with zero detail lines cannot be saved.
    ''' </summary>
    Public Function SaveRevRelDetail(dbset As DBsetting) As Boolean
        Dim blnReturnValue As Boolean = True
        Try

            Dim sbAddDetail As New StringBuilder
            Dim cmSaveRevRelDetail As New SqlCommand
            If m_MasterRow.intRevTxnNo = -1 Or Me.m_RevDetailList.Count = 0 Then
                blnReturnValue = False
                Return blnReturnValue
            End If

            ' Add New One
            If Me.m_RevDetailList.Count = 0 Then
                blnReturnValue = False
                Return blnReturnValue
            End If

            cmSaveRevRelDetail.Connection = dbset.DBConnection
            ' The revision number is concatenated into the SQL as an integer. The delete runs
            ' before any insert, so a second Save does not duplicate lines.
            cmSaveRevRelDetail.CommandText = "delete from arrevdetail where arrevdetail.txnno=" & m_MasterRow.intRevTxnNo & ""
            cmSaveRevRelDetail.ExecuteNonQuery()

            ' The parameters are declared once and reused for every row, and the loop overwrites
            ' their values each time. Parameters that the loop never assigns keep the defaults set
            ' here.
            cmSaveRevRelDetail.Parameters.Add("@intIdx", SqlDbType.Int)
            cmSaveRevRelDetail.Parameters.Add("@TxnNo", SqlDbType.Int)
            cmSaveRevRelDetail.Parameters.Add("@ItemCode", SqlDbType.NVarChar).Value = String.Empty
            cmSaveRevRelDetail.Parameters.Add("@ItemDesc", SqlDbType.NVarChar).Value = String.Empty
            cmSaveRevRelDetail.Parameters.Add("@MoreDesc", SqlDbType.NText).Value = String.Empty
            cmSaveRevRelDetail.Parameters.Add("@Qty", SqlDbType.Float)
            cmSaveRevRelDetail.Parameters.Add("@UOM", SqlDbType.NVarChar)
            cmSaveRevRelDetail.Parameters.Add("@Discount", SqlDbType.Decimal).Value = DBNull.Value
            cmSaveRevRelDetail.Parameters.Add("@ItemPrice", SqlDbType.Float).Value = DBNull.Value
            cmSaveRevRelDetail.Parameters.Add("@FromCurrency", SqlDbType.NVarChar)
            cmSaveRevRelDetail.Parameters.Add("@SystemCurrency", SqlDbType.NVarChar)
            cmSaveRevRelDetail.Parameters.Add("@Ratio", SqlDbType.Float).Value = DBNull.Value
            cmSaveRevRelDetail.Parameters.Add("@LocalLineTotal", SqlDbType.Float).Value = DBNull.Value
            cmSaveRevRelDetail.Parameters.Add("@LineTotal", SqlDbType.Float).Value = DBNull.Value
            cmSaveRevRelDetail.Parameters.Add("@TaxScheme", SqlDbType.NVarChar).Value = String.Empty
            cmSaveRevRelDetail.Parameters.Add("@TaxAmount", SqlDbType.Float).Value = DBNull.Value
            cmSaveRevRelDetail.Parameters.Add("@DeliveryDate", SqlDbType.DateTime).Value = DBNull.Value
            cmSaveRevRelDetail.Parameters.Add("@ReserveCol1", SqlDbType.Float)
            cmSaveRevRelDetail.Parameters.Add("@ReserveCol2", SqlDbType.Float)
            cmSaveRevRelDetail.Parameters.Add("@ReserveCol3", SqlDbType.NVarChar)
            cmSaveRevRelDetail.Parameters.Add("@ReserveCol4", SqlDbType.NVarChar)
            cmSaveRevRelDetail.Parameters.Add("@ReserveCol5", SqlDbType.NVarChar)
            cmSaveRevRelDetail.Parameters.Add("@CompanyID", SqlDbType.Int)
            cmSaveRevRelDetail.Parameters.Add("@COAIndex", SqlDbType.BigInt)
            cmSaveRevRelDetail.Parameters.Add("@GroupCode", SqlDbType.NVarChar)

            For Each svRow As SalesInvoiceRevRelDetailTable In Me.m_RevDetailList
                ' A blank SONO leaves COAIndex NULL. Otherwise SONO is looked up as a COA code
                ' within the COA type given by the row's CompanyID. In both branches GroupCode
                ' holds the raw SONO.
                If svRow.SONO.Trim = String.Empty Then
                    cmSaveRevRelDetail.Parameters("@COAIndex").Value = DBNull.Value
                    cmSaveRevRelDetail.Parameters("@GroupCode").Value = svRow.SONO
                Else
                    Dim intCOAIdx As Object
                    ' The lookup runs through ExecuteScalar on CS rather than on the dbset
                    ' argument. Inside Save these are the same object.
                    intCOAIdx = Me.ExecuteScalar(CS, "select COA.intIndex from COA where COA.strCode='" & FixQuote(svRow.SONO) & "' AND COA.intCOATypeID=" & svRow.CompanyID & "")
                    If Not Convert.IsDBNull(intCOAIdx) Then
                        cmSaveRevRelDetail.Parameters("@COAIndex").Value = CInt(intCOAIdx)
                    End If
                    cmSaveRevRelDetail.Parameters("@GroupCode").Value = svRow.SONO
                End If


                ' The INSERT lists no column names, so the values bind by position. The
                ' ARrevDetail column order must match this list of 25 parameters exactly.
                cmSaveRevRelDetail.CommandText = "INSERT INTO ARrevDetail  VALUES( " & _
                                                    "@intIdx, " & _
                                                    "@TxnNo, " & _
                                                    "@ItemCode, " & _
                                                    "@ItemDesc, " & _
                                                    "@MoreDesc, " & _
                                                    "@Qty, " & _
                                                    "@UOM, " & _
                                                    "@Discount, " & _
                                                    "@ItemPrice, " & _
                                                    "@FromCurrency, " & _
                                                    "@SystemCurrency, " & _
                                                    "@Ratio, " & _
                                                    "@LocalLineTotal, " & _
                                                    "@LineTotal, " & _
                                                    "@TaxScheme, " & _
                                                    "@TaxAmount, " & _
                                                    "@DeliveryDate, " & _
                                                    "@ReserveCol1, " & _
                                                    "@ReserveCol2, " & _
                                                    "@ReserveCol3, " & _
                                                    "@ReserveCol4, " & _
                                                    "@ReserveCol5, " & _
                                                    "@CompanyID,  " & _
                                                    "@COAIndex, " & _
                                                    "@GroupCode )"
                cmSaveRevRelDetail.Parameters("@intIdx").Value = svRow.intIdx
                ' Every line takes its TxnNo from the master revision, which ties the lines to the
                ' rows the delete above removed.
                cmSaveRevRelDetail.Parameters("@TxnNo").Value = m_MasterRow.intRevTxnNo

                cmSaveRevRelDetail.Parameters("@ItemCode").Value = svRow.ItemCode
                cmSaveRevRelDetail.Parameters("@Qty").Value = svRow.Qty
                cmSaveRevRelDetail.Parameters("@UOM").Value = svRow.UOM
                cmSaveRevRelDetail.Parameters("@ItemPrice").Value = svRow.ItemPrice
                cmSaveRevRelDetail.Parameters("@Discount").Value = svRow.Discount
                cmSaveRevRelDetail.Parameters("@FromCurrency").Value = svRow.FromCurrency
                cmSaveRevRelDetail.Parameters("@SystemCurrency").Value = svRow.SystemCurrency
                cmSaveRevRelDetail.Parameters("@Ratio").Value = svRow.Ratio
                cmSaveRevRelDetail.Parameters("@LocalLineTotal").Value = svRow.LocalLineTotal
                cmSaveRevRelDetail.Parameters("@LineTotal").Value = svRow.LineTotal
                cmSaveRevRelDetail.Parameters("@TaxScheme").Value = svRow.TaxScheme
                cmSaveRevRelDetail.Parameters("@TaxAmount").Value = svRow.TaxAmount
                ' CDate of a time-only string yields midnight on the minimum date, which equals an
                ' unset Date. A line with no delivery date is therefore stored as NULL rather than
                ' as that sentinel date.
                If svRow.DeliveryDate = CDate("12:00:00 AM") Then
                    cmSaveRevRelDetail.Parameters("@DeliveryDate").Value = DBNull.Value
                Else
                    cmSaveRevRelDetail.Parameters("@DeliveryDate").Value = svRow.DeliveryDate
                End If
                cmSaveRevRelDetail.Parameters("@ReserveCol1").Value = svRow.ReserveCol1
                cmSaveRevRelDetail.Parameters("@ReserveCol2").Value = svRow.ReserveCol2
                cmSaveRevRelDetail.Parameters("@ReserveCol3").Value = svRow.ReserveCol3
                cmSaveRevRelDetail.Parameters("@ReserveCol4").Value = svRow.ReserveCol4
                cmSaveRevRelDetail.Parameters("@ReserveCol5").Value = svRow.ReserveCol5
                cmSaveRevRelDetail.Parameters("@MoreDesc").Value = svRow.MoreDesc

                ' The stored CompanyID comes from the master row, while the COA lookup above uses
                ' the line's own CompanyID.
                cmSaveRevRelDetail.Parameters("@CompanyID").Value = m_MasterRow.intCompanyID

                Dim intN5 As Integer
                intN5 = cmSaveRevRelDetail.ExecuteNonQuery

                ' A -1 result stops the loop immediately. Rows inserted before that point stay in
                ' place until Save ends the session.
                If intN5 = -1 Then
                    blnReturnValue = False
                    Return blnReturnValue
                End If

            Next
        Catch sqle As SqlException
            blnReturnValue = False
            MsgBox(sqle.Message)
        End Try
        Return blnReturnValue
    End Function

    ''' <summary>
    ''' Records the document this invoice was converted from as one ConvertTable row. The row is
    ''' written only if the conversion has not been recorded yet, FromRevNo is not -1 and FromTxnNo
    ''' is non-empty. In every other case it returns True and writes nothing.
    ''' </summary>
    Public Function SaveSalesRelations(dbset As DBsetting) As Boolean
        Dim blnReturnValue As Boolean = True
        Try
            Dim cmd As SqlCommand
            cmd = New SqlCommand
            If m_FromConvertToInfo.AlreadyConvert = False Then
                If m_FromConvertToInfo.FromRevNo <> -1 AndAlso _
                Not m_FromConvertToInfo.FromTxnNo = "" Then
                    cmd.CommandText = "Insert into ConvertTable (intFromRevNo,strFromTxnNo,strFromType,strToTxnNo,intToRevNo,strToType,strUserName,intCompanyID) " & _
                                            " Values(@intFromRevNo,@strFromTxnNo,@strFromType,@strToTxnNo,@intToRevNo,@strToType,@strUserName,@intCompanyID)"
                    cmd.Connection = dbset.DBConnection

                    cmd.Parameters.Clear()
                    ' The strFromTxnNo column receives StrSONO. The extra @FromTxnNo parameter
                    ' does not appear in the statement text.
                    cmd.Parameters.Add("@strFromTxnNo", SqlDbType.NVarChar).Value = m_FromConvertToInfo.StrSONO
                    cmd.Parameters.Add("@FromTxnNo", SqlDbType.NVarChar).Value = m_FromConvertToInfo.FromTxnNo
                    cmd.Parameters.Add("@intFromRevNo", SqlDbType.Int).Value = m_FromConvertToInfo.FromRevNo
                    cmd.Parameters.Add("@strFromType", SqlDbType.NVarChar).Value = m_FromConvertToInfo.FromType
                    cmd.Parameters.Add("@strToTxnNo", SqlDbType.NVarChar).Value = m_MasterRow.strTxnNo
                    cmd.Parameters.Add("@intToRevNo", SqlDbType.Int).Value = m_MasterRow.intRevTxnNo
                    cmd.Parameters.Add("@strToType", SqlDbType.NVarChar).Value = m_FromConvertToInfo.ToType
                    cmd.Parameters.Add("@strUserName", SqlDbType.NVarChar).Value = gblLoginUser.UserID
                    cmd.Parameters.Add("@intCompanyID", SqlDbType.Int).Value = m_MasterRow.intCompanyID

                    Dim intN9 As Integer
                    intN9 = cmd.ExecuteNonQuery
                    If intN9 = -1 Then
                        blnReturnValue = False
                        Return blnReturnValue
                    End If

                    ' Marking AlreadyConvert and copying the target number and revision stops a
                    ' later Save on the same object from inserting the relation again.
                    m_FromConvertToInfo.AlreadyConvert = True
                    m_FromConvertToInfo.ToType = Me.FromConvertToInfo.ToType
                    m_FromConvertToInfo.ToTxnNo = m_MasterRow.strTxnNo
                    m_FromConvertToInfo.ToRevNo = m_MasterRow.intRevTxnNo
                    blnReturnValue = True
                End If
            End If
        Catch sqle As SqlException
            blnReturnValue = False
            MsgBox(sqle.Message)
        End Try
        Return blnReturnValue
    End Function

    ''' <summary>
    ''' Runs arbitrary SQL and returns the first column of the first row. It returns Nothing when
    ''' the query yields no rows or throws a SqlException, and in the exception case it also shows a
    ''' message box. Callers build the SQL text themselves.
    ''' </summary>
    Public Function ExecuteScalar(ByRef dbset As DBsetting, ByVal sqlstring As String) As Object
        Dim obj As Object = Nothing
        Try
            Dim cmd As New SqlCommand
            cmd.Connection = dbset.DBConnection
            cmd.CommandText = sqlstring
            obj = cmd.ExecuteScalar
        Catch sqle As SqlException
            MsgBox(sqle.Message)
        End Try
        Return obj
    End Function
    ''' <summary>
    ''' Inserts only attachments not yet linked to a transaction, meaning rows whose txnNo is blank.
    ''' A Nothing or empty table counts as success.
    ''' </summary>
    Public Function SaveAttachment(dbset As DBsetting) As Boolean
        Dim blnReturnValue As Boolean = True
        Try
            If m_AttachmentTable Is Nothing OrElse m_AttachmentTable.Rows.Count = 0 Then
                blnReturnValue = True
                Return blnReturnValue
            End If
            Dim cmd1 As New SqlCommand
            For Each dr As DataRow In m_AttachmentTable.Rows
                ' Deleted rows are skipped, because reading field values from a deleted DataRow
                ' throws.
                If dr.RowState <> DataRowState.Deleted Then
                    ' After a successful insert, txnNo is set to the revision number. A repeated
                    ' SaveAttachment then skips rows it has already written.
                    If dr.Item("txnNo").ToString.Equals("") Then
                        cmd1.Connection = dbset.DBConnection
                        cmd1.CommandText = "INSERT INTO cpmTxnAttachment " & _
                            "VALUES (@attachID, @sourceID, @userID,  @fileDir,  @fileName)"
                        cmd1.Parameters.Clear()
                        cmd1.Parameters.Add("@attachID", SqlDbType.BigInt).Value = CLng(dr.Item("intAttachID").ToString)
                        cmd1.Parameters.Add("@sourceID", SqlDbType.Int).Value = MasterRow.intRevTxnNo
                        cmd1.Parameters.Add("@userID", SqlDbType.NVarChar).Value = gblLoginUser.UserID
                        cmd1.Parameters.Add("@fileDir", SqlDbType.NVarChar).Value = dr.Item("fullPath").ToString
                        cmd1.Parameters.Add("@fileName", SqlDbType.NVarChar).Value = dr.Item("fileName").ToString

                        Dim intN8 As Integer
                        intN8 = cmd1.ExecuteNonQuery
                        If intN8 = -1 Then
                            blnReturnValue = False
                            Return blnReturnValue
                        End If
                        dr.Item("txnNo") = MasterRow.intRevTxnNo

                    End If
                End If
            Next
        Catch sqle As SqlException
            ' Unlike the other steps, this one returns False on a SqlException without showing a
            ' message.
            blnReturnValue = False
        End Try
        Return blnReturnValue
    End Function
    ''' <summary>
    ''' Copies the matching cpmTxnAttachment row into cpmTxnAttachment_Deleted by attachment ID. It
    ''' opens CS for this single statement and always closes it in Finally.
    ''' </summary>
    Public Function RemoveTxnAttachment(_AttachInfo As RemoveAttachmentInfo) As Boolean
        Dim blnReturnValue As Boolean = True
        Try
            Dim cmd1 As New SqlCommand
            cmd1.CommandText = "INSERT INTO cpmTxnAttachment_Deleted " & _
                "SELECT * FROM cpmTxnAttachment WHERE intAttachID=" & _AttachInfo.intAttachID & ""
            CS.OpenDB()
            cmd1.Connection = CS.DBConnection
            Dim intN As Integer
            intN = cmd1.ExecuteNonQuery
            If intN = -1 Then
                blnReturnValue = False
            End If
        Catch sqle As SqlException
            MsgBox(sqle.Message)
            blnReturnValue = False
        Finally
            CS.CloseDB()
        End Try
        Return blnReturnValue
    End Function
    ''' <summary>
    ''' Runs the whole save as one sequence on CS. A zero intCompanyID returns False before any
    ''' connection is opened.
    ''' </summary>
    Public Function Save() As Boolean
        Dim cmDel As SqlClient.SqlCommand
        Dim bln As Boolean = True
        Dim strDeleteMsg As New StringBuilder

        If m_MasterRow.intCompanyID = 0 Then
            Return False
        End If

        cmDel = New SqlClient.SqlCommand

        Try
            CS.OpenDB()
            cmDel.Connection = CS.DBConnection
            ' This command is sent before any save step. On failure RB is sent, and TC is sent
            ' only after every step returns True.
            cmDel.CommandText = "NP"
            cmDel.ExecuteNonQuery()

            ' The steps run in dependency order: master, then revision, then detail lines and
            ' attachments (both keyed by intRevTxnNo), then the conversion link. The first step
            ' that returns False ends the sequence.
            If SaveMaster(CS) = False Then
                cmDel.CommandText = "RB"
                cmDel.ExecuteNonQuery()
                CS.CloseDB()
                Return False
            End If

            If SaveMasterRev(CS) = False Then
                cmDel.CommandText = "RB"
                cmDel.ExecuteNonQuery()
                CS.CloseDB()
                Return False
            End If


            ' A list with no detail lines makes this step return False, which sends RB and fails
            ' the whole save.
            If SaveRevRelDetail(CS) = False Then
                cmDel.CommandText = "RB"
                cmDel.ExecuteNonQuery()
                CS.CloseDB()
                Return False
            End If

            If SaveAttachment(CS) = False Then
                cmDel.CommandText = "RB"
                cmDel.ExecuteNonQuery()
                CS.CloseDB()
                Return False
            End If

            If SaveSalesRelations(CS) = False Then
                cmDel.CommandText = "RB"
                cmDel.ExecuteNonQuery()
                CS.CloseDB()
                Return False
            End If


            cmDel.CommandText = "TC"
            cmDel.ExecuteNonQuery()
            CS.CloseDB()
            bln = True
        Catch ex As Exception
            bln = False
            cmDel.CommandText = "RB"
            cmDel.ExecuteNonQuery()
        Finally
            ' CloseDB also runs here on paths that already closed the connection or returned
            ' early. The code therefore relies on CloseDB tolerating repeated calls.
            CS.CloseDB()
        End Try
        Return bln
    End Function

End Class

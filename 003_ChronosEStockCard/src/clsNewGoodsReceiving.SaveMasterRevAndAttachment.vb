' Saves a goods-receiving note's revision header and its attachment rows to SQL Server over the
' connection held by a DBsetting, which the code uses but never opens or closes. SaveMasterRev
' takes the first entry of the revision list and either updates or inserts a row in
' m_GoodsReceivingRev, depending on whether a row for the header's revision number already exists.
' Before writing, it resolves the supplier component id from m_SuppComp. SaveAttachment walks the
' attachment table, inserts each flagged row into m_GoodsReceivingAttach and then rewrites that
' row's intRecID. Both report success as a Boolean, and ExecuteScalar is a standalone helper that
' runs one query string.
Imports Chronos
Imports System.Text

Partial Public Class clsNewGoodsReceiving

    ' the note header is the class's m_masterRow (MasterRow)
    ''' <summary>
    ''' Attachment rows, read through the columns bSaveAttachment, intRecID, strFileName and
    ''' strFilePath.
    ''' </summary>
    Private ReadOnly Property qm As DataTable
        Get
            Return m_dtAttachmentTable
        End Get
    End Property
    ''' <summary>
    ''' Revision entries for the note, held as untyped objects; SaveMasterRev reads only element 0
    ''' and uses it as a GoodsReceivingRevRelTable.
    ''' </summary>
    Private ReadOnly Property qn As ArrayList
        Get
            Return m_MasterRevArray
        End Get
    End Property

    ''' <summary>
    ''' Returns True unless a guard or lookup fails, the write reports -1, or a SqlException is
    ''' raised. It uses one SqlCommand throughout, and its parameters collection is never cleared,
    ''' so earlier lookup parameters stay attached to the final UPDATE or INSERT. Exceptions other
    ''' than SqlException, such as a closed connection or a failed cast, are not caught and reach
    ''' the caller.
    ''' </summary>
    Function SaveMasterRev(ByVal dbset As DBsetting) As Boolean
        SaveMasterRev = True
        Try
            Dim i As Object
            Dim sqlstring As New StringBuilder
            Dim cmd As New SqlClient.SqlCommand
            ' A revision number of -1 or an empty revision list means there is nothing to save. Or
            ' evaluates both sides, so qn must not be Nothing even when the first test is already
            ' true.
            If m_masterRow.intRevTxnNo = -1 Or qn.Count = 0 Then
                SaveMasterRev = False
                Exit Function
            End If
            Dim masterrevrow As GoodsReceivingRevRelTable = Nothing
            ' Always true after the guard above; masterrevrow is the first list entry, and any
            ' further entries are ignored.
            If qn.Count > 0 Then masterrevrow = qn(0)

            cmd.Connection = dbset.DBConnection
            ' Counts existing revision rows for this revision number. The number is written into
            ' the SQL as a quoted literal, so revision 42 gives WHERE(intRevTxnNo = '42'). Any
            ' count above 0 takes the UPDATE path, and 0 takes the INSERT path.
            cmd.CommandText = "SELECT COUNT(*) FROM m_GoodsReceivingRev WHERE(intRevTxnNo = '" & m_masterRow.intRevTxnNo & "')"
            i = cmd.ExecuteScalar()

            If CInt(i) > 0 Then
                ' Finds the supplier-component record by matching strOperationTask, sent as
                ' NVarChar, against intSuppID for the entry's company. A Nothing strOperationTask
                ' is sent as an empty string.
                cmd.CommandText = "SELECT TOP (1) intRecID FROM m_SuppComp WHERE (intSuppID = @keySuppID) AND (intCompanyID = " & masterrevrow.intCompanyID & ")"
                cmd.Parameters.Add("@keySuppID", Data.SqlDbType.NVarChar).Value = If(masterrevrow.strOperationTask, "")
                Dim suppliers As Object = cmd.ExecuteScalar
                ' When no row matches, ExecuteScalar returns Nothing, not DBNull, so this exit is
                ' taken only for a found row whose intRecID is NULL. A Nothing result becomes 0
                ' when CInt converts it below.
                If Convert.IsDBNull(suppliers) Then SaveMasterRev = False : Exit Function
                ' Overwrites every editable header column from masterrevrow. strTxnNo,
                ' intRevTxnNo, dtTxnDate and strCreator are left out, so they keep the values they
                ' were inserted with.
                cmd.CommandText = "UPDATE m_GoodsReceivingRev SET " & _
                                  "strRevisionNo=@strRevisionNo, " & _
                                  "strStatus=@strStatus, " & _
                                  "strModUser=@strModUser, " & _
                                  "dtModDate=@dtModDate, " & _
                                  "strSuppCode=@strSuppCode, " & _
                                  "strSuppName=@strSuppName, " & _
                                  "strBillTo=@strBillTo, " & _
                                  "strContact=@strContact, " & _
                                  "strFaxNo=@strFaxNo, " & _
                                  "strTelNo=@strTelNo, " & _
                                  "strShipTo=@strShipTo, " & _
                                  "bShipToSame=@bShipToSame, " & _
                                  "strRemark=@strRemark, " & _
                                  "intCompanyID=@intCompanyID, " & _
                                  "strSupplierInvoiceNo=@strSupplierInvoiceNo, " & _
                                  "strSupplierDoNo=@strSupplierDoNo, " & _
                                  "intSuppCompCode=@intSuppCompCode, " & _
                                  "strReceiveBy=@strReceiveBy, " & _
                                  "strReserveCol1=@strReserveCol1, " & _
                                  "strReserveCol2=@strReserveCol2, " & _
                                  "strReserveCol3=@strReserveCol3, " & _
                                  "strReserveCol4=@strReserveCol4, " & _
                                  "strReserveCol5=@strReserveCol5, " & _
                                  "strReserveCol6=@strReserveCol6, " & _
                                  "strReserveCol7=@strReserveCol7, " & _
                                  "strReserveCol8=@strReserveCol8, " & _
                                  "dtReserveCol9=@dtReserveCol9, " & _
                                  "dtReserveCol10=@dtReserveCol10, " & _
                                  "dblReservecol11=@dblReservecol11, " & _
                                  "dblReservecol12=@dblReservecol12, " & _
                                  "dblReservecol13=@dblReservecol13, " & _
                                  "dblReservecol14=@dblReservecol14, " & _
                                  "strReserveCol15=@strReserveCol15 " & _
                                  "WHERE intRecID=@intRecID"

                ' The row to update is keyed by intRecID, and the value bound here is the header's
                ' revision number.
                cmd.Parameters.Add("@intRecID", Data.SqlDbType.Int).Value = m_masterRow.intRevTxnNo
                cmd.Parameters.Add("@strRevisionNo", Data.SqlDbType.NVarChar).Value = masterrevrow.strRevisionNo
                cmd.Parameters.Add("@strStatus", Data.SqlDbType.NVarChar).Value = masterrevrow.strStatus
                cmd.Parameters.Add("@strModUser", Data.SqlDbType.NVarChar).Value = masterrevrow.strModUser
                cmd.Parameters.Add("@dtModDate", Data.SqlDbType.DateTime).Value = masterrevrow.dtModDate
                cmd.Parameters.Add("@strSuppCode", Data.SqlDbType.NVarChar).Value = masterrevrow.strSuppCode
                cmd.Parameters.Add("@strSuppName", Data.SqlDbType.NVarChar).Value = masterrevrow.strSuppName
                cmd.Parameters.Add("@strBillTo", Data.SqlDbType.NVarChar).Value = masterrevrow.strBillTo
                cmd.Parameters.Add("@strContact", Data.SqlDbType.NVarChar).Value = masterrevrow.strContact
                cmd.Parameters.Add("@strFaxNo", Data.SqlDbType.NVarChar).Value = masterrevrow.strFaxNo
                cmd.Parameters.Add("@strTelNo", Data.SqlDbType.NVarChar).Value = masterrevrow.strTelNo
                cmd.Parameters.Add("@strShipTo", Data.SqlDbType.NVarChar).Value = masterrevrow.strShipTo
                cmd.Parameters.Add("@bShipToSame", Data.SqlDbType.Bit).Value = masterrevrow.bShipToSame
                cmd.Parameters.Add("@strRemark", Data.SqlDbType.NVarChar).Value = masterrevrow.strRemark
                cmd.Parameters.Add("@intCompanyID", Data.SqlDbType.Int).Value = masterrevrow.intCompanyID
                cmd.Parameters.Add("@strSupplierInvoiceNo", Data.SqlDbType.NVarChar).Value = masterrevrow.strSupplierInvoiceNo
                cmd.Parameters.Add("@strSupplierDoNo", Data.SqlDbType.NVarChar).Value = masterrevrow.strSupplierDoNo
                cmd.Parameters.Add("@intSuppCompCode", Data.SqlDbType.Int).Value = CInt(suppliers)            '<-- supplier component
                cmd.Parameters.Add("@strReceiveBy", Data.SqlDbType.NVarChar).Value = masterrevrow.strReceiveBy
                cmd.Parameters.Add("@strReserveCol1", Data.SqlDbType.NVarChar).Value = masterrevrow.strReserveCol1
                cmd.Parameters.Add("@strReserveCol2", Data.SqlDbType.NVarChar).Value = masterrevrow.strReserveCol2
                cmd.Parameters.Add("@strReserveCol3", Data.SqlDbType.NVarChar).Value = masterrevrow.strReserveCol3
                cmd.Parameters.Add("@strReserveCol4", Data.SqlDbType.NVarChar).Value = masterrevrow.strReserveCol4
                cmd.Parameters.Add("@strReserveCol5", Data.SqlDbType.NVarChar).Value = masterrevrow.strReserveCol5
                cmd.Parameters.Add("@strReserveCol6", Data.SqlDbType.NVarChar).Value = masterrevrow.strReserveCol6
                cmd.Parameters.Add("@strReserveCol7", Data.SqlDbType.NVarChar).Value = masterrevrow.strReserveCol7
                cmd.Parameters.Add("@strReserveCol8", Data.SqlDbType.NVarChar).Value = masterrevrow.strReserveCol8
                ' A date equal to CDate("#00:00:00#") is treated as unset and stored as NULL
                ' instead of the date itself. The same rule applies to dtReserveCol10 below and to
                ' both dates in the INSERT path.
                If masterrevrow.dtReserveCol9 = CDate("#00:00:00#") Then
                    cmd.Parameters.Add("@dtReserveCol9", Data.SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@dtReserveCol9", Data.SqlDbType.DateTime).Value = masterrevrow.dtReserveCol9
                End If
                If masterrevrow.dtReserveCol10 = CDate("#00:00:00#") Then
                    cmd.Parameters.Add("@dtReserveCol10", Data.SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@dtReserveCol10", Data.SqlDbType.DateTime).Value = masterrevrow.dtReserveCol10
                End If
                cmd.Parameters.Add("@dblReservecol11", Data.SqlDbType.Float).Value = masterrevrow.dblReservecol11
                cmd.Parameters.Add("@dblReservecol12", Data.SqlDbType.Float).Value = masterrevrow.dblReservecol12
                cmd.Parameters.Add("@dblReservecol13", Data.SqlDbType.Float).Value = masterrevrow.dblReservecol13
                cmd.Parameters.Add("@dblReservecol14", Data.SqlDbType.Float).Value = masterrevrow.dblReservecol14
                cmd.Parameters.Add("@strReserveCol15", Data.SqlDbType.NVarChar).Value = masterrevrow.strReserveCol15
                Dim res As Integer = cmd.ExecuteNonQuery
                ' Only -1 is treated as failure. An UPDATE that matches no row returns 0 and still
                ' leaves the result True.
                If res = -1 Then SaveMasterRev = False : Exit Function
            Else
                ' The INSERT text is built here but only assigned to the command after the three
                ' lookups below. Those lookups must each return a non-DBNull value before anything
                ' is written.
                sqlstring.Append("INSERT INTO m_GoodsReceivingRev (strTxnNo, intRevTxnNo, strRevisionNo, intSuppCompCode, ")
                sqlstring.Append("dtTxnDate, strCreator, strModUser, dtModDate, strSuppCode, strSuppName, strBillTo, ")
                sqlstring.Append("strContact, strFaxNo, strTelNo, ")
                sqlstring.Append("strShipTo, bShipToSame, strRemark, intCompanyID, ")
                sqlstring.Append("strSupplierInvoiceNo, strSupplierDoNo, ")
                sqlstring.Append("strReceiveBy, strReserveCol1, strReserveCol2, strReserveCol3, strReserveCol4, ")
                sqlstring.Append("strReserveCol5, strReserveCol6, strReserveCol7, strReserveCol8, dtReserveCol9, ")
                sqlstring.Append("dtReserveCol10, dblReservecol11, dblReservecol12, dblReservecol13, dblReservecol14, strReserveCol15) ")
                sqlstring.Append("VALUES (@strTxnNo, @intRevTxnNo, @strRevisionNo, @intSuppCompCode, ")
                sqlstring.Append("@dtTxnDate, @strCreator, @strModUser, @dtModDate, @strSuppCode, @strSuppName, ")
                sqlstring.Append("@strBillTo, @strContact, @strFaxNo, @strTelNo, ")
                sqlstring.Append("@strShipTo, @bShipToSame, @strRemark, @intCompanyID, @strSupplierInvoiceNo, ")
                sqlstring.Append("@strSupplierDoNo, @strReceiveBy, @strReserveCol1, ")
                sqlstring.Append("@strReserveCol2, @strReserveCol3, @strReserveCol4, @strReserveCol5, @strReserveCol6, ")
                sqlstring.Append("@strReserveCol7, @strReserveCol8, @dtReserveCol9, @dtReserveCol10, @dblReservecol11, ")
                sqlstring.Append("@dblReservecol12, @dblReservecol13, @dblReservecol14, @strReserveCol15)")

                ' Looks up intTxnNO of a row carrying both this note number and this revision
                ' number; the result is bound below as @intTxnNo. A DBNull result stops the save
                ' with False.
                cmd.CommandText = "SELECT TOP (1) intTxnNO FROM m_GoodsReceivingRev WHERE strTxnNo = @keyTxnNo AND intRevTxnNo=" & m_masterRow.intRevTxnNo
                cmd.Parameters.Add("@keyTxnNo", Data.SqlDbType.NVarChar).Value = If(m_masterRow.strTxnNo, "")
                Dim targetMasterid As Object = cmd.ExecuteScalar
                If Convert.IsDBNull(targetMasterid) Then SaveMasterRev = False : Exit Function

                ' Reads strStatus from m_GoodsReceiving, matching intTxnNO against the entry's
                ' strStatus text. Only a DBNull result affects the flow, by ending with False; the
                ' value itself is not used afterwards.
                cmd.CommandText = "SELECT TOP (1) strStatus FROM m_GoodsReceiving WHERE intTxnNO = @keyStatus"
                cmd.Parameters.Add("@keyStatus", Data.SqlDbType.NVarChar).Value = If(masterrevrow.strStatus, "")
                Dim transact_status As Object = cmd.ExecuteScalar
                If Convert.IsDBNull(transact_status) Then SaveMasterRev = False : Exit Function

                ' This is the same supplier-component lookup as in the UPDATE path. It adds a
                ' second @keySuppID to the command here, because this branch never added the first
                ' one.
                cmd.CommandText = "SELECT TOP (1) intRecID FROM m_SuppComp WHERE (intSuppID = @keySuppID) AND (intCompanyID = " & masterrevrow.intCompanyID & ")"
                cmd.Parameters.Add("@keySuppID", Data.SqlDbType.NVarChar).Value = If(masterrevrow.strOperationTask, "")
                Dim suppliers As Object = cmd.ExecuteScalar
                If Convert.IsDBNull(suppliers) Then SaveMasterRev = False : Exit Function

                ' Switching CommandText keeps @keyTxnNo, @keyStatus and @keySuppID in the
                ' collection. They are sent along with the INSERT parameters bound below.
                cmd.CommandText = sqlstring.ToString
                ' The lookup result is bound under @intTxnNo, a name the INSERT text does not
                ' reference. A Nothing lookup result becomes 0 here.
                cmd.Parameters.Add("@intTxnNo", Data.SqlDbType.Int).Value = CInt(targetMasterid)
                cmd.Parameters.Add("@intRevTxnNo", Data.SqlDbType.Int).Value = m_masterRow.intRevTxnNo
                cmd.Parameters.Add("@strRevisionNo", Data.SqlDbType.NVarChar).Value = masterrevrow.strRevisionNo
                ' the note number the INSERT names (the supplier component is set once, below)
                cmd.Parameters.Add("@strTxnNo", Data.SqlDbType.NVarChar).Value = m_masterRow.strTxnNo
                ' The transaction date and creator come from the revision entry and are written
                ' only on insert, because the UPDATE path never touches them.
                cmd.Parameters.Add("@dtTxnDate", Data.SqlDbType.DateTime).Value = masterrevrow.dtTxnDate
                cmd.Parameters.Add("@strCreator", Data.SqlDbType.NVarChar).Value = masterrevrow.strCreator
                cmd.Parameters.Add("@strModUser", Data.SqlDbType.NVarChar).Value = masterrevrow.strModUser
                cmd.Parameters.Add("@dtModDate", Data.SqlDbType.DateTime).Value = masterrevrow.dtModDate
                cmd.Parameters.Add("@strSuppCode", Data.SqlDbType.NVarChar).Value = masterrevrow.strSuppCode
                cmd.Parameters.Add("@strSuppName", Data.SqlDbType.NVarChar).Value = masterrevrow.strSuppName
                cmd.Parameters.Add("@strBillTo", Data.SqlDbType.NVarChar).Value = masterrevrow.strBillTo
                cmd.Parameters.Add("@strContact", Data.SqlDbType.NVarChar).Value = masterrevrow.strContact
                cmd.Parameters.Add("@strFaxNo", Data.SqlDbType.NVarChar).Value = masterrevrow.strFaxNo
                cmd.Parameters.Add("@strTelNo", Data.SqlDbType.NVarChar).Value = masterrevrow.strTelNo
                cmd.Parameters.Add("@strShipTo", Data.SqlDbType.NVarChar).Value = masterrevrow.strShipTo
                cmd.Parameters.Add("@bShipToSame", Data.SqlDbType.Bit).Value = masterrevrow.bShipToSame
                cmd.Parameters.Add("@strRemark", Data.SqlDbType.NVarChar).Value = masterrevrow.strRemark
                cmd.Parameters.Add("@intCompanyID", Data.SqlDbType.Int).Value = masterrevrow.intCompanyID
                cmd.Parameters.Add("@strSupplierInvoiceNo", Data.SqlDbType.NVarChar).Value = masterrevrow.strSupplierInvoiceNo
                cmd.Parameters.Add("@strSupplierDoNo", Data.SqlDbType.NVarChar).Value = masterrevrow.strSupplierDoNo
                cmd.Parameters.Add("@intSuppCompCode", Data.SqlDbType.Int).Value = CInt(suppliers)            '<-- supplier component
                cmd.Parameters.Add("@strReceiveBy", Data.SqlDbType.NVarChar).Value = masterrevrow.strReceiveBy
                cmd.Parameters.Add("@strReserveCol1", Data.SqlDbType.NVarChar).Value = masterrevrow.strReserveCol1
                cmd.Parameters.Add("@strReserveCol2", Data.SqlDbType.NVarChar).Value = masterrevrow.strReserveCol2
                cmd.Parameters.Add("@strReserveCol3", Data.SqlDbType.NVarChar).Value = masterrevrow.strReserveCol3
                cmd.Parameters.Add("@strReserveCol4", Data.SqlDbType.NVarChar).Value = masterrevrow.strReserveCol4
                cmd.Parameters.Add("@strReserveCol5", Data.SqlDbType.NVarChar).Value = masterrevrow.strReserveCol5
                cmd.Parameters.Add("@strReserveCol6", Data.SqlDbType.NVarChar).Value = masterrevrow.strReserveCol6
                cmd.Parameters.Add("@strReserveCol7", Data.SqlDbType.NVarChar).Value = masterrevrow.strReserveCol7
                cmd.Parameters.Add("@strReserveCol8", Data.SqlDbType.NVarChar).Value = masterrevrow.strReserveCol8
                If masterrevrow.dtReserveCol9 = CDate("#00:00:00#") Then
                    cmd.Parameters.Add("@dtReserveCol9", Data.SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@dtReserveCol9", Data.SqlDbType.DateTime).Value = masterrevrow.dtReserveCol9
                End If
                If masterrevrow.dtReserveCol10 = CDate("#00:00:00#") Then
                    cmd.Parameters.Add("@dtReserveCol10", Data.SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@dtReserveCol10", Data.SqlDbType.DateTime).Value = masterrevrow.dtReserveCol10
                End If
                cmd.Parameters.Add("@dblReservecol11", Data.SqlDbType.Float).Value = masterrevrow.dblReservecol11
                cmd.Parameters.Add("@dblReservecol12", Data.SqlDbType.Float).Value = masterrevrow.dblReservecol12
                cmd.Parameters.Add("@dblReservecol13", Data.SqlDbType.Float).Value = masterrevrow.dblReservecol13
                cmd.Parameters.Add("@dblReservecol14", Data.SqlDbType.Float).Value = masterrevrow.dblReservecol14
                cmd.Parameters.Add("@strReserveCol15", Data.SqlDbType.NVarChar).Value = masterrevrow.strReserveCol15
                Dim res As Integer = cmd.ExecuteNonQuery
                ' This is the last step, so there is no need to exit early. As with the UPDATE,
                ' only -1 turns the result to False.
                If res = -1 Then SaveMasterRev = False
            End If
        Catch sqx As SqlClient.SqlException
            ' SQL errors are shown to the user in a message box and reported as False. A write
            ' that had already succeeded is not undone.
            SaveMasterRev = False
            MsgBox(sqx.Message)
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Runs any SQL text on the DBsetting connection and returns the first column of the first row.
    ''' The result is Nothing when no row comes back, DBNull when that column is NULL, and Nothing
    ''' after a SqlException, which is also shown in a message box. Because the text is run as
    ''' given, any values in it must already be embedded by the caller.
    ''' </summary>
    Public Function ExecuteScalar(ByRef dbset As DBsetting, ByVal sqlstring As String) As Object
        ExecuteScalar = Nothing
        Try
            Dim cmd As New SqlClient.SqlCommand
            cmd.Connection = dbset.DBConnection
            cmd.CommandText = sqlstring
            ExecuteScalar = cmd.ExecuteScalar
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns True when there is nothing to save or every insert runs. On a SqlException it
    ''' returns False without any message, unlike SaveMasterRev. Rows inserted before the failure
    ''' stay inserted, and their intRecID has already been rewritten.
    ''' </summary>
    Function SaveAttachment(ByVal dbset As DBsetting) As Boolean
        SaveAttachment = True
        Try
            ' A missing or empty attachment table counts as success.
            If qm Is Nothing OrElse qm.Rows.Count = 0 Then Return True
            Dim cmd As New SqlClient.SqlCommand
            For Each row As DataRow In qm.Rows
                ' RowState is tested first because reading a column of a deleted row throws;
                ' AndAlso skips the second test for those rows. The flag must render as the text
                ' "1", so a numeric 1 passes, while a Boolean True renders as "True" and is
                ' skipped.
                If row.RowState <> DataRowState.Deleted AndAlso row("bSaveAttachment").ToString.Equals("1") Then
                    cmd.Connection = dbset.DBConnection
                    cmd.CommandText = "INSERT INTO m_GoodsReceivingAttach (intTxnNo, bAttachment, strUser, dtDateTime, strFileName, byAttachedImage)  " & _
                                      "VALUES (@intTxnNo, @bAttachment, @strUser, @dtDateTime, @strFileName, @byAttachedImage) "
                    ' One command object is reused for every row, so each row's parameters are
                    ' cleared before new ones are bound.
                    cmd.Parameters.Clear()
                    ' A blank or non-numeric intRecID makes CLng throw an InvalidCastException,
                    ' which the SqlException handler does not catch.
                    cmd.Parameters.Add("@intTxnNo", SqlDbType.BigInt).Value = CLng(row("intRecID").ToString)
                    ' The header's revision number is bound to bAttachment, and the current UserID
                    ' is bound to strUser.
                    cmd.Parameters.Add("@bAttachment", SqlDbType.Int).Value = MasterRow.intRevTxnNo
                    cmd.Parameters.Add("@strUser", SqlDbType.NVarChar).Value = UserID
                    ' The file name is bound to dtDateTime and the file path to strFileName, each
                    ' as text.
                    cmd.Parameters.Add("@dtDateTime", SqlDbType.NVarChar).Value = row("strFileName").ToString
                    cmd.Parameters.Add("@strFileName", SqlDbType.NVarChar).Value = row("strFilePath").ToString

                    Dim res As Integer = cmd.ExecuteNonQuery
                    If res = -1 Then SaveAttachment = False : Exit Function
                    ' After a successful insert, intRecID is replaced with the revision number.
                    ' bSaveAttachment is left as it was, so calling SaveAttachment again inserts
                    ' the same rows a second time, now using the revision number as intTxnNo.
                    row("intRecID") = MasterRow.intRevTxnNo
                End If
            Next

        Catch sqx As SqlClient.SqlException
            ' Any SQL error ends the loop, and rows after the failing one are not attempted.
            SaveAttachment = False
            Exit Function
        End Try
    End Function

End Class

' Loads sales invoice headers and lines from the database into DataSets, and writes the invoice
' header row that records the current revision. Each loader builds a SELECT text from the
' criteria's strType, opens the shared objDBSetting connection, fills a DataSet and closes the
' connection again. A strType a loader does not handle yields an empty DataSet. The delivery-order
' loader can instead gather lines from the sales order and picking classes into the delivery order
' detail layout. SaveMaster runs on a connection the caller supplies and first takes invoice and
' revision numbers from sequences when asked, then inserts or updates tblARInvoice.
Imports System.Data.SqlClient
Imports System.Text

Partial Public Class clsNewSalesInvoice


    ''' <summary>
    ''' Returns the invoice header for the criteria. For EDIT the batch holds two SELECTs, so Fill
    ''' creates two tables: Transaction for the tblARInvoice row and Transaction1 for the matching
    ''' tblARInvoice_REV row. EDITREV gives one table. Any exception is swallowed once the
    ''' connection is closed, including the empty command text of an unhandled strType, and the
    ''' DataSet is returned as far as it was filled.
    ''' </summary>
    Public Function GetTransactionMaster(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim sqlDA As SqlClient.SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim strSQL As System.Text.StringBuilder = Nothing
        Dim str_ReserveColStr As String
        Dim objCustomInfo As clsCustomInfoOp
        Dim strCustomColStr As String

        Try
            'Define the SqlDataAdapter
            sqlDA = New SqlClient.SqlDataAdapter

            ds = New DataSet

            'GET TRANSACTION
            strSQL = New System.Text.StringBuilder
            str_ReserveColStr = String.Empty
            Select Case TxnCriteria.strType
                Case "EDIT"
                    ' A missing or blank sales order number drops the strSONo filter. Both forms
                    ' inner join tblHRPersonnel, so an invoice whose salesperson code has no
                    ' personnel row returns no header row.
                    If TxnCriteria.strSONO Is Nothing OrElse TxnCriteria.strSONO.Trim = String.Empty Then
                        ' a.* already holds strCreditTermUDC, so Fill names the looked-up term
                        ' name strCreditTermUDC1. Being a left join, a missing term leaves it
                        ' null. REC_SELECTION_CRITERIA is 0 here and 1 in the EDITREV query.
                        strSQL.Append("select a.*,c.strName as strCreditTermUDC, " & _
                                      "isnull(d.strLastName, '') + space(1) + isnull(d.strOtherName, '') as strSalesPersonName, " & _
                                      "convert(smallint, 0) as REC_SELECTION_CRITERIA " & _
                                      "from tblARInvoice a left join tblUDC c on (a.strCreditTermUDC = c.strUDC and c.strUDCType = 'CRED'), " & _
                                      "tblHRPersonnel d " & _
                                      "where a.strInvoiceNo = @strInvoiceNo and a.strSalesPersonCode=d.strPersonnelCode ")
                    Else
                        strSQL.Append("select a.*,c.strName as strCreditTermUDC, " & _
                                      "isnull(d.strLastName, '') + space(1) + isnull(d.strOtherName, '') as strSalesPersonName, " & _
                                      "convert(smallint, 0) as REC_SELECTION_CRITERIA " & _
                                      "from tblARInvoice a left join tblUDC c on (a.strCreditTermUDC = c.strUDC and c.strUDCType = 'CRED'), " & _
                                      "tblHRPersonnel d " & _
                                      "where a.strSONo=@strSONo " & _
                                      "and a.strInvoiceNo=@strInvoiceNo " & _
                                      "and a.strSalesPersonCode=d.strPersonnelCode ")
                    End If

                    ' This is appended to the same batch without a separator, and SQL Server runs
                    ' it as its own statement, whose result becomes Transaction1. As in the first
                    ' query, the joined name column duplicates a.strBranchCode and arrives as
                    ' strBranchCode1.
                    strSQL.Append("select a.*, ")
                    strSQL.Append("b.strBranchName as strBranchCode ")
                    strSQL.Append("from tblARInvoice_REV a, ")
                    strSQL.Append("tblCPBranch b ")
                    strSQL.Append("where a.strBranchCode=b.strBranchCode ")
                    strSQL.Append("and a.strInvoiceNo=@strInvoiceNo ")
                    ' intRevTxnNo is an integer concatenated into the text, so only the invoice
                    ' and sales order numbers travel as parameters.
                    strSQL.Append("and a.intRevTxnNo=" & TxnCriteria.intRevTxnNo & " ")
                Case "EDITREV"
                    ' The custom column list for tblARInvoice_REV is built against alias a and
                    ' spliced straight after a.*, so it must be empty or begin with a comma for
                    ' the SELECT to parse.
                    objCustomInfo = New clsCustomInfoOp
                    objCustomInfo.RestoreCustomLName("tblARInvoice_REV")
                    objCustomInfo.ReserveColStr("a")
                    strCustomColStr = objCustomInfo.GetColStrBuilderAs()

                    strSQL.Append("select a.*" & strCustomColStr & ",b.strBranchName as strBranchCode, ")
                    strSQL.Append("c.intSequence as intRevTxnNo, c.dtmTxnDate, c.strLastUpdateUserID as strConfirmedUserID, ")
                    strSQL.Append("c.dtmLastUpdateDateTime as dtmConfirmedDateTime, ")
                    strSQL.Append("convert(smallint, 1) as REC_SELECTION_CRITERIA ")
                    ' A revision is returned only when its log entry has the same sequence and a
                    ' confirmed time equal to the revision's last revised time.
                    strSQL.Append("from tblARInvoice_REV a, tblCPBranch b, tblFAModuleTxnLog c ")
                    strSQL.Append("where a.strInvoiceNo = @strInvoiceNo and a.strBranchCode=b.strBranchCode ")
                    strSQL.Append("and a.intRevTxnNo=c.intSequence ")
                    strSQL.Append("and a.strInvoiceNo=c.strTransactionNo ")
                    strSQL.Append("and c.dtmConfirmedDateTime = a.dtmLastRevisedDateTime ")
                    strSQL.Append("and c.intSequence=" & TxnCriteria.intRevTxnNo & " ")
            End Select

            objDBSetting.OpenDB()

            sqlDA.SelectCommand = New SqlClient.SqlCommand
            ' Nothing becomes an empty string so each parameter carries a value. @strSONo is
            ' declared even when the text does not use it, which SQL Server accepts.
            sqlDA.SelectCommand.Parameters.AddWithValue("@strInvoiceNo", If(TxnCriteria.strInvoiceNo, String.Empty))
            sqlDA.SelectCommand.Parameters.AddWithValue("@strSONo", If(TxnCriteria.strSONO, String.Empty))
            sqlDA.SelectCommand.Connection = objDBSetting.DBConnection

            sqlDA.SelectCommand.CommandText = strSQL.ToString

            ' The connection is already open, so Fill leaves it open and CloseDB closes it
            ' afterwards.
            sqlDA.Fill(ds, "Transaction")

            sqlDA.Dispose()
            objDBSetting.CloseDB()
            strSQL = Nothing

        Catch ex As Exception
            sqlDA.Dispose()
            objDBSetting.CloseDB()
            strSQL = Nothing
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Returns one revision's lines in table Transaction: invoice lines for REV and picking lines
    ''' for EDITREV. Both filters use intRevTxnNo only, with no invoice number. Unlike the header
    ''' loader, a failed query is rethrown to the caller.
    ''' </summary>
    Public Function GetTransactionDetail(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim sqlDA As SqlClient.SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim strSQL As System.Text.StringBuilder = Nothing
        Dim str_ReserveColStr As String

        Try
            sqlDA = New SqlClient.SqlDataAdapter
            ds = New DataSet
            strSQL = New System.Text.StringBuilder
            str_ReserveColStr = String.Empty

            Select Case TxnCriteria.strType
                Case "REV"

                    strSQL.Append("select a.*, ")
                    ' The decimal casts make these zero-valued placeholder columns Decimal
                    ' DataColumns rather than Int32, with 0 in every row.
                    strSQL.Append("convert(decimal(38,2), 0) as dblOutstandingQty, ")
                    strSQL.Append("convert(smallint, 0) as REC_SELECTION_CRITERIA, ")
                    strSQL.Append("convert(decimal(38,2), 0) as dblCommitedQty, ")
                    strSQL.Append("convert(decimal(38,2), 0) as dblBOQty ")
                    strSQL.Append("from tblARInvoiceDet_REV a ")
                    strSQL.Append("where a.intRevTxnNo=" & TxnCriteria.intRevTxnNo & " ")
                Case "EDITREV"

                    strSQL.Append("select a.*,d.dtmPickingDate,d.strPickingNo, ")
                    strSQL.Append("convert(decimal(38,2), 0) as dblPickedQty, convert(decimal(38,2), 0) as dblBalanceQty, ")
                    strSQL.Append("convert(decimal(38,2), 0) as dblOutstandingQty, ")
                    strSQL.Append("convert(smallint, 0) as REC_SELECTION_CRITERIA ")
                    ' Detail and header are matched on both picking number and revision, so each
                    ' line pairs only with the header of its own revision.
                    strSQL.Append("from tblARSalesPickingDet_REV a,tblARSalesPicking_REV d ")
                    strSQL.Append("where a.strPickingNo=d.strPickingNo ")
                    strSQL.Append("and a.intRevTxnNo=d.intRevTxnNo ")
                    strSQL.Append("and a.intRevTxnNo=" & TxnCriteria.intRevTxnNo.ToString.Trim & " ")
            End Select

            objDBSetting.OpenDB()

            sqlDA.SelectCommand = New SqlClient.SqlCommand
            sqlDA.SelectCommand.Connection = objDBSetting.DBConnection
            sqlDA.SelectCommand.CommandText = strSQL.ToString
            sqlDA.Fill(ds, "Transaction")

            sqlDA.Dispose()
            objDBSetting.CloseDB()
            strSQL = Nothing

        Catch ex As Exception
            sqlDA.Dispose()
            objDBSetting.CloseDB()
            ' Another type builds no SQL and gets the empty DataSet; a failed query is passed on.
            If strSQL.Length > 0 Then Throw
            ' This is reached only when no SQL was built.
            strSQL = Nothing
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Only REV is handled; any other strType returns the empty DataSet. It first reads the source
    ''' document number and revision of each line of the invoice revision. When such lines exist, it
    ''' gathers the source documents' lines into the delivery order detail layout under table name
    ''' Table. Otherwise it falls back to invoice revision lines under Transaction. Every exception
    ''' is swallowed, so a caller cannot tell a failure from a revision with no lines.
    ''' </summary>
    Public Function GetTransactionDetailConvertToDeliveryOrder(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim sqlDA As SqlClient.SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim strSQL As System.Text.StringBuilder = Nothing

        Try
            sqlDA = New SqlClient.SqlDataAdapter
            ds = New DataSet
            strSQL = New StringBuilder
            Dim str_ReserveColStr = String.Empty

            Select Case TxnCriteria.strType
                Case "REV"
                    Dim sqlCmd As New SqlClient.SqlCommand

                    objDBSetting.OpenDB()

                    Dim dsPick As New DataSet

                    sqlCmd.Connection = objDBSetting.DBConnection
                    sqlCmd.CommandText = "select strSONo, intRevTxnNo from tblARInvoiceDet_Rev " _
                                            & "where strInvoiceNo=@strInvoiceNo and intRevTxnNo=" & TxnCriteria.intRevTxnNo & " "
                    sqlCmd.Parameters.AddWithValue("@strInvoiceNo", If(TxnCriteria.strInvoiceNo, String.Empty))

                    sqlDA.SelectCommand = sqlCmd

                    sqlDA.Fill(dsPick, "Table")
                    objDBSetting.CloseDB()

                    If dsPick Is Nothing Then Return New DataSet
                    ' Fill adds Table with its columns even for zero rows, so an empty result goes
                    ' on to the Rows.Count test instead of returning here.
                    If Not dsPick.Tables.Contains("Table") Then Return New DataSet

                    '---added for retrieving reserved - start-----
                    Dim ds_ReservedFields As New DataSet
                    ' This supplies the delivery order detail schema. ImportRow below matches
                    ' columns by name, so source columns the schema lacks are dropped and schema
                    ' columns the source lacks stay null.
                    clsNewSalesDeliveryOrder.FillSalesDeliveryOrderDetailScheme(ds_ReservedFields)
                    '---added for retrieving reserved - end-------

                    If dsPick.Tables(0).Rows.Count > 0 Then

                        For Each drRow As System.Data.DataRow In dsPick.Tables("Table").Rows

                            If drRow.RowState = DataRowState.Deleted Then Continue For

                            ' Each row's strSONo value picks the source class: sales order or
                            ' picking. DO and other values import nothing. Each row triggers its
                            ' own fetch, so rows repeating a document repeat its lines.
                            Select Case drRow("strSONo").ToString
                                Case "SO"
                                    Dim criteria As clsNewSalesOrder.GetTxnCriteria
                                    criteria = New clsNewSalesOrder.GetTxnCriteria
                                    criteria.strType = "EDIT"
                                    criteria.strSoNoNo = drRow("strSONo").ToString.Trim
                                    ' Integer.Parse throws on a null or non-numeric revision. The
                                    ' outer Catch then returns ds, still empty, and the lines
                                    ' already collected are lost.
                                    criteria.intRevTxnNo = Integer.Parse(drRow("intRevTxnNo").ToString)
                                    ' The nested object shares objDBSetting, whose connection was
                                    ' closed before this loop began.
                                    Dim obj As New clsNewSalesOrder(objDBSetting)
                                    Dim dsSalesOrder As DataSet
                                    dsSalesOrder = obj.GetTransactionDetailConvertToDeliveryOrder(criteria)
                                    If Not dsSalesOrder Is Nothing AndAlso dsSalesOrder.Tables.Count > 0 AndAlso dsSalesOrder.Tables(0).Rows.Count > 0 Then
                                        For Each dr As DataRow In dsSalesOrder.Tables(0).Rows
                                            If dr.RowState = DataRowState.Deleted Then
                                                Continue For
                                            Else
                                                ds_ReservedFields.Tables(0).ImportRow(dr)
                                            End If
                                        Next dr
                                    End If
                                Case "PK"
                                    Dim criteria As clsNewSalesPicking.GetTxnCriteria
                                    criteria = New clsNewSalesPicking.GetTxnCriteria
                                    criteria.strType = "EDIT"
                                    criteria.strPickingNo = drRow("strSONo").ToString.Trim
                                    ' The same strSONo value is used both as the picking number,
                                    ' trimmed, and through Common.GetString as the sales order
                                    ' number.
                                    criteria.strSONO = Common.GetString(drRow("strSoNo"))
                                    criteria.intRevTxnNo = Integer.Parse(drRow("intRevTxnNo").ToString)
                                    Dim obj As New clsNewSalesPicking(objDBSetting)
                                    Dim dsSalesPicking As DataSet
                                    dsSalesPicking = obj.GetTransactionDetailConvertToDeliveryOrder(criteria)
                                    If Not dsSalesPicking Is Nothing AndAlso dsSalesPicking.Tables.Count > 0 AndAlso dsSalesPicking.Tables(0).Rows.Count > 0 Then
                                        For Each dr As DataRow In dsSalesPicking.Tables(0).Rows
                                            If dr.RowState = DataRowState.Deleted Then
                                                Continue For
                                            Else
                                                ds_ReservedFields.Tables(0).ImportRow(dr)
                                            End If
                                        Next dr
                                    End If
                                Case "DO"

                            End Select

                        Next

                        ' This path names the result Table, while the fallback below names it
                        ' Transaction.
                        If ds_ReservedFields.Tables.Count > 0 Then
                            ds_ReservedFields.Tables(0).TableName = "Table"
                        End If

                        ' Copy gives ds its own tables and rows, detached from ds_ReservedFields.
                        ds = ds_ReservedFields.Copy

                    Else
                        ' With no line for this invoice revision, lines are read by revision
                        ' number alone, without the invoice number filter used in the first query.
                        strSQL.Append("select a.*, ")
                        strSQL.Append("convert(decimal(18,2), 0) as dblOutstandingQty, ")
                        strSQL.Append("convert(smallint, 0) as REC_SELECTION_CRITERIA, ")
                        strSQL.Append("convert(decimal(38,2), 0) as dblBankRate, ")
                        strSQL.Append("convert(decimal(38,2), 0) as dblHomeRate ")
                        strSQL.Append("from tblARInvoiceDet_REV a ")
                        strSQL.Append("where a.intRevTxnNo=" & TxnCriteria.intRevTxnNo & " ")

                        objDBSetting.OpenDB()

                        sqlDA.SelectCommand = New SqlClient.SqlCommand
                        sqlDA.SelectCommand.Connection = objDBSetting.DBConnection
                        sqlDA.SelectCommand.CommandText = strSQL.ToString

                        sqlDA.Fill(ds, "Transaction")

                        sqlDA.Dispose()
                        objDBSetting.CloseDB()
                        strSQL = Nothing
                    End If

            End Select

        Catch ex As Exception
            sqlDA.Dispose()
            objDBSetting.CloseDB()
            strSQL = Nothing
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Writes the header row of m_MasterRow on dbset's connection. That connection must already be
    ''' open, because ExecuteScalar and ExecuteNonQuery do not open it. The placeholders NEXT and -1
    ''' are replaced with sequence values inside m_MasterRow before the write, so the caller sees
    ''' the new numbers even if the write then fails. Exceptions other than SqlException pass to the
    ''' caller.
    ''' </summary>
    Public Function SaveMaster(ByVal dbset As DBsetting) As Boolean
        Dim sqlCmd As SqlClient.SqlCommand

        Dim objResult As Object
        Dim sqlStr_Mst As System.Text.StringBuilder
        Dim intRowAffected As Integer

        Dim strTxnNoFormat As String
        Dim strDateFormat As String

        ' Defaults to True. Only a -1 row count or a SqlException turns it False.
        SaveMaster = True
        Try
            sqlStr_Mst = New System.Text.StringBuilder
            sqlCmd = New SqlClient.SqlCommand

            If m_MasterRow.strTxnNo.Trim = "NEXT" Then

                ' The sequence name ties this counter to invoice saving, per company.
                m_MasterRow.strTxnNo = Common.GetSeqByName(dbset.DBConnection, "Chronos.EStockCard.clsNewSalesInvoice.SaveMaster", m_MasterRow.intCompanyID, Nothing)

                strDateFormat = String.Empty
                ' strDateFormat holds today's date only when the two job number formats are equal.
                ' For example, prefix INV, sequence 00012 and equal formats give INV/00012/
                ' followed by the date. A blank prefix gives 00012/ plus the date. If JobNoFormat
                ' is set but differs from JobNoFormat2, the result is INV/00012/ with nothing
                ' after the slash. If JobNoFormat is blank, no date part is added.
                If gConfig.JobNoFormat.Equals(gConfig.JobNoFormat2) Then
                    Dim dt As DateTime = Today
                    strDateFormat = dt.ToString(gConfig.DateFormatString)
                End If

                strTxnNoFormat = String.Empty
                If gConfig.DocNoPrefix.Trim <> String.Empty Then
                    strTxnNoFormat = gConfig.DocNoPrefix & "/"
                End If

                strTxnNoFormat = strTxnNoFormat & m_MasterRow.strTxnNo

                If gConfig.JobNoFormat.Trim <> String.Empty Then
                    strTxnNoFormat = strTxnNoFormat & "/" & strDateFormat
                End If

                m_MasterRow.strTxnNo = strTxnNoFormat

            End If

            ' -1 marks a revision without a number yet, and a separate sequence supplies one. A
            ' non-numeric value makes Integer.Parse throw FormatException, which the SqlException
            ' handler does not catch.
            If m_MasterRow.intRevTxnNo = -1 Then
                m_MasterRow.intRevTxnNo = Integer.Parse(Common.GetSeqByName(dbset.DBConnection, "Chronos.EStockCard.clsNewSalesInvoice.SaveMaster_REV", m_MasterRow.intCompanyID, Nothing))
            End If

            sqlCmd.Connection = dbset.DBConnection
            ' The invoice number goes through SqlStr and is embedded in quotes. The count, keyed
            ' on number and company, decides between insert and update.
            sqlCmd.CommandText = "SELECT COUNT(*) FROM tblARInvoice WHERE strInvoiceNo = '" & SqlStr(m_MasterRow.strTxnNo) _
                                 & "' and  intCompanyID = " & m_MasterRow.intCompanyID & " "

            objResult = sqlCmd.ExecuteScalar()

            ' A count of zero inserts a new header row; any higher count updates the existing one.
            If CInt(objResult) = 0 Then

                sqlStr_Mst.Append("insert into tblARInvoice (strInvoiceNo, intCompanyID, intRevTxnNo) ")
                sqlStr_Mst.Append("values('" & SqlStr(m_MasterRow.strTxnNo) & "'")
                sqlStr_Mst.Append(", " & m_MasterRow.intCompanyID & "")
                sqlStr_Mst.Append(", " & m_MasterRow.intRevTxnNo & ") ")

            Else
                ' Only intRevTxnNo changes on an existing header; its other columns keep their
                ' stored values.
                sqlStr_Mst.Append("update tblARInvoice set intRevTxnNo=" & m_MasterRow.intRevTxnNo & " ")
                sqlStr_Mst.Append("where strInvoiceNo='" & SqlStr(m_MasterRow.strTxnNo) & "' and intCompanyID=" & m_MasterRow.intCompanyID & " ")

            End If

            sqlCmd.Connection = dbset.DBConnection
            sqlCmd.CommandText = sqlStr_Mst.ToString

            intRowAffected = sqlCmd.ExecuteNonQuery

            ' ExecuteNonQuery returns -1 when no row count is reported, for instance under SET
            ' NOCOUNT ON. A count of 0 still yields True.
            If intRowAffected = -1 Then
                SaveMaster = False
                Exit Function
            Else
                SaveMaster = True
            End If

        Catch ex As SqlException
            SaveMaster = False
        End Try
    End Function

End Class

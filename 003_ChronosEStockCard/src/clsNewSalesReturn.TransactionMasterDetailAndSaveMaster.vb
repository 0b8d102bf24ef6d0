' Reads a sales return's attachments, master header and detail lines into DataSets, and writes the
' master header row. Each reader builds one SELECT from the criteria, opens the shared mDBSetting
' connection, fills a fixed table name and closes the connection again. None of the readers
' rethrows: on failure the connection is closed and the DataSet is returned without the expected
' table. SaveMaster instead runs on the caller's connection. It assigns a transaction number and a
' revision number from sequences when they are missing, then inserts or updates the SaleRetMaster
' row keyed by TxnNo and CompanyID.
Imports System.Text
Imports System.Data.SqlClient

Partial Public Class clsNewSalesReturn

    ''' <summary>
    ''' Connection holder used only by the three read methods, each of which opens and closes it
    ''' around its own fill; it must be assigned before any of them is called.
    ''' </summary>
    Private mDBSetting As DBsetting

#Region "TxnAttachedFile"

    ''' <summary>
    ''' Returns every attachment row of one revision, ordered by Seq, in a table named
    ''' "SalesReturnAttachment".
    ''' </summary>
    Public Function GetTransactionAttachment(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim SqlCmd As SqlDataAdapter = Nothing
        Dim MasterDs As DataSet = Nothing
        Dim TxnSB As StringBuilder = Nothing

        Try
            SqlCmd = New SqlDataAdapter
            MasterDs = New DataSet
            TxnSB = New StringBuilder

            TxnSB.Append("SELECT * FROM [dbo].[SalesReturnAttachment]")
            ' The revision number is quoted, so it is sent as a string literal; for intRevTxnNo 57
            ' the clause reads WHERE RevTxnNo='57' ORDER BY Seq.
            TxnSB.Append(" WHERE RevTxnNo='" & TxnCriteria.intRevTxnNo & "' ORDER BY Seq")

            ' The connection is opened explicitly before Fill, so it must also be closed
            ' explicitly afterwards, which CloseDB does on both the success and failure paths.
            Me.mDBSetting.OpenDB()
            SqlCmd.SelectCommand = New SqlCommand
            SqlCmd.SelectCommand.Connection = Me.mDBSetting.DBConnection
            SqlCmd.SelectCommand.CommandText = TxnSB.ToString
            SqlCmd.Fill(MasterDs, "SalesReturnAttachment")
            SqlCmd.Dispose()
            Me.mDBSetting.CloseDB()
            TxnSB = Nothing
        Catch ex As Exception
            ' The exception is dropped here, so callers must check that the table exists in the
            ' returned DataSet rather than expect an error.
            SqlCmd.Dispose()
            Me.mDBSetting.CloseDB()
            TxnSB = Nothing
        End Try

        Return MasterDs
    End Function

#End Region


    ''' <summary>
    ''' strType picks the source: "FromSO" or "Normal". Any other value leaves the command text
    ''' empty, so Fill throws and the caller gets a DataSet with no TransactionMaster table.
    ''' </summary>
    Public Function GetTransactionMaster(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim SqlCmd As SqlDataAdapter = Nothing
        Dim MasterDs As DataSet = Nothing
        Dim TxnSB As StringBuilder = Nothing
        Dim strColStrAS As String
        Dim CustomInfo As clsCustomInfoOp

        Try
            SqlCmd = New SqlDataAdapter
            MasterDs = New DataSet
            TxnSB = New StringBuilder

            ' Reserved Column(s) Modification
            strColStrAS = String.Empty


            Select Case TxnCriteria.strType
                Case "FromSO"

                    ' With no sales order number, the first SalesReturnMaster row for the return
                    ' number is read. Otherwise SalesOrderMaster must match both numbers. A null
                    ' return number becomes empty, and quotes are doubled, so O'Brien is sent as
                    ' 'O''Brien'.
                    If TxnCriteria.strSONO Is Nothing OrElse TxnCriteria.strSONO.Trim = String.Empty Then
                        TxnSB.Append("SELECT Top 1 * FROM [dbo].[SalesReturnMaster] WHERE  SOReturnNo = '" & If(TxnCriteria.strSOReturnNo, String.Empty).Replace("'", "''") & "'")
                    Else
                        TxnSB.Append("SELECT * FROM [dbo].[SalesOrderMaster] WHERE  TxnNo = '" & TxnCriteria.strSONO.Replace("'", "''") & "' AND SOReturnNo = '" & If(TxnCriteria.strSOReturnNo, String.Empty).Replace("'", "''") & "'")
                    End If


                    ' These filters are appended to whichever SELECT was chosen, so both source
                    ' tables need Completed, Cancelled and RevTxnNo columns.
                    TxnSB.Append(" AND Completed = 1 AND Cancelled = 0")
                    TxnSB.Append(" AND RevTxnNo='" & TxnCriteria.intRevTxnNo & "'")

                Case "Normal"  '   Normal Transaction

                    CustomInfo = New clsCustomInfoOp
                    CustomInfo.RestoreCustomLName("saleRet")
                    CustomInfo.ReserveColStr("ID")
                    ' The column string comes from the custom info restored for "saleRet" with
                    ' "ID" reserved; it stays empty in the FromSO branch.
                    strColStrAS = CustomInfo.GetColStrBuilderAs

                    ' Nothing is inserted between * and strColStrAS, so a non-empty column string
                    ' must begin with its own comma.
                    TxnSB.Append("SELECT *" & strColStrAS & " ")
                    TxnSB.Append("FROM [dbo].[SaleRetMaster] ")
                    TxnSB.Append(" WHERE RevTxnNo='" & TxnCriteria.intRevTxnNo & "'")

            End Select

            Me.mDBSetting.OpenDB()
            SqlCmd.SelectCommand = New SqlCommand
            SqlCmd.SelectCommand.Connection = Me.mDBSetting.DBConnection
            SqlCmd.SelectCommand.CommandText = TxnSB.ToString
            ' Both branches fill the same table name, so callers read "TransactionMaster"
            ' regardless of source.
            SqlCmd.Fill(MasterDs, "TransactionMaster")
            SqlCmd.Dispose()
            Me.mDBSetting.CloseDB()
            TxnSB = Nothing
        Catch ex As Exception
            SqlCmd.Dispose()
            Me.mDBSetting.CloseDB()
            TxnSB = Nothing
        End Try

        Return MasterDs
    End Function

    ''' <summary>
    ''' The Normal type yields the stored detail lines plus their unit rows; FromSO instead yields
    ''' one aggregated row per item and price group taken from the sales order.
    ''' </summary>
    Public Function GetTransactionDetail(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim SqlCmd As SqlDataAdapter = Nothing
        Dim DetailDs As DataSet = Nothing
        Dim TxnSB As StringBuilder = Nothing
        Dim MulUOMTxnSB As StringBuilder = Nothing
        Dim strColStrAS As String

        Try
            SqlCmd = New SqlDataAdapter
            DetailDs = New DataSet
            TxnSB = New StringBuilder
            MulUOMTxnSB = New StringBuilder

            strColStrAS = String.Empty

            Select Case TxnCriteria.strType

                Case "Normal"

                    TxnSB.Append("SELECT ")
                    TxnSB.Append("*")
                    TxnSB.Append(" FROM [dbo].[SaleRetDetail] AS d")
                    TxnSB.Append(" WHERE d.RevTxnNo='" & TxnCriteria.intRevTxnNo & "'")

                    MulUOMTxnSB.Append("SELECT * FROM [dbo].[SaleRetUOM]")
                    MulUOMTxnSB.Append(" WHERE RevTxnNo='" & TxnCriteria.intRevTxnNo & "'")

                Case "FromSO"
                    TxnSB.Append("SELECT ")
                    ' RemainQty is the group's total of Qty minus ReturnedQty, shown as zero when
                    ' the sum is null. For example, rows 10−3 and 5−5 give 7.
                    TxnSB.Append("CASE WHEN SUM(d.Qty-(d.ReturnedQty))IS NULL THEN 0.000000 ELSE SUM(d.Qty -(d.ReturnedQty))END AS [RemainQty],")
                    TxnSB.Append("CASE WHEN i.InvUOM IS NULL THEN '' ELSE i.InvUOM END AS [UOM],")
                    TxnSB.Append("i.Code AS [ItemCode],i.Description AS [Description],")
                    TxnSB.Append("CASE WHEN i.InvUOM IS NULL THEN '' ELSE i.InvUOM END AS [InclusiveTaxUOM],")
                    TxnSB.Append("l.TaxType,")
                    TxnSB.Append("0.000000 AS [UnitCost] ") '#Already remove unit cost from PO transaction on 2008-10-16
                    TxnSB.Append(" FROM [dbo].[SalesOrderDetail] AS d,")
                    TxnSB.Append("[dbo].[SalesReturnDetail] AS l,[dbo].[LineItem] AS i")
                    TxnSB.Append(" WHERE d.RevTxnNo='" & TxnCriteria.intRevTxnNo.ToString.Trim & "'")
                    TxnSB.Append(" AND d.ItemID = i.ID")
                    ' Only order lines not yet tied to a return number and not in status 4 are
                    ' counted.
                    TxnSB.Append(" AND (d.SOReturnNo = '' OR d.SOReturnNo IS NULL) ")
                    TxnSB.Append(" AND d.Status<>4 ") 'Status 4 = 'Deleted'
                    ' Grouping includes d.UnitPrice even though it is not selected, so one item
                    ' sold at two prices comes back as two rows.
                    TxnSB.Append(" AND l.RevTxnNo='" & TxnCriteria.intRevTxnNo.ToString.Trim & "' GROUP BY i.Code,i.Description,i.InvUOM,l.TaxType,d.UnitPrice") 'Add on 08-03-17

            End Select


            Me.mDBSetting.OpenDB()
            SqlCmd.SelectCommand = New SqlCommand
            SqlCmd.SelectCommand.Connection = Me.mDBSetting.DBConnection
            SqlCmd.SelectCommand.CommandText = TxnSB.ToString
            SqlCmd.Fill(DetailDs, "TransactionDetail")
            'Fill Multicul UOM 
            If MulUOMTxnSB.ToString.Trim <> String.Empty Then
                ' Only the Normal branch fills this builder, so the FromSO result holds just
                ' TransactionDetail.
                SqlCmd.SelectCommand.CommandText = MulUOMTxnSB.ToString
                SqlCmd.Fill(DetailDs, "PODetailMulUOM")
            End If

            SqlCmd.Dispose()
            Me.mDBSetting.CloseDB()
            TxnSB = Nothing
        Catch ex As Exception
            SqlCmd.Dispose()
            Me.mDBSetting.CloseDB()
            TxnSB = Nothing
        End Try

        Return DetailDs
    End Function


    ''' <summary>
    ''' Uses the caller's connection as given and never opens or closes it, so the caller must open
    ''' it first. MasterRow must be set before this call.
    ''' </summary>
    Public Function SaveMaster(ByVal dbset As DBsetting) As Boolean
        Dim SqlCmd As SqlCommand
        Dim TxnSB As StringBuilder
        Dim i As Integer
        Dim obj As Object

        Try
            TxnSB = New StringBuilder
            SqlCmd = New SqlCommand

            '   Get the TxnNo if the TxnNo is not available
            If _MasterRow.strTxnNo.Trim = "(NEW)" Then
                ' The "(NEW)" placeholder is replaced by the next SaleRetMaster sequence value for
                ' the company, and then decorated with the prefix and period below.
                _MasterRow.strTxnNo = Common.GetSeqByName(dbset.DBConnection, "SaleRetMaster", _MasterRow.intCompanyID, Nothing)

                Dim strCPSeparator As String = String.Empty
                If clsSYSConst.m_gEnumNCSSynConfig.strTxnNoByPeriod.Equals(clsSYSConst.TxnCodeNumerator.ByPeriod) Then
                    Dim dtToday As Date = Today
                    ' In by-period numbering, the suffix is today's date formatted with the
                    ' configured months pattern.
                    strCPSeparator = dtToday.ToString(clsSYSConst.m_gstrMonthsStr)
                End If

                Dim strTxnNoCPrefix As String = String.Empty
                If clsSYSConst.m_gEnumNCSSynConfig.strTxnNoCPrefix.Trim <> String.Empty Then
                    strTxnNoCPrefix = clsSYSConst.m_gEnumNCSSynConfig.strTxnNoCPrefix & " "
                End If
                ' Example: prefix "SR" and sequence "00012" give "SR 00012". When the period
                ' setting is non-empty, "[" plus the separator is appended. If that setting is not
                ' ByPeriod, the separator is empty and the number ends in "[".
                strTxnNoCPrefix = strTxnNoCPrefix & _MasterRow.strTxnNo
                If clsSYSConst.m_gEnumNCSSynConfig.strTxnNoByPeriod.Trim <> String.Empty Then
                    strTxnNoCPrefix = strTxnNoCPrefix & "[" & strCPSeparator
                End If
                _MasterRow.strTxnNo = strTxnNoCPrefix

            End If

            '   Get the Revision Txn No if the revision Txn No is not available
            If _MasterRow.intRevTxnNo = -1 Then
                ' -1 means no revision number yet. It is drawn from the revisions' own sequence. A
                ' non-numeric result throws here and is not caught below.
                _MasterRow.intRevTxnNo = Integer.Parse(Common.GetSeqByName(dbset.DBConnection, gc_SalesReturnRevSeq, _MasterRow.intCompanyID, Nothing))
            End If

            '   Check Existing Record

            SqlCmd.Connection = dbset.DBConnection
            ' The count on TxnNo and CompanyID decides below whether to insert a new master or
            ' re-point an existing one.
            SqlCmd.CommandText = "SELECT Count(TxnNo) FROM[dbo].[SaleRetMaster] WHERE TxnNo='" & SafeSQL(_MasterRow.strTxnNo) & "' AND CompanyID=" & _MasterRow.intCompanyID
            obj = SqlCmd.ExecuteScalar()

            ' An insert writes only the key columns and the revision number.
            If CInt(obj) = 0 Then
                '   Create New Record
                TxnSB.Append("INSERT INTO [dbo].[SaleRetMaster] (TxnNo,CompanyID,RevTxnNo)VALUES" & vbCrLf & "(")
                TxnSB.Append("'" & SafeSQL(_MasterRow.strTxnNo) & "'")
                TxnSB.Append("," & _MasterRow.intCompanyID & "")
                TxnSB.Append("," & _MasterRow.intRevTxnNo & ")")

            Else

                '   Create New Revision which Revision Txn No same with the existing revision
                TxnSB.Append("Update [dbo].[SaleRetMaster]" & vbCrLf & "SET RevTxnNo='" & _MasterRow.intRevTxnNo & "'" & vbCrLf)
                ' An existing master row is updated in place so that it points at the revision
                ' number held in MasterRow.
                TxnSB.Append("WHERE " & vbCrLf & "TxnNo ='" & SafeSQL(_MasterRow.strTxnNo) & "'" & vbCrLf & "AND CompanyID =" & _MasterRow.intCompanyID & vbCrLf)

            End If

            SqlCmd.Connection = dbset.DBConnection
            SqlCmd.CommandText = TxnSB.ToString
            ' ExecuteNonQuery returns the affected row count, or -1 for statements that report
            ' none. An update that matches zero rows therefore still returns True.
            i = SqlCmd.ExecuteNonQuery()

            If i = -1 Then
                Return False
            Else
                Return True
            End If

        Catch ex As SqlException
            ' Only SqlException is turned into False; other exceptions, such as a null strTxnNo
            ' reaching Trim, reach the caller.
            Return False
        End Try

    End Function
End Class

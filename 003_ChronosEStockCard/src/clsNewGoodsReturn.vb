' Reads, saves, confirms and voids goods returns against approved goods receipts. An instance
' holds one DBsetting, a master row, buffered revision and detail rows, an attachment table and
' conversion info. Callers fill MasterRow, call AddMasterRev and AddRevDetail, and set
' AttachmentTable and FromConvertToInfo before calling Save. Save opens the connection, starts a
' server-side distributed transaction, and runs SaveMaster, SaveMasterRev, SaveRevRelDetail,
' SaveAttachment and SavePurchaseRelations in that order, rolling back on the first False.
' ConfirmTxn wraps the approval update and the stock posting in one transaction the same way. Most
' lookup functions open and close the connection themselves, while the save and confirm helpers
' expect it to be open already.
Imports System.Text

Partial Public Class clsNewGoodsReturn
#Region "Properties"
    ''' <summary>
    ''' Replacing this after construction changes the connection that every instance method opens
    ''' and uses. Save passes this same object to its helpers as their dbset argument.
    ''' </summary>
    Public Property DBSetting() As DBsetting
        Get
            Return m_DBSetting
        End Get
        Set(ByVal value As DBsetting)
            m_DBSetting = value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before Save. SaveMaster writes the generated TxnNo and RevTxnNo back into this
    ''' object. Every later save step, the attachment links and the purchase relation then read
    ''' those numbers from here.
    ''' </summary>
    Public Property MasterRow() As GoodsReturnMasterTable
        Get
            Return m_MasterRow
        End Get
        Set(ByVal value As GoodsReturnMasterTable)
            m_MasterRow = value
        End Set
    End Property

    ''' <summary>
    ''' SaveAttachment reads each row through the IsAttached, AttachID, ColFILEPTH and ColFILENM2
    ''' column names. Nothing or an empty table means no attachments are saved.
    ''' </summary>
    Public Property AttachmentTable() As DataTable
        Get
            Return m_Attachment
        End Get
        Set(ByVal value As DataTable)
            m_Attachment = value
        End Set
    End Property

    ''' <summary>
    ''' SavePurchaseRelations reads this without a null check, so Save needs it set. Once a link row
    ''' is written, its AlreadyConvert flag turns True and blocks a second insert.
    ''' </summary>
    Public Property FromConvertToInfo() As PurchaseModuleConvertToInfo
        Get
            Return m_FromConvertInfo
        End Get
        Set(ByVal value As PurchaseModuleConvertToInfo)
            m_FromConvertInfo = value
        End Set
    End Property
#End Region

    '******************************************************
    '« Ctor Ô Constructor »
    '******************************************************

    Public Sub New(ByRef dbSet As DBsetting)

        ' Both buffers are created here because the fields start as Nothing. AddMasterRev,
        ' AddRevDetail and the save methods all use them without checking.
        m_DBSetting = dbSet

        m_arrRev = New ArrayList
        m_arrRevDetail = New ArrayList

    End Sub

    '******************************************************
    '« Public Method Ô AddMasterRev »
    '******************************************************

    Public Sub AddMasterRev(ByVal _Row As GoodsReturnRevRelTable)

        ' Rows are not validated when added. SaveMasterRev writes only the first item, so later
        ' additions have no effect unless ClearMasterRev is called first.
        m_arrRev.Add(_Row)

    End Sub

    '******************************************************
    '« Public Method Ô AddRevDetail »
    '******************************************************

    Public Sub AddRevDetail(ByVal _Row As GoodsReturnRevRelDetailTable)

        ' Each buffered line becomes one insert in SaveRevRelDetail, which first deletes every
        ' stored line of the revision. The buffer must therefore hold the complete set of lines,
        ' not only the changed ones.
        m_arrRevDetail.Add(_Row)

    End Sub

    '******************************************************
    '« Public Method Ô ClearRevDetail »
    '******************************************************

    Public Sub ClearRevDetail()
        ' The buffer is not emptied by Save, so clearing it before refilling keeps lines from
        ' being saved twice.
        m_arrRevDetail.Clear()
    End Sub

    '******************************************************
    '« Public Method Ô ClearMasterRev »
    '******************************************************

    Public Sub ClearMasterRev()
        ' Needed before adding a different revision row, because SaveMasterRev always takes item
        ' 0.
        m_arrRev.Clear()
    End Sub

    ''' <summary>
    ''' Lists approved goods-receipt lines of the given company and item that still have quantity
    ''' left to return. The remaining quantity is returned under the name ReceiveQty. For example, a
    ''' line received as 10 with ReturnQty 3 shows 7, and one with ReturnQty 10 is left out.
    ''' ReturnQty starts as an empty string and ReturnUOM copies the receipt unit. On any error the
    ''' exception is swallowed, the connection is closed, and the DataSet as built so far is
    ''' returned.
    ''' </summary>
    Public Function GetGReturnItemInfobyItemCode(ByVal company_id As Integer, ByVal strItemCode As String) As DataSet
        Dim sqlDA As SqlClient.SqlDataAdapter = Nothing
        Dim returnDs As DataSet = Nothing
        Dim sql As StringBuilder = Nothing
        Try
            sqlDA = New SqlClient.SqlDataAdapter
            returnDs = New DataSet
            sql = New StringBuilder
            sql.Append("select t.[ItemCode], ")
            sql.Append("t.[ItemDesc], ")
            sql.Append("t.[SuppItemCode], ")
            ' ISNULL makes a receipt line with no returns count its full quantity. The same
            ' expression is repeated in the WHERE clause because a SELECT alias cannot be
            ' referenced there.
            sql.Append("(t.[ReceiveQty] - ISNULL(t.[ReturnQty],0.0)) as [ReceiveQty], ")
            sql.Append("t.[ReceiveUOM], ")
            sql.Append("t.[LocCode], ")
            sql.Append("t.[TxnNo] as GRnNo, ")
            sql.Append("t.[Revision] as GRnRevNo, ")
            sql.Append("t.[SerialNo], ")
            sql.Append("'' as [ReturnQty], ")
            sql.Append("t.[ReceiveUOM] as [ReturnUOM] ")
            sql.Append("from eStockCard_PurchaseGRN m ")
            sql.Append("inner join eStockCard_PurchaseGRNDetail t ")
            ' Header and detail are matched on both TxnNo and Revision. Only lines whose own
            ' revision header is APPROVED are returned, not lines of other revisions of the same
            ' receipt.
            sql.Append("on m.TxnNo = t.TxnNo And m.Revision = t.Revision ")
            sql.Append("where m.Status = 'APPROVED' ")
            sql.Append("and m.[CompanyID] = " & company_id & " ")
            sql.Append("And t.ItemCode = @ItemCode and (t.[ReceiveQty] - ISNULL(t.[ReturnQty],0.0)) > 0 ")

            ' OpenDB is called only after the SQL text is complete, and CloseDB runs on both the
            ' success path and the error path.
            m_DBSetting.OpenDB()

            sqlDA.SelectCommand = New SqlClient.SqlCommand
            sqlDA.SelectCommand.Connection = m_DBSetting.DBConnection
            sqlDA.SelectCommand.CommandText = sql.ToString
            sqlDA.SelectCommand.Parameters.Add("@ItemCode", SqlDbType.NVarChar).Value = strItemCode
            ' The table is named GReturnItemInfo and is the only one in the DataSet, so callers
            ' can reach it by name or as Tables(0).
            sqlDA.Fill(returnDs, "GReturnItemInfo")

            sqlDA.Dispose()
            m_DBSetting.CloseDB()
            sql = Nothing

        Catch ex As Exception
            sqlDA.Dispose()
            m_DBSetting.CloseDB()
            sql = Nothing
        End Try

        Return returnDs

    End Function

    ''' <summary>
    ''' Returns True when at least one approved goods return with TxnNo equal to PO in this company
    ''' still has refundStatus 'FALSE'. With OpenConnection False, the caller must already have
    ''' dbset open and the connection is left as found; with True it is opened and closed here. On
    ''' an error the message is shown and the function ends without a Return, so Visual Basic yields
    ''' False.
    ''' </summary>
    Public Shared Function IsGoodsReturnCanRefund(ByVal dbset As DBsetting, ByVal PO As String, ByVal company_id As Integer, Optional ByVal OpenConnection As Boolean = False) As Boolean
        Try
            If OpenConnection = True Then
                dbset.OpenDB()
            End If

            Using sqlCmd As New SqlClient.SqlCommand
                ' A timeout of 3600 seconds lets the count run for up to an hour before the
                ' command fails.
                sqlCmd.CommandTimeout = 3600
                sqlCmd.Connection = dbset.DBConnection
                sqlCmd.CommandText = "select count(*) from eStockCard_PurchaseRETURN where " _
                                    & "Status='APPROVED' " _
                                    & "and txnno=@TxnNo " _
                                    & "and companyid=" & company_id & " " _
                                    & "and refundStatus='FALSE'"
                sqlCmd.Parameters.Add("@TxnNo", SqlDbType.NVarChar).Value = PO
                ' Only whether the count is positive matters: 0 gives False, and any positive
                ' count gives True.
                If Common.GetInteger(sqlCmd.ExecuteScalar) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Closing uses the same flag as opening, so a connection the caller supplied open
            ' stays open after the call.
            If OpenConnection = True Then
                dbset.CloseDB()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Compares CurrentReturnAmount with what is still unpaid on the goods return PO. The unpaid
    ''' amount is the sum of returnamount over its approved released revisions, minus the sum
    ''' already paid through approved payment revisions that reference the return. For example,
    ''' released 500 and paid 200 leave 300, so 350 gives True and 300 gives False. Connection
    ''' handling and the error path match IsGoodsReturnCanRefund.
    ''' </summary>
    Public Shared Function IsGoodsReturnAmountMoreThanCurrentPay(ByVal dbset As DBsetting, ByVal PO As String, ByVal company_id As Integer, ByVal CurrentReturnAmount As Double, Optional ByVal OpenConnection As Boolean = False) As Boolean
        Try
            If OpenConnection = True Then
                dbset.OpenDB()
            End If

            Using sqlCmd As New SqlClient.SqlCommand
                sqlCmd.CommandTimeout = 3600
                sqlCmd.Connection = dbset.DBConnection
                ' The inner SELECT is correlated to the outer return by cre.txnno and company.
                ' Both sums are wrapped in isnull, so a return with no payments subtracts 0. Each
                ' side joins a revision table filtered on revstatus APPROVED, so pending or voided
                ' revisions are ignored. Grouping by txnno and company yields one row per return
                ' for ExecuteScalar to read.
                sqlCmd.CommandText = "select isnull(sum(cr.returnamount),0)-(select isnull(sum(crPay.returnamount),0) from " _
                                    & "eStockCard_purchasePayment_rev_release crPay " _
                                    & "inner join eStockCard_purchasePAYment crRel on crRel.revtxnno=crPay.revtxnno " _
                                    & "        and crRel.Status='APPROVED' " _
                                    & " inner join eStockCard_purchasePayment_rev c on c.revtxnno=crPay.revtxnno " _
                                    & "and c.revstatus='APPROVED' where crRel.returnTxnno=cre.txnno " _
                                    & "and crPay.companyid=cr.companyid) " _
                                    & "from eStockCard_PurchaseRETURN_rev_release CR " _
                                    & "inner join eStockCard_PurchaseRETURN cre on cr.revtxnno=cre.revtxnno " _
                                    & "and cre.Status='APPROVED' " _
                                    & " inner join eStockCard_PurchaseRETURN_rev c on c.revtxnno=cr.revtxnno " _
                                    & "and c.revstatus='APPROVED' where cre.txnno=@TxnNo " _
                                    & "and cr.companyid=" & company_id & " group by cre.txnno, cr.companyid"
                sqlCmd.Parameters.Add("@TxnNo", SqlDbType.NVarChar).Value = PO

                ' The comparison is strictly greater, so an amount equal to the remaining balance
                ' returns False.
                If CurrentReturnAmount > Common.GetDouble(sqlCmd.ExecuteScalar) Then
                    Return True
                Else
                    Return False
                End If
            End Using

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If OpenConnection = True Then
                dbset.CloseDB()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns the distinct non-empty serial numbers of goods-receipt lines, sorted, in a table
    ''' named SerialNo. RowLimit -1 means no TOP clause; any other value is written into the text as
    ''' TOP n. A non-blank SuppCode adds an INTERSECT with the serials on that supplier's lines, so
    ''' only serials found by both SELECTs remain. There is no Try block, so database errors reach
    ''' the caller.
    ''' </summary>
    Public Shared Function GetSerialNoList(ByVal dbset As DBsetting, ByVal RowLimit As Integer, ByVal CompanyID As Integer, Optional ByVal SuppCode As String = "") As DataSet
        Dim ds As DataSet = New DataSet
        Dim da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter
        dbset.OpenDB()
        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = dbset.DBConnection
        da.SelectCommand.CommandType = CommandType.Text

        Dim strsql As String = "Select distinct "
        Dim TopPhase As String = ""

        If RowLimit <> -1 Then
            ' TOP binds to the first SELECT only. The ORDER BY appended later applies to the whole
            ' combined result.
            strsql &= "TOP " & RowLimit
        End If
        ' The leading space keeps the text valid whether or not TOP was appended before it.
        strsql &= " SerialNo from eStockCard_PurchaseGRNDetail where SerialNo <> '' "

        If SuppCode.Trim <> String.Empty Then
            strsql &= " INTERSECT Select distinct SerialNo from eStockCard_PurchaseGRNDetail where SerialNo <> '' and SuppCode=@SuppCode "
            da.SelectCommand.Parameters.Add("@SuppCode", SqlDbType.NVarChar).Value = SuppCode
        End If
        ' ORDER BY has to follow the INTERSECT part, so it is appended last.
        strsql &= " order by SerialNo "

        da.SelectCommand.CommandText = strsql.Trim
        da.Fill(ds, "SerialNo")
        da.Dispose()
        dbset.CloseDB()
        Return ds
    End Function

    ''' <summary>
    ''' Looks up receipt lines still open for return by serial number, in two passes. The first pass
    ''' matches any company and uses the exact remaining quantity. Only when it finds nothing does a
    ''' second pass filter on company_id and round the received quantity to a whole number before
    ''' subtracting. For example, received 1.6 and returned 1.7 fails the first pass with -0.1 but
    ''' passes the second with 2 - 1.7 = 0.3, shown as ReceiveQty. Errors are swallowed as in the
    ''' item-code lookup.
    ''' </summary>
    Public Function GetGReturnItemInfobySerialNo(ByVal company_id As Integer, ByVal StrSerialNo As String) As DataSet
        Dim sqlDA As SqlClient.SqlDataAdapter = Nothing
        Dim returnDs As DataSet = Nothing
        Dim sql As StringBuilder = Nothing
        Try
            sqlDA = New SqlClient.SqlDataAdapter
            returnDs = New DataSet
            sql = New StringBuilder
            sql.Append("select t.[ItemCode], ")
            sql.Append("t.[ItemDesc], ")
            sql.Append("t.[SuppItemCode], ")
            sql.Append("(t.[ReceiveQty] - ISNULL(t.[ReturnQty],0.0)) as [ReceiveQty], ")
            sql.Append("t.[ReceiveUOM], ")
            sql.Append("t.[LocCode], ")
            sql.Append("t.[TxnNo] as GRnNo, ")
            sql.Append("t.[Revision] as GRnRevNo, ")
            sql.Append("t.[SerialNo], ")
            sql.Append("'' as [ReturnQty], ")
            sql.Append("t.[ReceiveUOM] as [ReturnUOM] ")
            sql.Append("from eStockCard_PurchaseGRN m ")
            sql.Append("inner join eStockCard_PurchaseGRNDetail t ")
            sql.Append("on m.TxnNo = t.TxnNo and m.Revision = t.Revision ")
            sql.Append("where m.Status = 'APPROVED' ")
            sql.Append("and t.[SerialNo] = @SerialNo and (t.[ReceiveQty] - ISNULL(t.[ReturnQty],0.0)) > 0 ")

            m_DBSetting.OpenDB()

            sqlDA.SelectCommand = New SqlClient.SqlCommand
            sqlDA.SelectCommand.Connection = m_DBSetting.DBConnection
            sqlDA.SelectCommand.CommandText = sql.ToString
            sqlDA.SelectCommand.Parameters.Add("@SerialNo", SqlDbType.NVarChar).Value = StrSerialNo
            sqlDA.Fill(returnDs, "GReturnItemInfo")

            ' Fill creates the GReturnItemInfo table even when no rows come back, so Tables(0)
            ' exists here and the row count alone decides whether to run the second pass.
            If returnDs.Tables(0).Rows.Count = 0 Then
                sql = New StringBuilder
                sql.Append("select ")
                sql.Append("t.[ItemCode], ")
                sql.Append("t.[ItemDesc], ")
                sql.Append("t.[SuppItemCode], ")
                ' round(...,0) applies to ReceiveQty only; ReturnQty is subtracted unrounded. The
                ' same expression is repeated in the closing WHERE condition.
                sql.Append("(round(t.[ReceiveQty],0) - ISNULL(t.[ReturnQty],0.0)) as [ReceiveQty], ")
                sql.Append("t.[ReceiveUOM], ")
                sql.Append("t.[LocCode], ")
                sql.Append("t.[TxnNo] as GRnNo, ")
                sql.Append("t.[Revision] as GRnRevNo, ")
                sql.Append("t.[SerialNo], ")
                sql.Append("'' as ReturnQty, ")
                sql.Append("t.[ReceiveUOM] as ReturnUOM ")
                sql.Append("from eStockCard_PurchaseGRN m ")
                sql.Append("inner join eStockCard_PurchaseGRNDetail t ")
                sql.Append("on m.TxnNo = t.TxnNo and m.Revision = t.Revision ")
                sql.Append("where m.Status = 'APPROVED' ")
                sql.Append("and m.[CompanyID] = " & company_id & " ")
                sql.Append("and t.[SerialNo] = @SerialNo ")
                sql.Append(" and round(t.[ReceiveQty], 0) - ISNULL(t.[ReturnQty], 0.0) > 0")

                ' The command keeps its connection and the @SerialNo parameter, so only the text
                ' changes. Filling the same table name appends into the empty table instead of
                ' creating a second one.
                sqlDA.SelectCommand.CommandText = sql.ToString
                sqlDA.Fill(returnDs, "GReturnItemInfo")
            End If

            sqlDA.Dispose()
            m_DBSetting.CloseDB()
            sql = Nothing

        Catch ex As Exception
            sqlDA.Dispose()
            m_DBSetting.CloseDB()
            sql = Nothing
        End Try

        Return returnDs

    End Function

    ''' <summary>
    ''' Returns True when any payment not in VOID status references the goods return whose revision
    ''' is RevTxnNo, and False when there is none. The connection is always opened here and closed
    ''' in Finally. The Catch is empty, so on an error the function falls through and returns False.
    ''' </summary>
    Public Shared Function IsGoodsReturnStillOpen(ByRef dbset As DBsetting, ByVal RevTxnNo As Integer) As Boolean
        Try
            dbset.OpenDB()

            Dim sqlCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand

            sqlCmd.Connection = dbset.DBConnection

            ' The IN subquery maps the revision number to its return TxnNo. A payment against that
            ' return number counts whatever revision it was made from.
            sqlCmd.CommandText = "SELECT Count(*) FROM eStockCard_PurchasePayment WHERE " _
                                  & " returnTxnno IN (SELECT t.[TxnNo] " _
                                  & "  FROM [eStockCard_PurchaseReturn_rev] t WHERE   t.[RevTxnNo] = " & RevTxnNo & ") " _
                                  & " AND Status <> 'VOID'"

            If Common.GetInteger(sqlCmd.ExecuteScalar) = 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception

        Finally
            dbset.CloseDB()
        End Try

    End Function

    '*****************************************************
    'Ò Function Name: FillGoodsReturnDetailScheme Ó
    '*****************************************************
    Public Shared Sub FillGoodsReturnDetailScheme(ByRef ds As DataSet)

        ' Because ds is ByRef, the caller's variable is replaced by a new DataSet, and any tables
        ' the caller had in it are no longer reachable through that variable.
        ds = Nothing
        ds = New DataSet

        ' Columns added without a type are strings. Only the quantities, Reservecol1, Reservecol2
        ' and GRnRevNo hold numbers.
        ds.Tables.Add("GoodsReturn")
        ds.Tables("GoodsReturn").Columns.Add("TxnNo")
        ds.Tables("GoodsReturn").Columns.Add("GRnNo")
        ds.Tables("GoodsReturn").Columns.Add("ItemType")
        ds.Tables("GoodsReturn").Columns.Add("ItemCode")
        ds.Tables("GoodsReturn").Columns.Add("ItemDesc")
        ds.Tables("GoodsReturn").Columns.Add("MoreDesc")
        ds.Tables("GoodsReturn").Columns.Add("SuppItemCode")
        ds.Tables("GoodsReturn").Columns.Add("ReceiveQty", GetType(Double))
        ds.Tables("GoodsReturn").Columns.Add("ReceiveUOM")
        ds.Tables("GoodsReturn").Columns.Add("LocCode")
        ds.Tables("GoodsReturn").Columns.Add("SerialNo")
        ds.Tables("GoodsReturn").Columns.Add("ReturnQty", GetType(Double))
        ds.Tables("GoodsReturn").Columns.Add("ReturnUOM")
        ds.Tables("GoodsReturn").Columns.Add("Reason")
        ds.Tables("GoodsReturn").Columns.Add("Reservecol1")
        ' Changing DataType after Add is allowed here only because the table has no rows yet; once
        ' rows exist, the change throws.
        ds.Tables("GoodsReturn").Columns("Reservecol1").DataType = GetType(Double)
        ds.Tables("GoodsReturn").Columns.Add("Reservecol2")
        ds.Tables("GoodsReturn").Columns("Reservecol2").DataType = GetType(Double)
        ds.Tables("GoodsReturn").Columns.Add("Reservecol3")
        ds.Tables("GoodsReturn").Columns.Add("Reservecol4")
        ds.Tables("GoodsReturn").Columns.Add("Reservecol5")
        ds.Tables("GoodsReturn").Columns.Add("GRnRevNo", GetType(Integer))

        ' GoodsReturnRel repeats the GoodsReturn layout column for column, so rows can be copied
        ' between the two tables by column name.
        ds.Tables.Add("GoodsReturnRel")
        ds.Tables("GoodsReturnRel").Columns.Add("TxnNo")
        ds.Tables("GoodsReturnRel").Columns.Add("GRnNo")
        ds.Tables("GoodsReturnRel").Columns.Add("ItemType")
        ds.Tables("GoodsReturnRel").Columns.Add("ItemCode")
        ds.Tables("GoodsReturnRel").Columns.Add("ItemDesc")
        ds.Tables("GoodsReturnRel").Columns.Add("MoreDesc")
        ds.Tables("GoodsReturnRel").Columns.Add("SuppItemCode")
        ds.Tables("GoodsReturnRel").Columns.Add("ReceiveQty", GetType(Double))
        ds.Tables("GoodsReturnRel").Columns.Add("ReceiveUOM")
        ds.Tables("GoodsReturnRel").Columns.Add("LocCode")
        ds.Tables("GoodsReturnRel").Columns.Add("SerialNo")
        ds.Tables("GoodsReturnRel").Columns.Add("ReturnQty", GetType(Double))
        ds.Tables("GoodsReturnRel").Columns.Add("ReturnUOM")
        ds.Tables("GoodsReturnRel").Columns.Add("Reason")
        ds.Tables("GoodsReturnRel").Columns.Add("Reservecol1")
        ds.Tables("GoodsReturnRel").Columns("Reservecol1").DataType = GetType(Double)
        ds.Tables("GoodsReturnRel").Columns.Add("Reservecol2")
        ds.Tables("GoodsReturnRel").Columns("Reservecol2").DataType = GetType(Double)
        ds.Tables("GoodsReturnRel").Columns.Add("Reservecol3")
        ds.Tables("GoodsReturnRel").Columns.Add("Reservecol4")
        ds.Tables("GoodsReturnRel").Columns.Add("Reservecol5")
        ds.Tables("GoodsReturnRel").Columns.Add("GRnRevNo", GetType(Integer))

    End Sub
    '*****************************************************
    'Ò Function Name: FillGoodsReturnMasterScheme Ó
    '*****************************************************
    Public Shared Sub FillGoodsReturnMasterScheme(ByRef ds As DataSet)

        ' Like the detail scheme, this replaces the caller's DataSet, here with a single
        ' GoodsReturn table of header fields.
        ds = Nothing
        ds = New DataSet

        ds.Tables.Add("GoodsReturn")
        ds.Tables("GoodsReturn").Columns.Add("TxnNo")
        ds.Tables("GoodsReturn").Columns.Add("Status")
        ds.Tables("GoodsReturn").Columns.Add("CompanyID")
        ds.Tables("GoodsReturn").Columns("CompanyID").DataType = GetType(Integer)
        ds.Tables("GoodsReturn").Columns.Add("RevisionNo")
        ds.Tables("GoodsReturn").Columns.Add("Creator")
        ds.Tables("GoodsReturn").Columns.Add("TxnDate")
        ds.Tables("GoodsReturn").Columns("TxnDate").DataType = GetType(DateTime)
        ds.Tables("GoodsReturn").Columns.Add("SuppCode")
        ds.Tables("GoodsReturn").Columns.Add("SuppName")
        ds.Tables("GoodsReturn").Columns.Add("BillTo")
        ds.Tables("GoodsReturn").Columns.Add("Contact")
        ds.Tables("GoodsReturn").Columns.Add("TelNo")
        ds.Tables("GoodsReturn").Columns.Add("CostCenter", GetType(Integer))
        ds.Tables("GoodsReturn").Columns.Add("ShipTo")
        ds.Tables("GoodsReturn").Columns.Add("ShipToSame")
        ds.Tables("GoodsReturn").Columns("ShipToSame").DataType = GetType(Boolean)
        ' With a Boolean type and a default of False, a new row never carries DBNull in
        ' ShipToSame.
        ds.Tables("GoodsReturn").Columns("ShipToSame").DefaultValue = False
        ds.Tables("GoodsReturn").Columns.Add("Remark")
        ds.Tables("GoodsReturn").Columns.Add("ReserveCol1")
        ds.Tables("GoodsReturn").Columns.Add("ReserveCol2")
        ds.Tables("GoodsReturn").Columns.Add("ReserveCol3")
        ds.Tables("GoodsReturn").Columns.Add("ReserveCol4")
        ds.Tables("GoodsReturn").Columns.Add("ReserveCol5")
        ds.Tables("GoodsReturn").Columns.Add("ReserveCol6")
        ds.Tables("GoodsReturn").Columns.Add("ReserveCol7")
        ds.Tables("GoodsReturn").Columns.Add("ReserveCol8")
        ds.Tables("GoodsReturn").Columns.Add("ReserveCol9")
        ' ReserveCol9 and ReserveCol10 are dates and ReserveCol11 to ReserveCol14 are doubles,
        ' matching the types SaveMasterRev sends for those columns. The other reserve columns stay
        ' strings.
        ds.Tables("GoodsReturn").Columns("ReserveCol9").DataType = GetType(DateTime)
        ds.Tables("GoodsReturn").Columns.Add("ReserveCol10")
        ds.Tables("GoodsReturn").Columns("ReserveCol10").DataType = GetType(DateTime)
        ds.Tables("GoodsReturn").Columns.Add("ReserveCol11")
        ds.Tables("GoodsReturn").Columns("ReserveCol11").DataType = GetType(Double)
        ds.Tables("GoodsReturn").Columns.Add("ReserveCol12")
        ds.Tables("GoodsReturn").Columns("ReserveCol12").DataType = GetType(Double)
        ds.Tables("GoodsReturn").Columns.Add("ReserveCol13")
        ds.Tables("GoodsReturn").Columns("ReserveCol13").DataType = GetType(Double)
        ds.Tables("GoodsReturn").Columns.Add("ReserveCol14")
        ds.Tables("GoodsReturn").Columns("ReserveCol14").DataType = GetType(Double)
        ds.Tables("GoodsReturn").Columns.Add("ReserveCol15")
        ds.Tables("GoodsReturn").Columns.Add("ReturnAmount", GetType(Double))

    End Sub

    ''' <summary>
    ''' Any string field left empty or blank adds no filter in GetGoodsReturnDetail. The two date
    ''' fields default to the zero Date. The range filter applies only when both differ from
    ''' CDate("12:00:00 AM"), which equals that zero value.
    ''' </summary>
    Public Class SearchGoodsReturnCriteria
        Public PoNo As String = String.Empty
        Public PurchasePayNo As String = String.Empty
        Public GReturnNo As String = String.Empty
        Public Supplier As String = String.Empty
        Public Status As String = String.Empty
        Public SupplierName As String = String.Empty
        Public CreatorUser As String = String.Empty
        Public TxnDateFrom As DateTime
        Public TxnDateTo As DateTime
        Public ModUser As String = String.Empty
    End Class

    ''' <summary>
    ''' Searches goods returns of one company and returns one row per return, in a table named
    ''' GoodsReturn. Each row comes from the revision the master row currently points to. Optional
    ''' filters are collected into str, each paired with its parameter only when a value is given,
    ''' and appended after the company condition. Errors are swallowed and the DataSet is returned
    ''' as built.
    ''' </summary>
    Public Function GetGoodsReturnDetail(ByVal company_id As Integer, ByVal SearchGoodsReturnCriteria As SearchGoodsReturnCriteria) As DataSet
        Dim sqlDA As SqlClient.SqlDataAdapter = Nothing
        Dim returnDs As DataSet = Nothing
        Dim sql As StringBuilder = Nothing
        Try
            sqlDA = New SqlClient.SqlDataAdapter()
            returnDs = New DataSet
            sql = New StringBuilder
            sqlDA.SelectCommand = New SqlClient.SqlCommand

            Dim str As String = String.Empty
            If SearchGoodsReturnCriteria.PoNo.Trim <> String.Empty Then
                ' The PO filter goes through eStockCard_Purchase_Pay_grp_rel, the same link table
                ' SavePurchaseRelations inserts into. @PoNo holds one value, so the IN matches
                ' exactly that one PO number.
                str &= " and m.TxnNo in (Select GoodsReturnTxnNo from eStockCard_Purchase_Pay_grp_rel where " _
                    & "relto IN (@PoNo)) "
                sqlDA.SelectCommand.Parameters.Add("@PoNo", SqlDbType.NVarChar).Value = SearchGoodsReturnCriteria.PoNo
            End If

            If SearchGoodsReturnCriteria.Supplier.Trim <> String.Empty Then
                str &= "and m.SuppCode=@SuppCode "
                sqlDA.SelectCommand.Parameters.Add("@SuppCode", SqlDbType.NVarChar).Value = SearchGoodsReturnCriteria.Supplier
            End If

            If SearchGoodsReturnCriteria.GReturnNo.Trim <> String.Empty Then
                str &= "and m.TxnNo=@TxnNo "
                sqlDA.SelectCommand.Parameters.Add("@TxnNo", SqlDbType.NVarChar).Value = SearchGoodsReturnCriteria.GReturnNo
            End If

            If SearchGoodsReturnCriteria.Status.Trim <> String.Empty Then
                ' Status and ModUser are tested on the revision alias r, while supplier, name,
                ' creator and return number are tested on the master alias m.
                str &= "and r.Status=@Status "
                sqlDA.SelectCommand.Parameters.Add("@Status", SqlDbType.NVarChar).Value = SearchGoodsReturnCriteria.Status
            End If

            If SearchGoodsReturnCriteria.SupplierName.Trim <> String.Empty Then
                ' This is a contains match: the parameter is wrapped in % on the server. Wildcard
                ' characters typed by the user also act as wildcards.
                str &= "and m.SuppName like '%' + @SuppName + '%' "
                sqlDA.SelectCommand.Parameters.Add("@SuppName", SqlDbType.NVarChar).Value = SearchGoodsReturnCriteria.SupplierName
            End If

            If SearchGoodsReturnCriteria.CreatorUser.Trim <> String.Empty Then
                str &= "and m.Creator=@Creator "
                sqlDA.SelectCommand.Parameters.Add("@Creator", SqlDbType.NVarChar).Value = SearchGoodsReturnCriteria.CreatorUser
            End If

            If SearchGoodsReturnCriteria.ModUser.Trim <> String.Empty Then
                str &= "and r.ModUser=@ModUser "
                sqlDA.SelectCommand.Parameters.Add("@ModUser", SqlDbType.NVarChar).Value = SearchGoodsReturnCriteria.ModUser
            End If

            ' IsDate on a Date value is always True, so the inner test does the real check that
            ' both ends are set. The range runs from 00:00:00 on the From day to 23:59:59 on the
            ' To day, so equal From and To select that whole day.
            If IsDate(SearchGoodsReturnCriteria.TxnDateFrom) AndAlso IsDate(SearchGoodsReturnCriteria.TxnDateTo) Then
                If SearchGoodsReturnCriteria.TxnDateFrom <> CDate("12:00:00 AM") AndAlso SearchGoodsReturnCriteria.TxnDateTo <> CDate("12:00:00 AM") Then
                    str &= "and m.TxnDate between '" & Format(SearchGoodsReturnCriteria.TxnDateFrom, FormatDateType) & " 00:00:00" & "' " _
                                      & "and '" & Format(SearchGoodsReturnCriteria.TxnDateTo, FormatDateType) & " 23:59:59" & "' "
                End If
            End If

            sql.Append("select r.RevTxnNo, ")
            sql.Append("r.TxnNo, ")
            sql.Append("r.RevisionNo, ")
            sql.Append("r.suppcode, ")
            sql.Append("r.TxnDate, ")
            sql.Append("r.Status, ")
            ' Inside this subquery the alias m is reused for the release table and no longer means
            ' the outer master row. Released amounts over every revision of the return are summed.
            ' Amounts on approved payment revisions naming the return in GoodsReturnTxnNo are then
            ' subtracted, so released 800 and paid 300 shows 500.
            sql.Append("(select isnull(sum(returnamount),0)-(select isnull(sum(g.returnamount),0) from eStockCard_PurchasePayment_Rev_release g inner join eStockCard_PurchasePayment_Rev h on g.revtxnno= h.revtxnno and h.revstatus='APPROVED' where g.GoodsReturnTxnNo=r.txnno and g.companyid=m.companyid) from eStockCard_PurchaseRETURN_rev_release m inner join eStockCard_PurchaseRETURN_rev rr on m.revtxnno=rr.revtxnno where rr.txnno=r.txnno and m.companyid=r.companyid) as returnamount, ")
            sql.Append("m.SuppName, ")
            sql.Append("r.Creator, ")
            sql.Append("r.ModUser, ")
            sql.Append("r.ModDate, ")
            sql.Append("m.ReserveCol15 ")

            sql.Append("from eStockCard_PurchaseReturn m ")
            sql.Append("inner join eStockCard_PurchaseReturn_rev r ")
            ' Joining on both TxnNo and RevTxnNo keeps only the revision the master row
            ' references, so older revisions do not add rows.
            sql.Append("on m.txnno = r.txnno and m.RevTxnNo = r.RevTxnNo ")
            sql.Append("where m.CompanyID=" & company_id & "")

            If str.Trim <> String.Empty Then
                sql.Append(str)
            End If

            m_DBSetting.OpenDB()
            sqlDA.SelectCommand.Connection = m_DBSetting.DBConnection
            sqlDA.SelectCommand.CommandText = sql.ToString
            sqlDA.Fill(returnDs, "GoodsReturn")

            sqlDA.Dispose()
            m_DBSetting.CloseDB()
            sql = Nothing

        Catch ex As Exception
            sqlDA.Dispose()
            m_DBSetting.CloseDB()
            sql = Nothing
        End Try

        Return returnDs
    End Function

    ''' <summary>
    ''' Lists the company's return numbers whose revision is APPROVED and that have no payment
    ''' release row tied to a VOID payment revision, in table GoodsReturnLookup. Rows come from the
    ''' revision table, so a return with several approved revisions appears once per such revision.
    ''' Errors are swallowed and the DataSet is returned as built.
    ''' </summary>
    Public Shared Function Lookup_Goods_Return(ByRef dbset As DBsetting, ByVal company_id As Integer) As DataSet
        Dim sqlDA As SqlClient.SqlDataAdapter = Nothing
        Dim returnDs As DataSet = Nothing
        Dim sql As StringBuilder = Nothing
        Try
            sqlDA = New SqlClient.SqlDataAdapter
            returnDs = New DataSet
            sql = New StringBuilder
            sql.Append("select TxnNo from eStockCard_PurchaseRETURN_rev where ")
            ' The status subquery reads the same revision row again by TxnNo and RevTxnNo, so it
            ' yields that row's own status. The count subquery is 0 when no voided payment release
            ' refers to the return number.
            sql.Append("(select h.status from eStockCard_PurchaseRETURN_rev h where h.Txnno= eStockCard_PurchaseRETURN_rev.txnno and h.revtxnno=eStockCard_PurchaseRETURN_rev.revtxnno)='APPROVED' " _
                                & "and (select count(i.returntxnno) from eStockCard_purchasePayment_rev_release i inner join eStockCard_purchasePayment_rev h on i.revtxnno=h.revtxnno and h.revstatus='VOID' where i.returntxnno=eStockCard_PurchaseRETURN_rev.txnno)=0 " _
                                & "and companyid=" & company_id & " ")

            dbset.OpenDB()
            sqlDA.SelectCommand = New SqlClient.SqlCommand
            sqlDA.SelectCommand.Connection = dbset.DBConnection
            sqlDA.SelectCommand.CommandText = sql.ToString
            sqlDA.Fill(returnDs, "GoodsReturnLookup")

            sqlDA.Dispose()
            dbset.CloseDB()
            sql = Nothing

        Catch ex As Exception
            sqlDA.Dispose()
            dbset.CloseDB()
            sql = Nothing
        End Try

        Return returnDs
    End Function

    ''' <summary>
    ''' The defaults are IntRevTxnNo -1 and the TransactionDetail type. The Get methods place
    ''' IntRevTxnNo directly into their WHERE clause, so it must be set to a real revision number
    ''' before use.
    ''' </summary>
    Public Class GetTxnCriteria
        Public PoNo As String = String.Empty
        Public GReturnNo As String = String.Empty
        Public PurchasePayNo As String = String.Empty
        Public IntRevTxnNo As Integer = -1
        Public strType As String = TransactionDetail
    End Class

    ''' <summary>
    ''' Returns every attachment row linked to IntRevTxnNo in a table named Attachment. The other
    ''' criteria fields are ignored, and errors are swallowed.
    ''' </summary>
    Public Function GetTransactionAttachment(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim sqlDA As SqlClient.SqlDataAdapter = Nothing
        Dim returnDs As DataSet = Nothing
        Dim sql As StringBuilder = Nothing

        Try
            sqlDA = New SqlClient.SqlDataAdapter()
            returnDs = New DataSet
            sql = New StringBuilder

            sql.Append("Select * from eStockCard_Purchase_Attachment ")
            sql.Append("where RevTxnNo = " & TxnCriteria.IntRevTxnNo & " ")

            m_DBSetting.OpenDB()
            sqlDA.SelectCommand = New SqlClient.SqlCommand
            sqlDA.SelectCommand.Connection = m_DBSetting.DBConnection
            sqlDA.SelectCommand.CommandText = sql.ToString
            sqlDA.Fill(returnDs, "Attachment")

            sqlDA.Dispose()
            m_DBSetting.CloseDB()
            sql = Nothing

        Catch ex As Exception
            sqlDA.Dispose()
            m_DBSetting.CloseDB()
            sql = Nothing
        End Try

        Return returnDs
    End Function

    ''' <summary>
    ''' Loads the header of one return revision into a table named Transactions, with a layout
    ''' chosen by strType. TransactionMaster lists fixed columns, including the reserve, amount and
    ''' currency fields. CustomLoad replaces those with a column list built by clsCustomInfoOp. Both
    ''' layouts join the released revision to the master row only where the master points at that
    ''' revision, so a superseded revision yields no row. For any other strType no SQL is built, the
    ''' Fill fails, and the swallowed exception leaves an empty DataSet.
    ''' </summary>
    Public Function GetTransactionMaster(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim sqlDA As SqlClient.SqlDataAdapter = Nothing
        Dim returnDs As DataSet = Nothing
        Dim sql As StringBuilder = Nothing

        Try
            sqlDA = New SqlClient.SqlDataAdapter
            returnDs = New DataSet
            sql = New StringBuilder

            Dim strCustomSql As String = String.Empty

            Select Case TxnCriteria.strType
                Case TransactionMaster
                    If TxnCriteria.PoNo.Trim <> String.Empty Then
                        ' @PoNo and @GReturnNo are returned as constant columns, so the row
                        ' carries the numbers the caller supplied. Without a PO an empty string
                        ' literal is used instead.
                        sql.Append("select @PoNo as PoNo, @GReturnNo as GReturnNo, t.[TxnNo] as GrnNo, ")
                    Else
                        sql.Append("select '' as PoNo, @GReturnNo as GReturnNo, t.[TxnNo] as GrnNo, ")
                    End If
                    sql.Append("t.[SuppCode], ")
                    sql.Append("t.[SuppName], ")
                    sql.Append("t.[BillTo], ")
                    sql.Append("t.[Contact], ")
                    sql.Append("t.[TelNo], ")
                    sql.Append("t.[FaxNo], ")
                    sql.Append("t.[ShipTo], ")
                    sql.Append("t.[ShipToSame], ")
                    sql.Append("t.[Remark], ")
                    sql.Append("t.[CompanyID], ")
                    sql.Append("t.[CostCenter], ")

                    sql.Append("t.[ReserveCol1], ")
                    sql.Append("t.[ReserveCol2], ")
                    sql.Append("t.[ReserveCol3], ")
                    sql.Append("t.[ReserveCol4], ")
                    sql.Append("t.[ReserveCol5], ")
                    sql.Append("t.[ReserveCol6], ")
                    sql.Append("t.[ReserveCol7], ")
                    sql.Append("t.[ReserveCol8], ")
                    sql.Append("t.[ReserveCol9], ")
                    sql.Append("t.[ReserveCol10], ")
                    sql.Append("t.[ReserveCol11], ")

                    sql.Append("t.[ReserveCol12], ")
                    sql.Append("t.[ReserveCol13], ")
                    sql.Append("t.[ReserveCol14], ")
                    sql.Append("t.[ReserveCol15], ")

                    sql.Append("t.returnamount, ")
                    sql.Append("t.cratio, ")
                    sql.Append("t.currency, ")

                    sql.Append("m.[PurchasePayToTxnNo], ")

                    sql.Append("t.[TxnNo] as GoodsReturnToTxnNo, ")
                    sql.Append("t.[RevTxnNo] as GoodsReturnToRevNo, ")

                    sql.Append("m.[FromTxnNo], ")
                    sql.Append("m.[ToTxnNo], ")
                    sql.Append("m.[FromRevNo], ")
                    sql.Append("m.[ToRevNo] ")

                    sql.Append("from [eStockCard_PurchaseReturn_rev_release] t ")
                    sql.Append("inner join eStockCard_PurchaseReturn m ")
                    sql.Append("on m.[TxnNo] = t.[TxnNo] and m.RevTxnNo = t.RevTxnNo ")

                    sql.Append("where t.[RevTxnNo] = " & TxnCriteria.IntRevTxnNo & " ")
                Case CustomLoad
                    Dim objP As New clsCustomInfoOp

                    objP.RestoreCustomLName(CustomSQLName)
                    objP.ReserveColStr(CustomSQLName_ColName)

                    ' The generated list is inserted between CostCenter and PurchasePayToTxnNo, so
                    ' it must end with a column separator for the statement to parse.
                    Dim strDynamicCol As String = objP.GetColStrBuilderAs

                    sql.Append("SELECT t.TxnNo, ")
                    sql.Append("t.SuppCode, ")
                    sql.Append("t.SuppName, ")
                    sql.Append("t.BillTo, ")
                    sql.Append("t.Contact, ")
                    sql.Append("t.TelNo, ")
                    sql.Append("t.FaxNo, ")
                    sql.Append("t.ShipTo, ")
                    sql.Append("t.ShipToSame, ")
                    sql.Append("t.Remark, ")
                    sql.Append("t.CompanyID, ")
                    sql.Append("t.CostCenter, ")
                    sql.Append(strDynamicCol)
                    sql.Append("m.[PurchasePayToTxnNo], ")

                    sql.Append("t.[TxnNo] as GoodsReturnToTxnNo, ")
                    sql.Append("t.[RevTxnNo] as GoodsReturnToRevNo, ")

                    sql.Append("m.[FromTxnNo], ")
                    sql.Append("m.[ToTxnNo], ")
                    sql.Append("m.[FromRevNo], ")
                    sql.Append("m.[ToRevNo] ")
                    sql.Append("FROM [eStockCard_PurchaseReturn_rev_release] t ")
                    sql.Append("inner join eStockCard_PurchaseReturn m ")
                    sql.Append("on m.[TxnNo] = t.[TxnNo] and m.RevTxnNo = t.RevTxnNo ")
                    sql.Append("WHERE t.RevTxnNo = " & TxnCriteria.IntRevTxnNo & " ")
            End Select

            m_DBSetting.OpenDB()

            sqlDA.SelectCommand = New SqlClient.SqlCommand()
            sqlDA.SelectCommand.Connection = m_DBSetting.DBConnection
            sqlDA.SelectCommand.CommandText = sql.ToString
            ' Both parameters are added for either layout. If turns a Nothing field into an empty
            ' string, because a parameter whose Value is Nothing is treated as not supplied.
            sqlDA.SelectCommand.Parameters.Add("@PoNo", SqlDbType.NVarChar).Value = If(TxnCriteria.PoNo, String.Empty)
            sqlDA.SelectCommand.Parameters.Add("@GReturnNo", SqlDbType.NVarChar).Value = If(TxnCriteria.GReturnNo, String.Empty)
            sqlDA.Fill(returnDs, "Transactions")

            sqlDA.Dispose()
            m_DBSetting.CloseDB()
            sql = Nothing
        Catch ex As Exception
            sqlDA.Dispose()
            m_DBSetting.CloseDB()
            sql = Nothing
        End Try

        Return returnDs
    End Function

    ''' <summary>
    ''' Loads the detail lines of one return revision into table GoodsReturn. With TransactionDetail
    ''' it also fills a StockRelease table from the stock movement records; with ReserveLoad only
    ''' the lines are loaded. LocCode in the result is read from ReserveCol4. ReserveCol2 and
    ''' ReserveCol3 are returned twice, once under the names ReserveQty and ReserveUOM. Errors are
    ''' swallowed.
    ''' </summary>
    Public Function GetTransactionDetail(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim sqlDA As SqlClient.SqlDataAdapter = Nothing
        Dim returnDs As DataSet = Nothing
        Dim sql As StringBuilder = Nothing
        Dim sql1 As StringBuilder = Nothing

        Try
            sqlDA = New SqlClient.SqlDataAdapter()
            returnDs = New DataSet
            sql = New StringBuilder
            sql1 = New StringBuilder

            Dim strCustomSql As String = String.Empty
            Select Case TxnCriteria.strType
                Case TransactionDetail
                    sql.Append("select t.ItemCode, ")
                    sql.Append("t.ItemDesc, ")
                    sql.Append("t.SuppItemCode, ")
                    sql.Append("t.ReserveCol2 as ReserveQty, ")
                    sql.Append("t.ReserveCol3 as ReserveUOM, ")
                    sql.Append("t.GRnNo, ")
                    sql.Append("t.GRnRevNo, ")
                    sql.Append("t.SerialNo, ")
                    sql.Append("t.ReceiveQty, ")
                    sql.Append("t.ReceiveUOM, ")
                    sql.Append("t.ReserveCol4 as LocCode, ")
                    sql.Append("t.ReturnQty, ")
                    sql.Append("t.ReturnUOM, ")
                    sql.Append("t.Reason, ")

                    sql.Append("t.ReserveCol2, ")
                    sql.Append("t.ReserveCol3, ")
                    sql.Append("t.ReserveCol4, ")
                    sql.Append("t.ReserveCol5 ")

                    sql.Append("from [eStockCard_PurchaseReturn_rev_release_Det] t ")

                    sql.Append("where t.[RevTxnNo] = " & TxnCriteria.IntRevTxnNo & " ")

                    ' sql1 picks GRN movement rows with fromrevno -1 and pairs each with the
                    ' quantity already taken out by GoodsReturn movements. That quantity is summed
                    ' per target transaction, revision, item and location, and ISNULL gives
                    ' returnqty 0 when there are none. fromlocation is returned under the name
                    ' serialno.
                    sql1.Append("Select mv.itemcode,ISNULL(mv.perunit,0) as perunit,mv.balance, mv.fromlocation as serialno,ISNULL(cr.returnqty,0) as returnqty, mv.grnno, mv.GrnRevno ")
                    sql1.Append("FROM eStockCard_PO_Details_SRmovement mv ")
                    sql1.Append("left join (select totxnno,torevno, fromlocation,itemcode, sum(perunit) as returnqty ")
                    sql1.Append("from eStockCard_PO_Details_SRmovement ")
                    sql1.Append("where fromtype='GoodsReturn' ")
                    sql1.Append("Group by totxnno,itemcode,TOREVNO,fromlocation )cr on cr.totxnno=mv.txnno and cr.torevno=mv.revtxnno and cr.itemcode=mv.itemcode and cr.fromlocation=mv.fromlocation ")
                    ' The movement must belong to the newest approved revision of its receipt, and
                    ' its revision number must also appear among the RevTxnNo values of this
                    ' return's detail lines.
                    sql1.Append("where mv.txntype='GRN' and mv.fromrevno =-1 and mv.revtxnno=(select top 1 revtxnno from eStockCard_GRN_rev b where b.txnno=mv.txnno and b.status='APPROVED' order by revtxnno desc) ")
                    sql1.Append("and mv.revtxnno in (SELECT distinct(c.RevTxnNo) FROM [eStockCard_PurchaseReturn_rev_release_Det] c ")
                    sql1.Append("where c.[RevTxnNo] = " & TxnCriteria.IntRevTxnNo & " )")

                Case ReserveLoad
                    sql.Append("SELECT t.ItemCode, ")
                    sql.Append("t.ItemDesc, ")
                    sql.Append("t.SuppItemCode, ")
                    sql.Append("t.ReserveCol2 as ReserveQty, ")
                    sql.Append("t.ReserveCol3 as ReserveUOM, ")
                    sql.Append("t.ReserveCol4 as LocCode, ")
                    sql.Append("t.GRnNo, ")
                    sql.Append("t.GRnRevNo,  ")
                    sql.Append("t.ReceiveQty, ")
                    sql.Append("t.ReceiveUOM, ")
                    sql.Append("t.SerialNo, ")
                    sql.Append("t.ReturnQty, ")
                    sql.Append("t.ReturnUOM, ")
                    sql.Append("t.Reason, ")

                    sql.Append(" t.ReserveCol2, ")
                    sql.Append(" t.ReserveCol3, ")
                    sql.Append("t.ReserveCol4, ")
                    sql.Append("t.ReserveCol5 ")

                    sql.Append("from [eStockCard_PurchaseReturn_rev_release_Det] t ")

                    sql.Append("where t.[RevTxnNo] = " & TxnCriteria.IntRevTxnNo.ToString & " ")
            End Select

            m_DBSetting.OpenDB()
            sqlDA.SelectCommand = New SqlClient.SqlCommand
            sqlDA.SelectCommand.Connection = m_DBSetting.DBConnection
            sqlDA.SelectCommand.CommandText = sql.ToString
            sqlDA.Fill(returnDs, "GoodsReturn")

            ' sql1 is filled only in the TransactionDetail case, so this check keeps ReserveLoad
            ' from running an empty command.
            If sql1.ToString.Trim <> String.Empty Then
                sqlDA.SelectCommand.CommandText = sql1.ToString
                sqlDA.Fill(returnDs, "StockRelease")
            End If

            sqlDA.Dispose()
            m_DBSetting.CloseDB()
            sql = Nothing

        Catch ex As Exception
            sqlDA.Dispose()
            m_DBSetting.CloseDB()
            sql = Nothing
        End Try

        Return returnDs
    End Function

    ''' <summary>
    ''' Assigns the return number and revision number when they are still unset, then inserts or
    ''' updates the master row that points a return at its current revision. It uses dbset's
    ''' connection as it stands, so the connection must already be open, as Save arranges inside its
    ''' transaction. Only SqlException is caught here; other errors pass up to Save.
    ''' </summary>
    Public Function SaveMaster(ByVal dbset As DBsetting) As Boolean
        Dim bRet As Boolean = True
        Dim sqlCmd As SqlClient.SqlCommand
        Dim sqlSelectCmd As Object
        Dim I As Integer

        Try
            Dim sql As New StringBuilder
            sqlCmd = New SqlClient.SqlCommand

            ' A TxnNo equal to AutoNo asks for a new number: the next GoodsReturnSeqName value for
            ' the company. It is optionally prefixed with CounterPreFix and a dash, and suffixed
            ' with SeparatorFormat and today's date. With prefix GR, sequence value 15, separator
            ' / and the date option set, the result is GR-15/ followed by the date in
            ' FormatDateType.
            If MasterRow.strTxnNo.Trim = AutoNo Then
                MasterRow.strTxnNo = Common.GetSeqByName(dbset.DBConnection, GoodsReturnSeqName, MasterRow.intCompanyID, Nothing)
                Dim strTo As String = String.Empty
                If IncludeDate.Equals(fmtDefault) Then
                    Dim dToday As Date = Today
                    strTo = dToday.ToString(FormatDateType)
                End If

                Dim strFrom As String = String.Empty
                If CounterPreFix.Trim <> String.Empty Then
                    strFrom = CounterPreFix & "-"
                End If

                strFrom = strFrom & MasterRow.strTxnNo

                ' The separator is added whenever IncludeDate is non-blank, but strTo holds a date
                ' only when IncludeDate equals fmtDefault. With any other value the number ends in
                ' the separator alone.
                If IncludeDate.Trim <> String.Empty Then
                    strFrom = strFrom & SeparatorFormat & strTo
                End If

                MasterRow.strTxnNo = strFrom
            End If

            ' A RevTxnNo of -1 means a new revision. Its number comes from GoodsReturnRevSeqName
            ' and must parse as an Integer, or Integer.Parse throws. Both generated values stay in
            ' MasterRow even if Save later rolls back, so a retry with the same object reuses
            ' them.
            If MasterRow.intRevTxnNo = -1 Then
                MasterRow.intRevTxnNo = Integer.Parse(Common.GetSeqByName(dbset.DBConnection, GoodsReturnRevSeqName, MasterRow.intCompanyID, Nothing))
            End If

            sqlCmd.Connection = dbset.DBConnection
            sqlCmd.CommandText = "select count(*) from eStockCard_PurchaseReturn where " _
                                 & "TxnNo=@TxnNo " _
                                 & "and CompanyID=" & MasterRow.intCompanyID & " "
            sqlCmd.Parameters.Add("@TxnNo", SqlDbType.NVarChar).Value = MasterRow.strTxnNo

            ' The count decides insert versus update. The @TxnNo parameter added for it stays on
            ' the command and is reused by whichever statement follows.
            sqlSelectCmd = sqlCmd.ExecuteScalar
            If CInt(sqlSelectCmd) = 0 Then
                sql.Append("Insert into [eStockCard_PurchaseReturn] ")
                sql.Append("([TxnNo], ")
                sql.Append("[CompanyID], ")
                sql.Append("[RevTxnNo]) ")
                sql.Append("values(@TxnNo, ")
                sql.Append("" & MasterRow.intCompanyID & ", ")
                sql.Append("" & MasterRow.intRevTxnNo & ")")
            Else
                ' For an existing return, only its RevTxnNo is moved to the revision being saved;
                ' TxnNo and CompanyID stay as they were.
                sql.Append("update [eStockCard_PurchaseReturn] set " _
                           & "RevTxnNo=" & MasterRow.intRevTxnNo & " ")
                sql.Append("where TxnNo=@TxnNo " _
                           & "and CompanyID=" & MasterRow.intCompanyID & " ")

            End If
            sqlCmd.Connection = dbset.DBConnection
            sqlCmd.CommandText = sql.ToString

            I = sqlCmd.ExecuteNonQuery
            ' ExecuteNonQuery returns the affected row count for INSERT and UPDATE. Only -1 is
            ' treated as failure, so a count of 0 is still reported as success.
            If I = -1 Then
                bRet = False
            Else
                bRet = True
            End If

        Catch ex As SqlClient.SqlException
            bRet = False
        End Try

        Return bRet

    End Function

    ''' <summary>
    ''' Writes the first buffered GoodsReturnRevRelTable as the revision row for
    ''' MasterRow.intRevTxnNo, updating it if it exists and inserting it otherwise, then records an
    ''' audit entry. It returns False without touching the database when no revision number is
    ''' assigned or no revision row is buffered. SaveMaster and AddMasterRev must therefore come
    ''' first. The connection must already be open.
    ''' </summary>
    Public Function SaveMasterRev(ByVal dbset As DBsetting) As Boolean
        Dim bRet As Boolean = True
        Dim sqlCmd As SqlClient.SqlCommand
        Dim I As Integer, CO As Object
        Dim rtnVal, rtnVal2 As Object

        Try
            Dim sql As New StringBuilder
            sqlCmd = New SqlClient.SqlCommand

            If MasterRow.intRevTxnNo = -1 Or m_arrRev.Count = 0 Then
                bRet = False
                Return bRet
            End If

            Dim dgrRevRel As GoodsReturnRevRelTable = Nothing
            If m_arrRev.Count > 0 Then
                dgrRevRel = m_arrRev.Item(0)
            End If

            sqlCmd.Connection = dbset.DBConnection

            sqlCmd.CommandText = "select * from eStockCard_PurchaseReturn_rev where " _
                                & "RevTxnNo=" & MasterRow.intRevTxnNo & " "

            ' ExecuteScalar on select * returns the first column of the first row, or Nothing when
            ' the revision does not exist. CInt(Nothing) is 0, which sends a new revision to the
            ' insert branch.
            CO = sqlCmd.ExecuteScalar

            If CInt(CO) > 0 Then
                ' The update rewrites every editable field but leaves TxnNo, TxnDate and Creator
                ' as they were first inserted.
                sql.Append("Update [eStockCard_PurchaseReturn_rev] set ")
                sql.Append("[RevisionNo]=@RevisionNo, ")
                sql.Append("[Status]=@Status, ")
                sql.Append("[ModUser]=@ModUser, ")
                sql.Append("[ModDate]=@ModDate, ")
                sql.Append("[SuppCode]=@SuppCode, ")
                sql.Append("[SuppName]=@SuppName, ")
                sql.Append("[BillTo]=@BillTo, ")
                sql.Append("[Contact]=@Contact, ")
                sql.Append("[FaxNo]=@FaxNo, ")
                sql.Append("[TelNo]=@TelNo, ")
                sql.Append("[ShipTo]=@ShipTo, ")
                sql.Append("[ShipToSame]=@ShipToSame, ")
                sql.Append("[Remark]=@Remark, ")
                sql.Append("[CompanyID]=@CompanyID, ")
                sql.Append("[CostCenter]=@CostCenter, ")
                sql.Append("[ReserveCol1]=@ReserveCol1, ")
                sql.Append("[ReserveCol2]=@ReserveCol2, ")
                sql.Append("[ReserveCol3]=@ReserveCol3, ")
                sql.Append("[ReserveCol4]=@ReserveCol4, ")
                sql.Append("[ReserveCol5]=@ReserveCol5, ")
                sql.Append("[ReserveCol6]=@ReserveCol6, ")
                sql.Append("[ReserveCol7]=@ReserveCol7, ")
                sql.Append("[ReserveCol8]=@ReserveCol8, ")
                sql.Append("[ReserveCol9]=@ReserveCol9, ")
                sql.Append("[ReserveCol10]=@ReserveCol10, ")
                sql.Append("[ReserveCol11]=@ReserveCol11, ")
                sql.Append("[ReserveCol12]=@ReserveCol12, ")
                sql.Append("[ReserveCol13]=@ReserveCol13, ")
                sql.Append("[ReserveCol14]=@ReserveCol14,")
                sql.Append("[ReserveCol15]=@ReserveCol15,")
                sql.Append("[returnamount]=@returnamount,")
                sql.Append("[cratio]=@cratio,")
                sql.Append("[currency]=@currency ")
                sql.Append("where [RevTxnNo]=@RevTxnNo")

                sqlCmd.CommandText = sql.ToString

                sqlCmd.Parameters.Add("@RevTxnNo", SqlDbType.Int).Value = MasterRow.intRevTxnNo
                sqlCmd.Parameters.Add("@RevisionNo", SqlDbType.NVarChar).Value = dgrRevRel.strRevisionNo
                sqlCmd.Parameters.Add("@Status", SqlDbType.NVarChar).Value = dgrRevRel.strStatus
                sqlCmd.Parameters.Add("@ModUser", SqlDbType.NVarChar).Value = dgrRevRel.strModUser
                sqlCmd.Parameters.Add("@ModDate", SqlDbType.DateTime).Value = dgrRevRel.dtModDate
                sqlCmd.Parameters.Add("@SuppCode", SqlDbType.NVarChar).Value = dgrRevRel.strSuppCode
                sqlCmd.Parameters.Add("@SuppName", SqlDbType.NVarChar).Value = dgrRevRel.strSuppName
                sqlCmd.Parameters.Add("@BillTo", SqlDbType.NVarChar).Value = dgrRevRel.strBillTo
                sqlCmd.Parameters.Add("@Contact", SqlDbType.NVarChar).Value = dgrRevRel.strContact
                sqlCmd.Parameters.Add("@FaxNo", SqlDbType.NVarChar).Value = dgrRevRel.strFaxNo
                sqlCmd.Parameters.Add("@TelNo", SqlDbType.NVarChar).Value = dgrRevRel.strTelNo
                sqlCmd.Parameters.Add("@ShipTo", SqlDbType.NVarChar).Value = dgrRevRel.strShipTo
                sqlCmd.Parameters.Add("@ShipToSame", SqlDbType.Bit).Value = dgrRevRel.bShipToSame
                sqlCmd.Parameters.Add("@Remark", SqlDbType.NVarChar).Value = dgrRevRel.strRemark
                sqlCmd.Parameters.Add("@CompanyID", SqlDbType.Int).Value = dgrRevRel.intCompanyID
                sqlCmd.Parameters.Add("@CostCenter", SqlDbType.Int).Value = dgrRevRel.intCostCenter

                sqlCmd.Parameters.Add("@ReserveCol1", SqlDbType.NVarChar).Value = dgrRevRel.strReserveCol1
                sqlCmd.Parameters.Add("@ReserveCol2", SqlDbType.NVarChar).Value = dgrRevRel.strReserveCol2
                sqlCmd.Parameters.Add("@ReserveCol3", SqlDbType.NVarChar).Value = dgrRevRel.strReserveCol3
                sqlCmd.Parameters.Add("@ReserveCol4", SqlDbType.NVarChar).Value = dgrRevRel.strReserveCol4
                sqlCmd.Parameters.Add("@ReserveCol5", SqlDbType.NVarChar).Value = dgrRevRel.strReserveCol5
                sqlCmd.Parameters.Add("@ReserveCol6", SqlDbType.NVarChar).Value = dgrRevRel.strReserveCol6
                sqlCmd.Parameters.Add("@ReserveCol7", SqlDbType.NVarChar).Value = dgrRevRel.strReserveCol7
                sqlCmd.Parameters.Add("@ReserveCol8", SqlDbType.NVarChar).Value = dgrRevRel.strReserveCol8

                ' A date equal to CDate("12:00:00 AM") is the zero Date of an unset field, so it
                ' is stored as NULL rather than as the minimum date.
                If dgrRevRel.dtReserveCol9 = CDate("12:00:00 AM") Then
                    sqlCmd.Parameters.Add("@ReserveCol9", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    sqlCmd.Parameters.Add("@ReserveCol9", SqlDbType.DateTime).Value = dgrRevRel.dtReserveCol9
                End If

                If dgrRevRel.dtReserveCol10 = CDate("12:00:00 AM") Then
                    sqlCmd.Parameters.Add("@ReserveCol10", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    sqlCmd.Parameters.Add("@ReserveCol10", SqlDbType.DateTime).Value = dgrRevRel.dtReserveCol10
                End If

                sqlCmd.Parameters.Add("@ReserveCol11", SqlDbType.Float).Value = dgrRevRel.dblReservecol11
                sqlCmd.Parameters.Add("@ReserveCol12", SqlDbType.Float).Value = dgrRevRel.dblReservecol12
                sqlCmd.Parameters.Add("@ReserveCol13", SqlDbType.Float).Value = dgrRevRel.dblReservecol13
                sqlCmd.Parameters.Add("@ReserveCol14", SqlDbType.Float).Value = dgrRevRel.dblReservecol14
                sqlCmd.Parameters.Add("@ReserveCol15", SqlDbType.NVarChar).Value = dgrRevRel.strReserveCol15
                sqlCmd.Parameters.Add("@returnamount", SqlDbType.Decimal).Value = dgrRevRel.returnamount
                sqlCmd.Parameters.Add("@cratio", SqlDbType.Decimal).Value = dgrRevRel.cratio
                sqlCmd.Parameters.Add("@currency", SqlDbType.NVarChar).Value = dgrRevRel.strcurrency

                I = sqlCmd.ExecuteNonQuery
                If I = -1 Then
                    bRet = False
                End If
            Else

                sql.Append("Insert into [eStockCard_PurchaseReturn_rev] ")
                sql.Append("([TxnNo], ")
                sql.Append("[RevTxnNo], ")
                sql.Append("[RevisionNo], ")
                sql.Append("[Status], ")
                sql.Append("[TxnDate], ")
                sql.Append("[Creator], ")
                sql.Append("[ModUser], ")
                sql.Append("[ModDate], ")
                sql.Append("[SuppCode], ")
                sql.Append("[SuppName], ")
                sql.Append("[BillTo], ")
                sql.Append("[Contact], ")
                sql.Append("[FaxNo], ")
                sql.Append("[TelNo], ")
                sql.Append("[ShipTo], ")
                sql.Append("[ShipToSame], ")
                sql.Append("[Remark], ")

                sql.Append("[CompanyID], ")
                sql.Append("[CostCenter], ")

                sql.Append("[ReserveCol1], ")
                sql.Append("[ReserveCol2], ")
                sql.Append("[ReserveCol3], ")
                sql.Append("[ReserveCol4], ")
                sql.Append("[ReserveCol5], ")
                sql.Append("[ReserveCol6], ")
                sql.Append("[ReserveCol7], ")
                sql.Append("[ReserveCol8], ")
                sql.Append("[ReserveCol9], ")
                sql.Append("[ReserveCol10], ")
                sql.Append("[ReserveCol11], ")
                sql.Append("[ReserveCol12], ")
                sql.Append("[ReserveCol13], ")
                sql.Append("[ReserveCol14], ")
                sql.Append("[ReserveCol15], ")
                sql.Append("[returnamount], ")
                sql.Append("[cratio], ")
                sql.Append("[currency]) ")
                sql.Append("values(@TxnNo, ")
                sql.Append("@RevTxnNo, ")
                sql.Append("@RevisionNo, ")
                sql.Append("@Status, ")
                sql.Append("@TxnDate, ")
                sql.Append("@Creator, ")
                sql.Append("@ModUser, ")
                sql.Append("@ModDate, ")
                sql.Append("@SuppCode, ")
                sql.Append("@SuppName, ")
                sql.Append("@BillTo, ")
                sql.Append("@Contact, ")
                sql.Append("@FaxNo, ")
                sql.Append("@TelNo, ")
                sql.Append("@ShipTo, ")
                sql.Append("@ShipToSame, ")
                sql.Append("@Remark, ")

                sql.Append("@CompanyID, ")
                sql.Append("@CostCenter, ")

                sql.Append("@ReserveCol1, ")
                sql.Append("@ReserveCol2, ")
                sql.Append("@ReserveCol3, ")
                sql.Append("@ReserveCol4, ")
                sql.Append("@ReserveCol5, ")
                sql.Append("@ReserveCol6, ")
                sql.Append("@ReserveCol7, ")
                sql.Append("@ReserveCol8, ")
                sql.Append("@ReserveCol9, ")
                sql.Append("@ReserveCol10, ")
                sql.Append("@ReserveCol11, ")
                sql.Append("@ReserveCol12, ")
                sql.Append("@ReserveCol13, ")
                sql.Append("@ReserveCol14, ")
                sql.Append("@ReserveCol15, ")
                sql.Append("@returnamount, ")
                sql.Append("@cratio, ")
                sql.Append("@currency)")

                ' Before inserting, the master row written by SaveMaster is read back by TxnNo and
                ' this RevTxnNo. Only a DBNull CompanyID stops the save at this point.
                sqlCmd.CommandText = "select CompanyID from eStockCard_PurchaseReturn " _
                    & "where TxnNo=@ReturnTxnNo " _
                    & "and RevTxnNo=" & MasterRow.intRevTxnNo & " "
                sqlCmd.Parameters.Add("@ReturnTxnNo", SqlDbType.NVarChar).Value = MasterRow.strTxnNo

                rtnVal = sqlCmd.ExecuteScalar
                If Convert.IsDBNull(rtnVal) Then
                    bRet = False
                    Return bRet
                End If

                ' A second scalar lookup against eStockCard_Supplier_Info follows, and its result
                ' is tested for DBNull in the same way.
                sqlCmd.CommandText = "select Bill from eStockCard_Supplier_Info " _
                                  & "where SuppCode=@BillSuppCode"
                sqlCmd.Parameters.Add("@BillSuppCode", SqlDbType.NVarChar).Value = dgrRevRel.strStatus

                rtnVal2 = sqlCmd.ExecuteScalar
                If Convert.IsDBNull(rtnVal2) Then
                    bRet = False
                    Return bRet
                End If

                ' The lookup parameters are cleared so the insert starts with exactly its own
                ' parameter set.
                sqlCmd.Parameters.Clear()
                sqlCmd.CommandText = sql.ToString

                sqlCmd.Parameters.Add("@TxnNo", SqlDbType.NVarChar).Value = MasterRow.strTxnNo
                sqlCmd.Parameters.Add("@RevTxnNo", SqlDbType.Int).Value = MasterRow.intRevTxnNo
                sqlCmd.Parameters.Add("@RevisionNo", SqlDbType.NVarChar).Value = dgrRevRel.strRevisionNo
                sqlCmd.Parameters.Add("@Status", SqlDbType.NVarChar).Value = dgrRevRel.strStatus
                sqlCmd.Parameters.Add("@TxnDate", SqlDbType.DateTime).Value = dgrRevRel.dtTxnDate
                sqlCmd.Parameters.Add("@Creator", SqlDbType.NVarChar).Value = dgrRevRel.strCreator
                sqlCmd.Parameters.Add("@ModUser", SqlDbType.NVarChar).Value = dgrRevRel.strModUser
                sqlCmd.Parameters.Add("@ModDate", SqlDbType.DateTime).Value = dgrRevRel.dtModDate
                sqlCmd.Parameters.Add("@SuppCode", SqlDbType.NVarChar).Value = dgrRevRel.strSuppCode
                sqlCmd.Parameters.Add("@SuppName", SqlDbType.NVarChar).Value = dgrRevRel.strSuppName
                sqlCmd.Parameters.Add("@BillTo", SqlDbType.NVarChar).Value = dgrRevRel.strBillTo
                sqlCmd.Parameters.Add("@Contact", SqlDbType.NVarChar).Value = dgrRevRel.strContact
                sqlCmd.Parameters.Add("@FaxNo", SqlDbType.NVarChar).Value = dgrRevRel.strFaxNo
                sqlCmd.Parameters.Add("@TelNo", SqlDbType.NVarChar).Value = dgrRevRel.strTelNo
                sqlCmd.Parameters.Add("@ShipTo", SqlDbType.NVarChar).Value = dgrRevRel.strShipTo
                ' The Boolean is mapped explicitly to 1 or 0 for the bit column, while the update
                ' branch passes the Boolean itself.
                If dgrRevRel.bShipToSame Then
                    sqlCmd.Parameters.Add("@ShipToSame", SqlDbType.Bit).Value = 1
                Else
                    sqlCmd.Parameters.Add("@ShipToSame", SqlDbType.Bit).Value = 0
                End If

                sqlCmd.Parameters.Add("@Remark", SqlDbType.NVarChar).Value = dgrRevRel.strRemark
                sqlCmd.Parameters.Add("@CompanyID", SqlDbType.Int).Value = dgrRevRel.intCompanyID
                sqlCmd.Parameters.Add("@CostCenter", SqlDbType.Int).Value = dgrRevRel.intCostCenter

                sqlCmd.Parameters.Add("@ReserveCol1", SqlDbType.NVarChar).Value = dgrRevRel.strReserveCol1
                sqlCmd.Parameters.Add("@ReserveCol2", SqlDbType.NVarChar).Value = dgrRevRel.strReserveCol2
                sqlCmd.Parameters.Add("@ReserveCol3", SqlDbType.NVarChar).Value = dgrRevRel.strReserveCol3
                sqlCmd.Parameters.Add("@ReserveCol4", SqlDbType.NVarChar).Value = dgrRevRel.strReserveCol4
                sqlCmd.Parameters.Add("@ReserveCol5", SqlDbType.NVarChar).Value = dgrRevRel.strReserveCol5
                sqlCmd.Parameters.Add("@ReserveCol6", SqlDbType.NVarChar).Value = dgrRevRel.strReserveCol6
                sqlCmd.Parameters.Add("@ReserveCol7", SqlDbType.NVarChar).Value = dgrRevRel.strReserveCol7
                sqlCmd.Parameters.Add("@ReserveCol8", SqlDbType.NVarChar).Value = dgrRevRel.strReserveCol8

                If dgrRevRel.dtReserveCol9 = CDate("12:00:00 AM") Then
                    sqlCmd.Parameters.Add("@ReserveCol9", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    sqlCmd.Parameters.Add("@ReserveCol9", SqlDbType.DateTime).Value = dgrRevRel.dtReserveCol9
                End If

                If dgrRevRel.dtReserveCol10 = CDate("12:00:00 AM") Then
                    sqlCmd.Parameters.Add("@ReserveCol10", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    sqlCmd.Parameters.Add("@ReserveCol10", SqlDbType.DateTime).Value = dgrRevRel.dtReserveCol10
                End If

                sqlCmd.Parameters.Add("@ReserveCol11", SqlDbType.Float).Value = dgrRevRel.dblReservecol11
                sqlCmd.Parameters.Add("@ReserveCol12", SqlDbType.Float).Value = dgrRevRel.dblReservecol12
                sqlCmd.Parameters.Add("@ReserveCol13", SqlDbType.Float).Value = dgrRevRel.dblReservecol13
                sqlCmd.Parameters.Add("@ReserveCol14", SqlDbType.Float).Value = dgrRevRel.dblReservecol14
                sqlCmd.Parameters.Add("@ReserveCol15", SqlDbType.NVarChar).Value = dgrRevRel.strReserveCol15
                sqlCmd.Parameters.Add("@returnamount", SqlDbType.Decimal).Value = dgrRevRel.returnamount
                sqlCmd.Parameters.Add("@cratio", SqlDbType.Decimal).Value = dgrRevRel.cratio
                sqlCmd.Parameters.Add("@currency", SqlDbType.NVarChar).Value = dgrRevRel.strcurrency

                I = sqlCmd.ExecuteNonQuery

                If I = -1 Then
                    bRet = False
                End If

            End If

            ' Runs after either branch, using the DBsetting passed in and the revision's ModUser.
            ' dgrRevRel cannot be Nothing here, because the empty-buffer case returned earlier.
            Audit.SaveAuditTrail(dbset, Audit.auditmodule.goodsreturn, MasterRow.strTxnNo, MasterRow.intRevTxnNo, dgrRevRel.strModUser, "Save Goods Return")

        Catch ex As SqlClient.SqlException
            bRet = False
            MsgBox(ex.Message)
        End Try
        Return bRet
    End Function

    ''' <summary>
    ''' Runs a caller-built SQL string on dbset's connection, which must already be open, and
    ''' returns the first column of the first row. A SqlException is shown in a message box and
    ''' Nothing is returned; other exceptions reach the caller.
    ''' </summary>
    Public Function ExecuteScalar(ByRef dbset As DBsetting, ByVal sqlstring As String) As Object
        Dim objResult As Object = Nothing

        Try
            Dim sqlCmd As New SqlClient.SqlCommand
            sqlCmd.Connection = dbset.DBConnection
            sqlCmd.CommandText = sqlstring
            objResult = sqlCmd.ExecuteScalar
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try
        Return objResult
    End Function

    ''' <summary>
    ''' Inserts link rows for attachments not yet stored against this revision, then marks them in
    ''' the in-memory table. It returns True at once when there is no attachment table or the table
    ''' is empty. The connection must be open, and Save calls this only after the revision number is
    ''' settled.
    ''' </summary>
    Public Function SaveAttachment(ByVal dbset As DBsetting) As Boolean
        Dim bRet As Boolean = True

        Try
            If m_Attachment Is Nothing OrElse m_Attachment.Rows.Count = 0 Then
                bRet = True
                Return bRet
            End If

            Dim cmdInsert As New SqlClient.SqlCommand
            For Each drowPrt As DataRow In m_Attachment.Rows
                ' Deleted rows are skipped because reading a column of a deleted DataRow throws.
                ' Only rows whose IsAttached value equals NotAttached are inserted, so rows
                ' already linked are not written again.
                If drowPrt.RowState <> DataRowState.Deleted Then
                    If drowPrt(IsAttached).ToString.Equals(NotAttached) Then

                        With cmdInsert
                            .Connection = dbset.DBConnection
                            .CommandText = "INSERT INTO [eStockCard_Purchase_Attachment]([AttachID],[RevTxnNo],[ModUser],[ReserveCol1],[ReserveCol2]) " _
                                           & " VALUES(@AttachID,@RevTxnNo,@ModUser,@ReserveCol1,@ReserveCol2)"

                            ' The same command is reused for every row, so its parameters are
                            ' cleared before each insert.
                            .Parameters.Clear()
                            ' AttachID is converted from the row's text with CLng. A non-numeric
                            ' value throws InvalidCastException, which the SqlException handler
                            ' below does not catch.
                            .Parameters.Add("@AttachID", SqlDbType.BigInt).Value = CLng(drowPrt(AttachID).ToString)
                            .Parameters.Add("@RevTxnNo", SqlDbType.Int).Value = MasterRow.intRevTxnNo
                            .Parameters.Add("@ModUser", SqlDbType.NVarChar).Value = LoginUser.UserID
                            .Parameters.Add("@ReserveCol1", SqlDbType.NVarChar).Value = drowPrt(ColFILEPTH).ToString
                            .Parameters.Add("@ReserveCol2", SqlDbType.NVarChar).Value = drowPrt(ColFILENM2).ToString

                            Dim iRet As Integer = .ExecuteNonQuery
                            If iRet = -1 Then
                                bRet = False
                                Return bRet
                            End If

                            ' Writing the revision number into IsAttached makes a later call skip
                            ' this row. The change is in memory only and remains even if Save
                            ' rolls back.
                            drowPrt(IsAttached) = MasterRow.intRevTxnNo

                        End With

                    End If

                End If
            Next
        Catch ex As SqlClient.SqlException
            bRet = False
        End Try

        Return bRet

    End Function

    '******************************************************
    '« Public Method Ô SavePurchaseRelations Ó
    '******************************************************

    Public Function SavePurchaseRelations(ByVal dbset As DBsetting) As Boolean
        Dim bRet As Boolean = True
        Dim sqlcmd As SqlClient.SqlCommand

        Try
            sqlcmd = New SqlClient.SqlCommand
            ' A link row is written only when AlreadyConvert is False and both FromRevNo and
            ' FromTxnNo differ from -1; otherwise nothing is written and True is returned. If
            ' FromConvertToInfo is Nothing, reading it here throws an error that only Save's
            ' general handler catches.
            If FromConvertToInfo.AlreadyConvert = False Then
                If FromConvertToInfo.FromRevNo <> -1 Then
                    If FromConvertToInfo.FromTxnNo <> "-1" Then

                        ' The link row ties the source transaction and the PO to the goods return
                        ' number and revision just assigned by SaveMaster. CreationDate comes from
                        ' the server clock through GetDate().
                        sqlcmd.CommandText = "Insert into eStockCard_Purchase_Pay_grp_rel " _
                                                   & "([PONo],[FromTxnNo],[FromRevNo],[FromType],[GoodsReturnTxnNo],[GoodsReturnRevNo],[ToType],[ModUser],[CreationDate],[CompanyID]) " _
                                                   & "values(@PONo,@FromTxnNo,@FromRevNo,@FromType,@GoodsReturnTxnNo,@GoodsReturnRevNo,@ToType,@ModUser,GetDate(),@CompanyID)"
                        sqlcmd.Connection = dbset.DBConnection

                        sqlcmd.Parameters.Clear()
                        sqlcmd.Parameters.Add("@PONo", SqlDbType.NVarChar).Value = FromConvertToInfo.StrPONO
                        sqlcmd.Parameters.Add("@FromTxnNo", SqlDbType.NVarChar).Value = FromConvertToInfo.FromTxnNo
                        sqlcmd.Parameters.Add("@FromRevNo", SqlDbType.Int).Value = FromConvertToInfo.FromRevNo
                        sqlcmd.Parameters.Add("@FromType", SqlDbType.NVarChar).Value = FromConvertToInfo.FromType
                        sqlcmd.Parameters.Add("@GoodsReturnTxnNo", SqlDbType.NVarChar).Value = MasterRow.strTxnNo
                        sqlcmd.Parameters.Add("@GoodsReturnRevNo", SqlDbType.Int).Value = MasterRow.intRevTxnNo
                        sqlcmd.Parameters.Add("@ToType", SqlDbType.NVarChar).Value = FromConvertToInfo.ToType
                        sqlcmd.Parameters.Add("@ModUser", SqlDbType.NVarChar).Value = LoginUser.UserID
                        sqlcmd.Parameters.Add("@CompanyID", SqlDbType.Int).Value = MasterRow.intCompanyID

                        Dim iret As Integer = sqlcmd.ExecuteNonQuery
                        If iret = -1 Then
                            bRet = False
                        End If

                        ' Marking the info as converted and recording the target number and
                        ' revision stops a repeated Save from inserting the same link twice.
                        FromConvertToInfo.AlreadyConvert = True
                        FromConvertToInfo.ToType = Me.FromConvertToInfo.ToType
                        FromConvertToInfo.ToTxnNo = MasterRow.strTxnNo
                        FromConvertToInfo.ToRevNo = MasterRow.intRevTxnNo

                        bRet = True

                    End If
                End If
            End If

        Catch ex As SqlClient.SqlException
            bRet = False
            MsgBox(ex.Message)
        End Try
        Return bRet
    End Function

    ''' <summary>
    ''' Deletes one attachment link by its id on its own connection, opened here and closed in
    ''' Finally, so the delete is not part of any Save transaction. A SqlException is shown and
    ''' gives False. A result of -1 also counts as failure, while deleting zero rows returns True.
    ''' </summary>
    Public Function RemoveTxnAttachment(ByVal _AttachInfo As RemoveAttachmentInfo) As Boolean
        Dim bRet As Boolean = True
        Dim cmdDelete As SqlClient.SqlCommand

        Try
            cmdDelete = New SqlClient.SqlCommand
            cmdDelete.CommandText = "DELETE FROM [eStockCard_Purchase_Attachment] WHERE [AttachID]=" & _AttachInfo.intAttachID & ""

            m_DBSetting.OpenDB()

            cmdDelete.Connection = m_DBSetting.DBConnection

            Dim i As Integer = cmdDelete.ExecuteNonQuery

            If i = -1 Then
                bRet = False
            End If
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
            bRet = False
        Finally
            m_DBSetting.CloseDB()
        End Try

        Return bRet

    End Function

    ''' <summary>
    ''' Replaces the stored detail lines of the revision with the buffered ones. All existing lines
    ''' for the RevTxnNo are deleted, then each buffered GoodsReturnRevRelDetailTable is inserted.
    ''' It returns False without changes when no revision number or no lines are present, so Save
    ''' fails for a return without lines. Every insert must affect exactly one row; otherwise the
    ''' method stops and reports False so Save can roll back.
    ''' </summary>
    Public Function SaveRevRelDetail(ByVal dbset As DBsetting) As Boolean
        Dim bRet As Boolean = True

        Try
            Dim sql As StringBuilder = New StringBuilder
            Dim sqlCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
            Dim srCount As Integer

            If MasterRow.intRevTxnNo = -1 Or m_arrRevDetail.Count = 0 Then
                bRet = False
                Return bRet
            End If

            If m_arrRevDetail.Count = 0 Then
                bRet = False
                Return bRet
            End If

            sqlCmd.Connection = dbset.DBConnection
            ' Deleting first means re-saving a revision with fewer lines removes the dropped ones
            ' instead of leaving them in place.
            sqlCmd.CommandText = "DELETE FROM [eStockCard_PurchaseReturn_rev_release_Det] WHERE RevTxnNo=" & MasterRow.intRevTxnNo & ""
            sqlCmd.ExecuteNonQuery()

            ' Parameters are declared once with their types, and only their values change per
            ' line. ReserveQty and ReserveUOM are always sent as NULL.
            sqlCmd.Parameters.Add("@RevTxnNo", SqlDbType.Int)
            sqlCmd.Parameters.Add("@TxnNo", SqlDbType.Int)
            sqlCmd.Parameters.Add("@ItemType", SqlDbType.NVarChar)
            sqlCmd.Parameters.Add("@GRnNo", SqlDbType.NVarChar).Value = DBNull.Value
            sqlCmd.Parameters.Add("@GRnRevNo", SqlDbType.Int).Value = DBNull.Value
            sqlCmd.Parameters.Add("@ReserveUOM", SqlDbType.NVarChar).Value = DBNull.Value
            sqlCmd.Parameters.Add("@ReserveQty", SqlDbType.Int).Value = DBNull.Value
            sqlCmd.Parameters.Add("@ItemCode", SqlDbType.NVarChar)
            sqlCmd.Parameters.Add("@ItemDesc", SqlDbType.NVarChar)
            sqlCmd.Parameters.Add("@MoreDesc", SqlDbType.NText)
            sqlCmd.Parameters.Add("@SuppItemCode", SqlDbType.NVarChar)
            sqlCmd.Parameters.Add("@ReceiveQty", SqlDbType.Float)
            sqlCmd.Parameters.Add("@ReceiveUOM", SqlDbType.NVarChar)
            sqlCmd.Parameters.Add("@LocCode", SqlDbType.NVarChar)
            sqlCmd.Parameters.Add("@SerialNo", SqlDbType.NVarChar)
            sqlCmd.Parameters.Add("@ReturnQty", SqlDbType.Float)
            sqlCmd.Parameters.Add("@ReturnUOM", SqlDbType.NVarChar)

            sqlCmd.Parameters.Add("@Reason", SqlDbType.NVarChar)

            sqlCmd.Parameters.Add("@ReserveCol1", SqlDbType.Float)
            sqlCmd.Parameters.Add("@ReserveCol2", SqlDbType.Float)
            sqlCmd.Parameters.Add("@ReserveCol3", SqlDbType.NVarChar)
            sqlCmd.Parameters.Add("@ReserveCol4", SqlDbType.NVarChar)
            sqlCmd.Parameters.Add("@ReserveCol5", SqlDbType.NVarChar)

            sqlCmd.Parameters.Add("@CompanyID", SqlDbType.Int)

            For Each dgrRevRelDet As GoodsReturnRevRelDetailTable In m_arrRevDetail

                sql = New StringBuilder
                sql.Append("Insert into [eStockCard_PurchaseReturn_rev_release_Det] ")
                sql.Append("([RevTxnNo], ")
                sql.Append("[TxnNo], ")
                sql.Append("[GRnNo], ")
                sql.Append("[GRnRevNo], ")
                sql.Append("[ItemCode], ")
                sql.Append("[ItemDesc], ")
                sql.Append("[SuppItemCode], ")
                sql.Append("[ReserveQty], ")
                sql.Append("[ReserveUOM], ")
                sql.Append("[ReceiveQty], ")
                sql.Append("[ReceiveUOM], ")
                sql.Append("[LocCode], ")
                sql.Append("[SerialNo], ")
                sql.Append("[ReturnQty], ")
                sql.Append("[ReturnUOM], ")

                sql.Append("[Reason], ")

                sql.Append("[ReserveCol1], ")
                sql.Append("[ReserveCol2], ")
                sql.Append("[ReserveCol3], ")
                sql.Append("[ReserveCol4], ")
                sql.Append("[ReserveCol5], ")
                sql.Append("[MoreDesc], ")
                sql.Append("[ItemType], ")
                sql.Append("[CompanyID]) ")
                sql.Append("values(@RevTxnNo, ")
                sql.Append("@TxnNo, ")
                sql.Append("@GRnNo, ")
                sql.Append("@GRnRevNo, ")
                sql.Append("@ItemCode, ")
                sql.Append("@ItemDesc, ")
                sql.Append("@SuppItemCode, ")
                sql.Append("@ReserveQty, ")
                sql.Append("@ReserveUOM, ")
                sql.Append("@ReceiveQty, ")
                sql.Append("@ReceiveUOM, ")
                sql.Append("@LocCode, ")
                sql.Append("@SerialNo, ")
                sql.Append("@ReturnQty, ")
                sql.Append("@ReturnUOM, ")

                sql.Append("@Reason,")
                sql.Append("@ReserveCol1, ")
                sql.Append("@ReserveCol2, ")
                sql.Append("@ReserveCol3, ")
                sql.Append("@ReserveCol4, ")
                sql.Append("@ReserveCol5, ")
                sql.Append("@MoreDesc, ")
                sql.Append("@ItemType, ")
                sql.Append("@CompanyID)")

                sqlCmd.Parameters("@RevTxnNo").Value = MasterRow.intRevTxnNo
                sqlCmd.Parameters("@TxnNo").Value = dgrRevRelDet.intTxnNo
                sqlCmd.Parameters("@GRnNo").Value = dgrRevRelDet.GrnNo
                sqlCmd.Parameters("@ItemType").Value = dgrRevRelDet.ItemType
                ' GRnRevNo is reset to NULL for each line, so a value looked up for an earlier
                ' line is not carried over when GrnNo is blank. GrnNo must not be Nothing, because
                ' Trim on it would throw.
                sqlCmd.Parameters("@GRnRevNo").Value = DBNull.Value

                If dgrRevRelDet.GrnNo.Trim <> String.Empty Then
                    Dim q As Object = Nothing
                    Try
                        Using grnCmd As New SqlClient.SqlCommand
                            grnCmd.Connection = m_DBSetting.DBConnection
                            ' The receipt revision is looked up rather than taken from the line's
                            ' GRNRevTxnNo. The lookup finds the newest approved revision of that
                            ' receipt number in the line's company: ORDER BY ... DESC makes
                            ' ExecuteScalar return the highest RevTxnNo. It uses the instance's
                            ' DBsetting connection, the same object Save passes in.
                            grnCmd.CommandText = "SELECT RevTxnNo from eStockCard_GRN_rev AS A WHERE txnno=@GrnNo AND CompanyID=" & dgrRevRelDet.IntCompanyID & " AND (SELECT h.status FROM eStockCard_grn_rev h WHERE h.txnno= A.txnno AND h.revtxnno=A.revtxnno)='APPROVED' ORDER BY A.RevTxnNo DESC"
                            grnCmd.Parameters.Add("@GrnNo", SqlDbType.NVarChar).Value = dgrRevRelDet.GrnNo
                            q = grnCmd.ExecuteScalar
                        End Using
                    Catch ex As SqlClient.SqlException
                        MsgBox(ex.Message)
                    End Try

                    ' When no approved revision exists, ExecuteScalar returns Nothing, which is
                    ' not DBNull, so CInt stores 0. A SqlException in the lookup is shown and also
                    ' leaves q as Nothing.
                    If Not Convert.IsDBNull(q) Then
                        sqlCmd.Parameters("@GRnRevNo").Value = CInt(q)
                    Else
                        sqlCmd.Parameters("@GRnRevNo").Value = DBNull.Value
                    End If
                End If

                sqlCmd.Parameters("@ItemCode").Value = dgrRevRelDet.strItemCode
                sqlCmd.Parameters("@ItemDesc").Value = dgrRevRelDet.strItemDesc
                sqlCmd.Parameters("@SuppItemCode").Value = dgrRevRelDet.strSuppItemCode
                sqlCmd.Parameters("@ReceiveQty").Value = dgrRevRelDet.ReceiveQty
                sqlCmd.Parameters("@ReceiveUOM").Value = dgrRevRelDet.ReceiveUOM
                sqlCmd.Parameters("@LocCode").Value = dgrRevRelDet.LocCode
                sqlCmd.Parameters("@SerialNo").Value = dgrRevRelDet.SerialNo
                sqlCmd.Parameters("@ReturnQty").Value = dgrRevRelDet.ReturnQty
                sqlCmd.Parameters("@ReturnUOM").Value = dgrRevRelDet.ReturnUOM

                sqlCmd.Parameters("@Reason").Value = dgrRevRelDet.Reason

                sqlCmd.Parameters("@ReserveCol1").Value = dgrRevRelDet.dblReserveCol1
                sqlCmd.Parameters("@ReserveCol2").Value = dgrRevRelDet.dblReserveCol2
                sqlCmd.Parameters("@ReserveCol3").Value = dgrRevRelDet.strReserveCol3
                sqlCmd.Parameters("@ReserveCol4").Value = dgrRevRelDet.strReserveCol4
                sqlCmd.Parameters("@ReserveCol5").Value = dgrRevRelDet.strReserveCol5
                sqlCmd.Parameters("@MoreDesc").Value = dgrRevRelDet.MoreDesc

                sqlCmd.Parameters("@CompanyID").Value = dgrRevRelDet.IntCompanyID

                sqlCmd.CommandText = sql.ToString
                srCount = sqlCmd.ExecuteNonQuery

                ' srCount must be exactly 1. The delete above is not undone here; that is left to
                ' Save's rollback.
                If srCount <> 1 Then
                    bRet = False
                    Return bRet
                End If
            Next

        Catch ex As SqlClient.SqlException
            bRet = False
        End Try

        Return bRet
    End Function

    '******************************************************
    '« Public Method Ô Save Ó 
    '******************************************************

    Public Function Save() As Boolean
        Dim bRet As Boolean = True
        Dim sqlCmd As SqlClient.SqlCommand

        Dim str As New System.Text.StringBuilder
        ' MasterRow must be set, because this check runs outside the Try. A company id of 0 is
        ' rejected before any connection is opened.
        If MasterRow.intCompanyID = 0 Then
            Return False
        End If
        sqlCmd = New SqlClient.SqlCommand

        Try
            m_DBSetting.OpenDB()
            sqlCmd.Connection = m_DBSetting.DBConnection
            ' The transaction is started with a T-SQL statement on the connection rather than a
            ' SqlTransaction object. The helpers' commands therefore need no Transaction property,
            ' and COMMIT or ROLLBACK is also sent as plain text.
            sqlCmd.CommandText = "BEGIN DISTRIBUTED TRANSACTION"
            sqlCmd.ExecuteNonQuery()

            ' The order matters. SaveMaster assigns the numbers the others use, and
            ' SaveMasterRev's insert needs the master row already pointing at the revision.
            ' Details, attachments and the purchase link are all keyed by that revision number.
            ' The first helper that returns False rolls back everything written so far.
            If Not SaveMaster(m_DBSetting) Then
                sqlCmd.CommandText = "ROLLBACK TRANSACTION"
                sqlCmd.ExecuteNonQuery()

                m_DBSetting.CloseDB()

                bRet = False
                Return bRet
            End If

            If Not SaveMasterRev(m_DBSetting) Then
                sqlCmd.CommandText = "ROLLBACK TRANSACTION"
                sqlCmd.ExecuteNonQuery()

                m_DBSetting.CloseDB()
                bRet = False
                Return bRet
            End If

            If Not SaveRevRelDetail(m_DBSetting) Then
                sqlCmd.CommandText = "ROLLBACK TRANSACTION"
                sqlCmd.ExecuteNonQuery()

                m_DBSetting.CloseDB()
                bRet = False
                Return bRet
            End If

            If Not SaveAttachment(m_DBSetting) Then
                sqlCmd.CommandText = "ROLLBACK TRANSACTION"
                sqlCmd.ExecuteNonQuery()

                m_DBSetting.CloseDB()
                bRet = False
                Return bRet
            End If

            If Not SavePurchaseRelations(m_DBSetting) Then
                sqlCmd.CommandText = "ROLLBACK TRANSACTION"
                sqlCmd.ExecuteNonQuery()
                m_DBSetting.CloseDB()
                bRet = False
                Return bRet
            End If

            ' The transaction is committed only after all five helpers succeed.
            sqlCmd.CommandText = "COMMIT TRANSACTION"
            sqlCmd.ExecuteNonQuery()
            m_DBSetting.CloseDB()
            bRet = True
        Catch ex As Exception
            bRet = False

            ' Any exception, including non-SQL errors passed up from the helpers, also rolls the
            ' transaction back.
            sqlCmd.CommandText = "ROLLBACK TRANSACTION"
            sqlCmd.ExecuteNonQuery()

        Finally
            ' Finally closes the connection on every path, including the early returns above.
            m_DBSetting.CloseDB()
        End Try
        Return bRet

    End Function

    '******************************************************
    '« Public Method Ô VoidTxn Ó
    '******************************************************

    Public Function VoidTxn(ByVal _voidInfo As VoidInfo) As Boolean
        ' Sets the status of revision _voidInfo.intRevTxnNo to VOID. Only the VoidingPayments type
        ' builds SQL: BEGIN TRANSACTION and the update go in one batch, and COMMIT TRANSACTION is
        ' sent afterwards. Other types leave the command empty, its execution throws, and the
        ' method returns False. Any exception yields False, and the connection is closed in
        ' Finally.
        Dim bRet As Boolean = False
        Dim sqlCmd As SqlClient.SqlCommand = Nothing
        Dim strSQL As System.Text.StringBuilder = Nothing
        Dim iRet As Integer

        Try
            sqlCmd = New SqlClient.SqlCommand
            strSQL = New System.Text.StringBuilder

            Select Case _voidInfo.strType
                Case VoidingPayments
                    strSQL.Append("BEGIN TRANSACTION UPDATE eStockCard_PurchaseReturn_rev ")
                    strSQL.Append("SET ")
                    strSQL.Append("Status='VOID' ")
                    strSQL.Append("WHERE RevTxnNo=" & _voidInfo.intRevTxnNo & " ")

            End Select

            m_DBSetting.OpenDB()

            sqlCmd.Connection = m_DBSetting.DBConnection
            sqlCmd.CommandText = strSQL.ToString

            iRet = sqlCmd.ExecuteNonQuery
            If iRet = -1 Then
                sqlCmd.CommandText = "ROLLBACK TRANSACTION"
                sqlCmd.ExecuteNonQuery()
            End If
            sqlCmd.CommandText = "COMMIT TRANSACTION"
            sqlCmd.ExecuteNonQuery()

            bRet = True

        Catch ex As Exception
            sqlCmd.Dispose()
            strSQL = Nothing
        Finally
            m_DBSetting.CloseDB()
        End Try
        Return bRet
    End Function

    '******************************************************
    '« Public Method Ô UpdateGoodsReturnTable Ó
    '******************************************************
    Public Function UpdateGoodsReturnTable(ByRef _ConfirmInfo As ConfirmInfo) As Boolean
        ' Marks the revision in _ConfirmInfo as APPROVED on m_DBSetting's connection, which
        ' ConfirmTxn has already opened inside its transaction; this method neither opens nor
        ' closes it. Zero matched rows still count as success.
        Dim bRet As Boolean = True
        Dim CO As Integer

        Try
            Dim sqlCmd As New SqlClient.SqlCommand
            sqlCmd.Connection = m_DBSetting.DBConnection

            Dim sql As New System.Text.StringBuilder
            sql.Append("UPDATE eStockCard_PurchaseReturn_rev SET ")
            sql.Append("[Status]='APPROVED' ")
            sql.Append("WHERE [RevTxnNo]=" & _ConfirmInfo.intRevTxnNo & " ")

            sqlCmd.CommandText = sql.ToString

            CO = sqlCmd.ExecuteNonQuery

            If CO = -1 Then
                bRet = False
            End If

        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
            bRet = False
        End Try

        Return bRet
    End Function

    '******************************************************
    '« Public Method Ô UpdateStockRelease Ó
    '******************************************************

    Public Function UpdateReturnStockToSrMovement(ByRef _confirmInfo As ConfirmInfo) As Boolean
        ' Posts an approved return to stock. It reads the revision's detail lines matched to their
        ' receipt lines and adds each returned quantity to the receipt line's ReturnQty. It then
        ' passes the matched rows to clsOUT to record an outgoing movement of type GRT. It runs on
        ' ConfirmTxn's already open connection and transaction. When no detail line matches a
        ' receipt line, nothing changes and True is returned.
        Dim bRet As Boolean = True

        Try
            Dim sqlCmd As New SqlClient.SqlCommand
            Dim da As New SqlClient.SqlDataAdapter
            Dim dsImportItems As New DataSet
            Dim dsAdd As New DataSet
            Dim intRetVal As Integer

            Dim lookupConnection As SqlClient.SqlConnection = MainDBSetting.DBConnection
            ' The advanced-search criteria are loaded through MainDBSetting's connection, a
            ' different DBsetting from the return's, and are passed unchanged to the OUT
            ' transaction.
            Dim dsSearchCriteria As DataSet = Common.LookupINField(lookupConnection, LookupINFieldName, False, True, False)

            sqlCmd.Connection = m_DBSetting.DBConnection
            ' CROSS APPLY keeps only detail lines that have a receipt line with the same receipt
            ' number, receipt revision, item and serial. Each result row carries ReturnNo and
            ' ReturnRevNo plus every receipt-line column.
            sqlCmd.CommandText = "SELECT [eStockCard_PurchaseReturn_rev_release_Det].[TxnNo] as ReturnNo, " _
                                 & "[eStockCard_PurchaseReturn_rev_release_Det].[RevTxnNo] as ReturnRevNo, [Trd].* " _
                                  & "FROM [eStockCard_PurchaseReturn_rev_release_Det] [eStockCard_PurchaseReturn_rev_release_Det] " _
                                  & "CROSS APPLY ( " _
                                  & "SELECT [eStockCard_PurchaseGRNDetail].* " _
                                  & "FROM [eStockCard_PurchaseGRNDetail] [eStockCard_PurchaseGRNDetail] " _
                                  & "WHERE [eStockCard_PurchaseGRNDetail].[Revision] = [eStockCard_PurchaseReturn_rev_release_Det].[GrnRevNo] " _
                                  & "AND [eStockCard_PurchaseGRNDetail].[TxnNo] = [eStockCard_PurchaseReturn_rev_release_Det].[GrnNo] " _
                                  & "AND [eStockCard_PurchaseGRNDetail].[ItemCode] = [eStockCard_PurchaseReturn_rev_release_Det].[ItemCode] " _
                                  & "AND [eStockCard_PurchaseGRNDetail].[SerialNo] = [eStockCard_PurchaseReturn_rev_release_Det].[SerialNo] " _
                                  & ") as Trd " _
                                  & "WHERE [eStockCard_PurchaseReturn_rev_release_Det].[RevTxnNo] = " & _confirmInfo.intRevTxnNo & ""
            da.SelectCommand = sqlCmd

            da.Fill(dsImportItems, "dsStockRelease")

            ' Fill creates the table even when no rows come back, so the row count is the real
            ' test.
            If dsImportItems.Tables.Contains("dsStockRelease") AndAlso dsImportItems.Tables("dsStockRelease").Rows.Count > 0 Then
                sqlCmd.Parameters.Add("@ModUser", SqlDbType.NVarChar).Value = _confirmInfo.UserID
                ' @SerialNo is declared without a value and set for each serial in the loop, while
                ' @ModUser stays the same for every update.
                sqlCmd.Parameters.Add("@SerialNo", SqlDbType.NVarChar)
                ' The UPDATE below covers every detail line of the revision with a given serial at
                ' once, so each serial is processed only once. Running it again for a duplicate
                ' row would add the quantity twice.
                Dim doneSerials As New System.Collections.Generic.List(Of String)
                For Each dRetList As DataRow In dsImportItems.Tables("dsStockRelease").Rows
                    If doneSerials.Contains(dRetList("SerialNo").ToString) Then
                        Continue For
                    End If
                    doneSerials.Add(dRetList("SerialNo").ToString)
                    sqlCmd.Parameters("@SerialNo").Value = dRetList("SerialNo").ToString
                    ' The returned quantity is added to what the receipt line already records,
                    ' with NULL taken as 0. For example, a receipt line with ReturnQty 2 and a
                    ' return of 3 becomes 5, so a line received as 10 then shows 5 remaining in
                    ' the item lookups.
                    sqlCmd.CommandText = "UPDATE g SET g.ModUser = @ModUser, " _
                       & "g.ReturnQty = dbo.fnCast2Decimal(ISNULL(g.ReturnQty, 0) + d.ReturnQty) " _
                       & "FROM eStockCard_PurchaseGRNDetail g " _
                       & "INNER JOIN eStockCard_PurchaseReturn_rev_release_Det d " _
                       & "ON d.GrnNo = g.TxnNo AND d.GrnRevNo = g.Revision AND d.ItemCode = g.ItemCode AND d.SerialNo = g.SerialNo " _
                       & "WHERE g.SerialNo = @SerialNo " _
                       & "AND d.RevTxnNo = " & _confirmInfo.intRevTxnNo & " "
                    intRetVal = sqlCmd.ExecuteNonQuery

                    ' Returning False here leaves the rollback to ConfirmTxn.
                    If intRetVal = -1 Then
                        Return False
                    End If
                Next

                Dim clsSR_Trans As New clsStockRelease
                ' The extra retrieval table gets one criteria row comparing OPERATION_SR_Invoice
                ' with GoodsReturn by EqualsTo and carrying the confirm's operation task. If the
                ' table comes back Nothing or without tables, no row is added and dsAdd is passed
                ' on as it is.
                dsAdd = clsSR_Trans.CreateAdditionalStockRetrieveTable

                If dsAdd IsNot Nothing AndAlso dsAdd.Tables.Count > 0 Then
                    Dim dRetAdd As DataRow = dsAdd.Tables(0).NewRow

                    dRetAdd(enumStockRetrieval.FieldName) = enumStockRetrieval.OPERATION_SR_Invoice
                    dRetAdd(enumStockRetrieval.OpenOperator) = [Operator].EqualsTo
                    dRetAdd(enumStockRetrieval.Value1) = enumGoodsExchange.GoodsReturn

                    dRetAdd(enumStockRetrieval.OperationTask) = _confirmInfo.strOperationTask

                    dsAdd.Tables(0).Rows.Add(dRetAdd)
                End If

                Dim infoOUT As New OUTConfirmInfo
                Dim resultOUT As New OUTConfirmResult

                With infoOUT
                    .strUser = LoginUser.UserID
                    .dsAddInfo = dsAdd
                    .dsRetrieveList = dsImportItems
                    .dsAdvancedSearchInfo = dsSearchCriteria
                    .intCompanyID = _confirmInfo.intCompanyID
                    ' The allowed decimals come from clsS2000Global.ItemDecimal, and the fixed
                    ' type GRT labels the movement.
                    .intAllowedDecimal = clsS2000Global.ItemDecimal
                    .strTxnType = "GRT"
                End With

                Dim SR_Rel_Trans As New clsOUT
                ' The OUT transaction is handed the same DBsetting as the rest of the confirm.
                resultOUT = SR_Rel_Trans.InsertOUTTransaction(infoOUT, m_DBSetting)

                ' A Nothing result is taken as success; only a negative intRet makes the method
                ' return False.
                If resultOUT IsNot Nothing Then
                    If resultOUT.intRet < 0 Then
                        Return False
                    End If
                End If
            End If
        Catch ex As SqlClient.SqlException
            bRet = False
        End Try
        Return bRet

    End Function

    ''' <summary>
    ''' Approves a goods return revision and posts its stock inside one server-side distributed
    ''' transaction, but only for the VoidingPayments type. Any other type returns False without
    ''' touching the database. The approval update runs before the stock posting, so a failure in
    ''' posting rolls the approval back as well. The audit entry is written before COMMIT, and the
    ''' connection is closed in Finally.
    ''' </summary>
    Public Function ConfirmTxn(ByVal _ConfirmInfo As ConfirmInfo) As Boolean
        Dim bRet As Boolean = False
        Dim sqlCmd As SqlClient.SqlCommand = Nothing
        Dim strSQL As System.Text.StringBuilder = Nothing

        Try
            sqlCmd = New SqlClient.SqlCommand
            strSQL = New System.Text.StringBuilder

            Select Case _ConfirmInfo.strType
                Case VoidingPayments

                    m_DBSetting.OpenDB()

                    sqlCmd.Connection = m_DBSetting.DBConnection

                    sqlCmd.CommandText = "BEGIN DISTRIBUTED TRANSACTION"
                    sqlCmd.ExecuteNonQuery()

                    If Not UpdateGoodsReturnTable(_ConfirmInfo) Then
                        sqlCmd.CommandText = "ROLLBACK TRANSACTION"
                        sqlCmd.ExecuteNonQuery()
                        Return False
                    End If

                    If Not UpdateReturnStockToSrMovement(_ConfirmInfo) Then
                        sqlCmd.CommandText = "ROLLBACK TRANSACTION"
                        sqlCmd.ExecuteNonQuery()
                        Return False
                    End If

                    Audit.SaveAuditTrail(m_DBSetting, Audit.auditmodule.goodsreturn, _ConfirmInfo.strTxnNo, _ConfirmInfo.intRevTxnNo, _ConfirmInfo.UserID, "Confirm Goods Return")

                    sqlCmd.CommandText = "COMMIT TRANSACTION"
                    sqlCmd.ExecuteNonQuery()

                    bRet = True
            End Select

        Catch ex As Exception
            sqlCmd.Dispose()
            sqlCmd.CommandText = "ROLLBACK TRANSACTION"
            sqlCmd.ExecuteNonQuery()
            strSQL = Nothing
        Finally
            m_DBSetting.CloseDB()
        End Try
        Return bRet
    End Function

#Region "Member Variables"
    Private m_MasterRow As GoodsReturnMasterTable
    Private m_Attachment As DataTable
    Private m_DBSetting As DBsetting
    Private m_FromConvertInfo As PurchaseModuleConvertToInfo
    ''' <summary>
    ''' Holds GoodsReturnRevRelTable rows, of which only the first is saved. It is Nothing until the
    ''' constructor creates it.
    ''' </summary>
    Private m_arrRev As ArrayList = Nothing
    ''' <summary>
    ''' Holds GoodsReturnRevRelDetailTable lines for SaveRevRelDetail. The list is untyped, so the
    ''' For Each there casts each item and throws on any other type.
    ''' </summary>
    Private m_arrRevDetail As ArrayList = Nothing

#End Region

    '*****************************************************
    'Ò Class Name: GoodsReturnMasterTable Table Ó
    '*****************************************************
#Region "GoodsReturnMasterTable"
    ''' <summary>
    ''' The defaults mark a new return. TxnNo AutoNo and RevTxnNo -1 make SaveMaster draw both
    ''' numbers, and CompanyID 1 passes the zero check in Save.
    ''' </summary>
    Public Class GoodsReturnMasterTable
        Public strTxnNo As String = AutoNo
        Public intCompanyID As Integer = 1
        Public intRevTxnNo As Integer = -1
    End Class
#End Region

    '*****************************************************
    'Ò Class Name: GoodsReturnRevRelTable Table Ó 
    '*****************************************************

#Region "GoodsReturnRevRelTable"
    ''' <summary>
    ''' Only the first instance in the revision buffer is saved. dtReserveCol9 and dtReserveCol10
    ''' left at the zero Date are stored as NULL, and the string reserve fields and currency start
    ''' empty rather than Nothing.
    ''' </summary>
    Public Class GoodsReturnRevRelTable
        Public strRevisionNo As String
        Public strStatus As String
        Public dtTxnDate As DateTime
        Public strCreator As String
        Public strModUser As String
        Public dtModDate As DateTime
        Public bMultipleSupp As Boolean
        Public strSuppCode As String
        Public strSuppName As String
        Public strBillTo As String
        Public strContact As String
        Public strTelNo As String
        Public strFaxNo As String
        Public intCostCenter As Integer
        Public strShipTo As String
        Public bShipToSame As Boolean
        Public strRemark As String
        Public intCompanyID As Integer
        Public strReserveCol1 As String = String.Empty
        Public strReserveCol2 As String = String.Empty
        Public strReserveCol3 As String = String.Empty
        Public strReserveCol4 As String = String.Empty
        Public strReserveCol5 As String = String.Empty
        Public strReserveCol6 As String = String.Empty
        Public strReserveCol7 As String = String.Empty
        Public strReserveCol8 As String = String.Empty
        Public dtReserveCol9 As Date
        Public dtReserveCol10 As Date
        Public dblReservecol11 As Double
        Public dblReservecol12 As Double
        Public dblReservecol13 As Double
        Public dblReservecol14 As Double
        Public strReserveCol15 As String = String.Empty
        ''' <summary>
        ''' returnamount and cratio are Doubles here, but SaveMasterRev sends them as Decimal
        ''' parameters.
        ''' </summary>
        Public returnamount As Double = 0
        Public cratio As Double = 0
        Public strcurrency As String = String.Empty
    End Class
#End Region

    '*****************************************************
    'Ò Class Name: GoodsReturnRevRelDetailTable Table Ó 
    '*****************************************************

#Region "GoodsReturnRevRelDetailTable"
    ''' <summary>
    ''' One returned line. SaveRevRelDetail takes the revision number from MasterRow and looks up
    ''' the receipt revision itself, so intRevTxnNo and GRNRevTxnNo here do not affect what is
    ''' stored. GrnNo must be a string, possibly empty, never Nothing.
    ''' </summary>
    Public Class GoodsReturnRevRelDetailTable
        Public intRevTxnNo As Integer
        Public intTxnNo As Integer
        Public GrnNo As String
        Public GRNRevTxnNo As Integer
        Public strItemCode As String
        Public strItemDesc As String
        Public strSuppItemCode As String
        Public ReceiveQty As Double
        Public ReceiveUOM As String
        Public LocCode As String
        Public SerialNo As String
        Public ReturnQty As Double
        Public ReturnUOM As String
        Public Reason As String
        Public dblReserveCol1 As Double
        Public dblReserveCol2 As Double
        Public strReserveCol3 As String = String.Empty
        Public strReserveCol4 As String = String.Empty
        Public strReserveCol5 As String = String.Empty
        Public IntCompanyID As Integer
        Public ItemType As String
        Public MoreDesc As String = String.Empty
    End Class
#End Region
End Class

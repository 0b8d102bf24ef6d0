''' <summary>
''' Keeps one stock transfer in memory, a master record with lists of source (before) and
''' destination (after) detail rows, and saves, confirms, voids and reads it through the DBsetting
''' connection. Callers set MasterInfo, add rows and call Save, which inside one BEGIN TRAN writes
''' the master, numbering it while TxnNo is still AUTONUMBER, then replaces every detail row.
''' ConfirmTransferTxn rereads those rows, posts the before rows through one OUT call, copies their
''' quantities onto matching after rows, posts an IN per after row and updates the master's status,
''' rolling back on any False. The Get methods open and close the connection.
''' </summary>
Public Class ClsStockTransfer

    ''' <summary>
    ''' Filters for SearchStock. The constructor starts every text field as an empty string, which
    ''' SearchStock reads as no filter because it only forwards a field whose trimmed text is not
    ''' blank. CompanyID starts at 1 and is always forwarded. Setting a text field to Nothing makes
    ''' SearchStock's Trim call throw, and that exception is not caught there.
    ''' </summary>
    Public Class SearchStockCriteria
        Public Location As String
        Public Item As String
        Public SerialNo As String
        Public CompanyID As Integer

        Public Sub New()
            Me.Location = String.Empty
            Me.Item = String.Empty
            Me.SerialNo = String.Empty
            Me.CompanyID = 1
        End Sub
    End Class
    ''' <summary>
    ''' Filters for GetStockTransferDetail. TxnNo and Status are appended to the WHERE clause only
    ''' when non-blank, and Status is compared with EnumDetail's Idx, not with a description. The
    ''' constructor blanks both, so a fresh instance lists every transfer of company 1 that joins to
    ''' a PickingStatus entry.
    ''' </summary>
    Public Class SearchStockTransferCriteria
        Public TxnNo As String
        Public Idx As Integer
        Public Status As String
        Public CompanyID As Integer
        Public Sub New()
            Me.TxnNo = String.Empty
            Me.Status = String.Empty
            Me.CompanyID = 1
        End Sub


    End Class
    ''' <summary>
    ''' Input to ConfirmTransferTxn and its three steps. TxnNo and CompanyID select the saved detail
    ''' rows and the master to update. UserID becomes the master's ModUser and the user of each IN
    ''' posting. OperationTask is written as the psTask field of every IN and is also placed in the
    ''' importqty row of the OUT.
    ''' </summary>
    Public Class ConfirmTransferInfo
        Public TxnNo As String
        Public CompanyID As Integer
        Public UserID As String
        Public OperationTask As String
    End Class
    ''' <summary>
    ''' Key for GetTransactionMaster and GetTransactionDetail, which filter on TxnNo and CompanyID.
    ''' </summary>
    Public Class GetTxnCriteria
        Public TxnNo As String
        Public Status As String
        Public CompanyID As Integer
    End Class
    ''' <summary>
    ''' Input to VoidTxn: the master matched by TxnNo and CompanyID gets the VOID status, and UserID
    ''' is written as its ModUser.
    ''' </summary>
    Public Class VoidInfo
        Public TxnNo As String
        Public CompanyID As Integer
        Public UserID As String
    End Class
    ''' <summary>
    ''' In-memory copy of one S_StockTransferMaster row, read by SaveMaster through MasterInfo.
    ''' Status and OperationTask hold text that SaveMaster turns into StatusCode and
    ''' OperationTaskCode by lookups, so the table stores codes rather than these strings.
    ''' </summary>
    Public Class StockTransferMaster

        ''' <summary>
        ''' AUTONUMBER marks a transfer not yet numbered. SaveMaster replaces it with the next
        ''' StockTransferMaster sequence value from Common.GetSeqByName, and SaveDetail refuses to
        ''' run while it is still present, so the master must be saved before the details.
        ''' </summary>
        Public TxnNo As String = "AUTONUMBER"
        Public CompanyID As Integer
        Public TxnDate As Date
        Public Status As String
        Public ModUser As String
        Public CreateUser As String
        Public OperationTask As String
        ''' <summary>
        ''' SaveMaster never writes this field: the update sets UpdateDate with GETDATE() on the
        ''' server, and the insert leaves the column out.
        ''' </summary>
        Public UpdateDate As Date
        Public ReserveCol1 As String
        Public ReserveCol2 As String
        Public ReserveCol3 As String
        Public ReserveCol4 As String
        Public ReserveCol5 As String
        Public ReserveCol6 As String
        Public ReserveCol7 As String
        Public ReserveCol8 As String
        ''' <summary>
        ''' ReserveCol9 and ReserveCol10 equal to 1899-12-30 are sent as NULL, so an insert stores
        ''' NULL and an update keeps the column's existing value through ISNULL.
        ''' </summary>
        Public ReserveCol9 As Date
        Public ReserveCol10 As Date
        ''' <summary>
        ''' The Double columns are always sent as values, never NULL, so an update overwrites the
        ''' stored numbers even when a field was left at 0.
        ''' </summary>
        Public ReserveCol11 As Double
        Public ReserveCol12 As Double
        Public ReserveCol13 As Double
        Public ReserveCol14 As Double
        Public ReserveCol15 As String

    End Class
    ''' <summary>
    ''' One source line of the transfer, written to S_StockTransferDetailBefore by SaveDetail. Its
    ''' own TxnNo field is not used for saving: SaveDetail takes the number from the master, so
    ''' every row follows the master's assigned TxnNo.
    ''' </summary>
    Public Class StockTransferDetailsBefore

        Public TxnNo As String
        Public SerialNo As String
        Public LocationCode As String
        Public ItemCode As String
        Public UOM As String
        ''' <summary>
        ''' AvailableQty, BalToTransfer and LockedQty are stored as given. SaveDetail does no checks
        ''' on them; IsSerialAvailableToTransfer is the separate check a caller can run.
        ''' </summary>
        Public AvailableQty As Double
        Public BalToTransfer As Double
        Public LockedQty As Double
        Public Remark As String
        Public OrderNo As String
        Public BatchNo As String
        Public LotNo As String
        Public Packing As String
        ''' <summary>
        ''' An ExpiryDate or ProduceDate equal to 1899-12-30 is stored as NULL; any other date is
        ''' stored as given.
        ''' </summary>
        Public ExpiryDate As Date
        Public ProduceDate As Date
        Public CompanyID As Integer

    End Class
    ''' <summary>
    ''' One destination line, written to S_StockTransferDetailAfter by SaveDetail with the master's
    ''' TxnNo. During confirmation its TransferQty is overwritten by that of the before row with the
    ''' same SerialNo, and each saved row becomes one IN posting.
    ''' </summary>
    Public Class StockTransferDetailsAfter

        Public TxnNo As String
        Public SerialNo As String
        Public OriLocationCode As String
        Public ItemCode As String
        ''' <summary>
        ''' The IN posting made on confirmation does not read LocationCode from the saved row; its
        ''' field values, location included, come from the serial lookup in
        ''' UpdateStockTransferINOnly.
        ''' </summary>
        Public LocationCode As String
        Public TransferQty As Double
        Public BatchNo As String
        Public LotNo As String
        Public Packing As String
        Public UOM As String
        Public ExpiryDate As Date
        Public ProduceDate As Date
        Public CompanyID As Integer
        ''' <summary>
        ''' GetNewSerial is stored as bit 1 or 0; OldSerialNo and Reason are stored alongside it as
        ''' given.
        ''' </summary>
        Public GetNewSerial As Boolean
        Public OldSerialNo As String
        Public Reason As String

    End Class

    ''' <summary>
    ''' The connection holder every instance method uses. Methods that also take a dbset argument
    ''' are called from Save, ConfirmTransferTxn and VoidTxn with this same object, so lookups made
    ''' through DBSetng and commands made through dbset share one connection and one transaction.
    ''' </summary>
    Private DBSetng As DBsetting
    Public Property DBSetting() As DBsetting
        Get
            Return DBSetng
        End Get
        Set(ByVal value As DBsetting)
            DBSetng = value
        End Set
    End Property
    ''' <summary>
    ''' Filled only through AddBeforeRow and AddAfterRow, so each list holds one row type, which
    ''' SaveDetail's typed For Each loops rely on. Both lists live as long as the instance and are
    ''' emptied only by the Clear methods.
    ''' </summary>
    Private BeforeDetailCollection As ArrayList
    Private AfterDetailCollection As ArrayList

    ''' <summary>
    ''' Nothing until MasterInfo is set. SaveMaster and SaveDetail read it without a null check, so
    ''' calling Save first throws a NullReferenceException, which Save does not catch.
    ''' </summary>
    Private _StockTransferMaster As StockTransferMaster

    ''' <summary>
    ''' Takes the DBsetting by reference but only stores it; the connection is not opened here.
    ''' </summary>
    Public Sub New(ByRef dbSet As DBsetting)
        DBSetng = dbSet
        Me.BeforeDetailCollection = New ArrayList
        Me.AfterDetailCollection = New ArrayList
    End Sub
    ''' <summary>
    ''' SaveDetail replaces the saved rows with exactly the rows in these lists, so clearing before
    ''' loading a transfer again keeps old rows from being written a second time.
    ''' </summary>
    Public Sub ClearBeforeDetail()
        Me.BeforeDetailCollection.Clear()
    End Sub
    Public Sub ClearAfterDetail()
        Me.AfterDetailCollection.Clear()
    End Sub

    Public Sub AddBeforeRow(ByVal Row As StockTransferDetailsBefore)
        Me.BeforeDetailCollection.Add(Row)
    End Sub
    Public Sub AddAfterRow(ByVal Row As StockTransferDetailsAfter)
        Me.AfterDetailCollection.Add(Row)
    End Sub

    ''' <summary>
    ''' Shared check whether the given serial number still has at least TransferQty. It returns True
    ''' only when the query below yields a row; an unknown serial or a balance below TransferQty
    ''' gives False, and a SqlException shows a message box and also gives False. Pass
    ''' OpenConnection False when the caller already holds dbset's connection open, for example
    ''' inside a transaction, so it is neither opened nor closed here.
    ''' </summary>
    Public Shared Function IsSerialAvailableToTransfer(ByVal SerialNo As String, ByVal TransferQty As Double, ByRef dbset As DBsetting, Optional ByVal OpenConnection As Boolean = True) As Boolean
        IsSerialAvailableToTransfer = True
        Try
            If OpenConnection = True Then
                dbset.OpenDB()
            End If
            Dim cmd As New SqlClient.SqlCommand
            Dim dr As SqlClient.SqlDataReader

            cmd.CommandType = CommandType.Text
            cmd.Connection = dbset.DBConnection
            ' Balance per serial: IN groups with a positive net contribute their positive ledger
            ' quantities, while OUT, SerialReg and SerialReg2 groups with a negative net
            ' contribute their positive ledger quantities negated. When SerialLocked has a
            ' positive LockedQty for the same company, location, serial, UOM and item, that
            ' LockedQty is summed in place of the supply. Example: a serial found only in IN, with
            ' entries 6 and 4 and no lock, has Balance 10, so TransferQty 8 returns a row and 12
            ' returns none.
            cmd.CommandText = "SELECT TOP 1 IDX FROM (select case SerialInfo.SerialNo when '' then 'Fake' else SerialInfo.SerialNo end as SerialNo" & _
                                ", SUM(case when ISNULL(LQ.LockedQty,0) > 0 THEN LQ.LockedQty else SerialInfo.Supply End) As Balance,SerialInfo.Idx" & _
                                " from " & _
                                " (SELECT LocationCode,SerialNo,ItemCode,UOM,SUM(Case  When TxnLedgerqty > 0 then TxnLedgerQty else 0 end) as Supply,CompanyID,0 AS IDX" & _
                                " FROM [IN] WITH (NOLOCK)" & _
                                " Group By CompanyID,itemcode,uom,locationcode,serialno" & _
                                " Having SUM(txnLedgerqty) > 0" & _
                                " UNION ALL" & _
                                " SELECT LocationCode,SerialNo,ItemCode,UOM,SUM(Case When TxnLedgerQty > 0 then -TxnLedgerQty else 0 end) as Supply,CompanyID,0 AS IDX" & _
                                " FROM [OUT] WITH (NOLOCK)" & _
                                " Group By CompanyID,itemcode,uom,locationcode,serialno" & _
                                " Having SUM(TxnLedgerQty) < 0" & _
                                " UNION ALL" & _
                                " SELECT LocationCode,SerialNo,ItemCode,UOM,SUM(Case When TxnLedgerQty >0 then -TxnLedgerQty else 0 end) as Supply,CompanyID,0 AS IDX" & _
                                " FROM SerialReg WITH (NOLOCK)" & _
                                " Group By CompanyID,itemcode,uom,locationcode,serialno" & _
                                " Having SUM(TxnLedgerQty) < 0" & _
                                " UNION ALL" & _
                                " SELECT LocationCode,SerialNo,ItemCode,UOM,SUM(Case When TxnLedgerQty >0 then -TxnLedgerQty else 0 end) as Supply,CompanyID,0 AS IDX" & _
                                " FROM SerialReg2 WITH (NOLOCK)" & _
                                " Group By CompanyID,itemcode,uom,locationcode,serialno" & _
                                " Having SUM(TxnLedgerQty) < 0" & _
                                " ) As SerialInfo" & _
                                " left join " & _
                                " (SELECT LocationCode,SerialNo,ItemCode,UOM,LockedQty,CompanyID,IDX" & _
                                " FROM SerialLocked WITH (NOLOCK)" & _
                                " ) as LQ on SerialInfo.CompanyID = LQ.CompanyID and SerialInfo.LocationCode =LQ.LocationCode and SerialInfo.SerialNo = LQ.SerialNo" & _
                                " and SerialInfo.UOM = LQ.UOM and SerialInfo.ItemCode = LQ.ItemCode" & _
                                " Where SerialInfo.SerialNo = '" & oPS(SerialNo) & "'" & _
                                " Group By SerialInfo.Idx,SerialInfo.SerialNo,LQ.LockedQty) V Where Balance >= " & TransferQty & vbCrLf
            dr = cmd.ExecuteReader
            ' The result depends on HasRows alone: any row means some group reached TransferQty.
            dr.Read()

            If dr.HasRows Then
                dr.Close()
                Return True
            Else
                dr.Close()
                Return False
            End If

        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
            IsSerialAvailableToTransfer = False
        Finally
            ' Closes only what this call opened, so a caller's connection passed with
            ' OpenConnection False stays open.
            If OpenConnection = True Then
                dbset.CloseDB()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Runs one scalar query on dbset's already open connection. It returns the first column of the
    ''' first row, Nothing when the query returns no row, DBNull when that value is NULL, and
    ''' Nothing after showing a message box when SQL Server raises an error.
    ''' </summary>
    Function ExecuteScalar(ByRef dbset As DBsetting, ByVal sqlstring As String) As Object
        ExecuteScalar = Nothing

        Dim sqlcmd As SqlClient.SqlCommand

        Try
            sqlcmd = New SqlClient.SqlCommand
            sqlcmd.Connection = dbset.DBConnection
            sqlcmd.CommandText = sqlstring
            ExecuteScalar = sqlcmd.ExecuteScalar

        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Writes the master held in MasterInfo on dbset's open connection, inserting when no row with
    ''' its TxnNo and CompanyID exists and updating otherwise. Returns False when the command
    ''' changes no row or a SqlException occurs, and Save then rolls back; any other exception
    ''' propagates.
    ''' </summary>
    Public Function SaveMaster(ByRef dbset As DBsetting) As Boolean
        SaveMaster = True
        Dim sqlcmd As SqlClient.SqlCommand
        Dim sqlstring As System.Text.StringBuilder
        Dim UpdResult As Integer
        Dim obj As Object
        Dim objStatuscode As Object
        Try
            sqlstring = New System.Text.StringBuilder
            sqlcmd = New SqlClient.SqlCommand
            Dim objSeq As Object
            ' The assigned number is kept in MasterInfo for SaveDetail and the caller, even if the
            ' save is later rolled back.
            If _StockTransferMaster.TxnNo = "AUTONUMBER" Then
                _StockTransferMaster.TxnNo = Common.GetSeqByName(dbset.DBConnection, "StockTransferMaster", _StockTransferMaster.CompanyID, Nothing)
            End If
            sqlcmd.Connection = dbset.DBConnection
            ' A count of 0 selects the INSERT branch; any other count selects the UPDATE branch.
            sqlcmd.CommandText = "SELECT COUNT(*) FROM S_StockTransferMaster dt WITH (NOLOCK) WHERE dt.TxnNo = '" & oPS(_StockTransferMaster.TxnNo) & "' AND dt.CompanyID = " & _StockTransferMaster.CompanyID & ""
            obj = sqlcmd.ExecuteScalar
            If CInt(obj) = 0 Then
                ' Every parameter starts as DBNull, so a column whose value is not assigned below,
                ' or whose lookup returns NULL, is stored as NULL.
                sqlcmd.Parameters.Add("@TxnNo", SqlDbType.NVarChar).Value = DBNull.Value
                sqlcmd.Parameters.Add("@CompanyID", SqlDbType.Int).Value = DBNull.Value
                sqlcmd.Parameters.Add("@TxnDate", SqlDbType.DateTime).Value = DBNull.Value
                sqlcmd.Parameters.Add("@StatusCode", SqlDbType.Int).Value = DBNull.Value
                sqlcmd.Parameters.Add("@OperationTaskCode", SqlDbType.Int).Value = DBNull.Value
                sqlcmd.Parameters.Add("@CreateUser", SqlDbType.NVarChar).Value = DBNull.Value
                sqlcmd.Parameters.Add("@ReserveCol1", SqlDbType.NVarChar).Value = DBNull.Value
                sqlcmd.Parameters.Add("@ReserveCol2", SqlDbType.NVarChar).Value = DBNull.Value
                sqlcmd.Parameters.Add("@ReserveCol3", SqlDbType.NVarChar).Value = DBNull.Value
                sqlcmd.Parameters.Add("@ReserveCol4", SqlDbType.NVarChar).Value = DBNull.Value
                sqlcmd.Parameters.Add("@ReserveCol5", SqlDbType.NVarChar).Value = DBNull.Value
                sqlcmd.Parameters.Add("@ReserveCol6", SqlDbType.NVarChar).Value = DBNull.Value
                sqlcmd.Parameters.Add("@ReserveCol7", SqlDbType.NVarChar).Value = DBNull.Value
                sqlcmd.Parameters.Add("@ReserveCol8", SqlDbType.NVarChar).Value = DBNull.Value
                sqlcmd.Parameters.Add("@ReserveCol9", SqlDbType.DateTime).Value = DBNull.Value
                sqlcmd.Parameters.Add("@ReserveCol10", SqlDbType.DateTime).Value = DBNull.Value
                sqlcmd.Parameters.Add("@ReserveCol11", SqlDbType.Float).Value = DBNull.Value
                sqlcmd.Parameters.Add("@ReserveCol12", SqlDbType.Float).Value = DBNull.Value
                sqlcmd.Parameters.Add("@ReserveCol13", SqlDbType.Float).Value = DBNull.Value
                sqlcmd.Parameters.Add("@ReserveCol14", SqlDbType.Float).Value = DBNull.Value
                sqlcmd.Parameters.Add("@ReserveCol15", SqlDbType.NVarChar).Value = DBNull.Value

                sqlstring.Append("INSERT INTO S_StockTransferMaster(TxnNo,CompanyID,TxnDate,StatusCode,OperationTaskCode,CreateUser," & vbCrLf)
                sqlstring.Append("ReserveCol1,ReserveCol2,ReserveCol3,ReserveCol4,ReserveCol5,ReserveCol6,ReserveCol7,ReserveCol8," & vbCrLf)
                sqlstring.Append("ReserveCol9,ReserveCol10,ReserveCol11,ReserveCol12,ReserveCol13,ReserveCol14,ReserveCol15)" & vbCrLf)
                sqlstring.Append("VALUES(@TxnNo,@CompanyID,@TxnDate,@StatusCode,@OperationTaskCode,@CreateUser," & vbCrLf)
                sqlstring.Append("@ReserveCol1,@ReserveCol2,@ReserveCol3,@ReserveCol4,@ReserveCol5,@ReserveCol6,@ReserveCol7,@ReserveCol8," & vbCrLf)
                sqlstring.Append("@ReserveCol9,@ReserveCol10,@ReserveCol11,@ReserveCol12,@ReserveCol13,@ReserveCol14,@ReserveCol15)" & vbCrLf)

                ' Maps the OperationTask text to a TaskPriority Idx for this company. A NULL Idx
                ' leaves the parameter DBNull, but when no row matches, ExecuteScalar returns
                ' Nothing, which passes the IsDBNull test and CInt turns into 0, so
                ' OperationTaskCode becomes 0.
                objSeq = Me.ExecuteScalar(DBSetng, "SELECT Idx FROM TaskPriority WITH (NOLOCK) WHERE Code = '" & oPS(_StockTransferMaster.OperationTask) & "' AND CompanyID = " & _StockTransferMaster.CompanyID & "")
                If Not Convert.IsDBNull(objSeq) Then
                    sqlcmd.Parameters("@OperationTaskCode").Value = CInt(objSeq)
                End If
                ' Same mapping for Status against the PickingStatus enum. This lookup has no
                ' CompanyID filter, and no matching row likewise yields 0.
                objStatuscode = Me.ExecuteScalar(DBSetng, "SELECT Idx FROM EnumDetail WITH (NOLOCK) WHERE Type = '" & oPS(_StockTransferMaster.Status) & "' AND EnumName='PickingStatus" & "'")
                If Not Convert.IsDBNull(objStatuscode) Then
                    sqlcmd.Parameters("@StatusCode").Value = CInt(objStatuscode)
                End If
                sqlcmd.Parameters("@TxnNo").Value = _StockTransferMaster.TxnNo
                sqlcmd.Parameters("@CompanyID").Value = _StockTransferMaster.CompanyID
                sqlcmd.Parameters("@TxnDate").Value = _StockTransferMaster.TxnDate
                sqlcmd.Parameters("@CreateUser").Value = _StockTransferMaster.CreateUser
                sqlcmd.Parameters("@ReserveCol1").Value = _StockTransferMaster.ReserveCol1
                sqlcmd.Parameters("@ReserveCol2").Value = _StockTransferMaster.ReserveCol2
                sqlcmd.Parameters("@ReserveCol3").Value = _StockTransferMaster.ReserveCol3
                sqlcmd.Parameters("@ReserveCol4").Value = _StockTransferMaster.ReserveCol4
                sqlcmd.Parameters("@ReserveCol5").Value = _StockTransferMaster.ReserveCol5
                sqlcmd.Parameters("@ReserveCol6").Value = _StockTransferMaster.ReserveCol6
                sqlcmd.Parameters("@ReserveCol7").Value = _StockTransferMaster.ReserveCol7
                sqlcmd.Parameters("@ReserveCol8").Value = _StockTransferMaster.ReserveCol8
                If _StockTransferMaster.ReserveCol9 = CDate("1899-12-30") Then
                    sqlcmd.Parameters("@ReserveCol9").Value = DBNull.Value
                Else
                    sqlcmd.Parameters("@ReserveCol9").Value = _StockTransferMaster.ReserveCol9
                End If
                If _StockTransferMaster.ReserveCol10 = CDate("1899-12-30") Then
                    sqlcmd.Parameters("@ReserveCol10").Value = DBNull.Value
                Else
                    sqlcmd.Parameters("@ReserveCol10").Value = _StockTransferMaster.ReserveCol10
                End If
                sqlcmd.Parameters("@ReserveCol11").Value = _StockTransferMaster.ReserveCol11
                sqlcmd.Parameters("@ReserveCol12").Value = _StockTransferMaster.ReserveCol12
                sqlcmd.Parameters("@ReserveCol13").Value = _StockTransferMaster.ReserveCol13
                sqlcmd.Parameters("@ReserveCol14").Value = _StockTransferMaster.ReserveCol14
                sqlcmd.Parameters("@ReserveCol15").Value = _StockTransferMaster.ReserveCol15
            Else
                ' The update branch declares no TxnNo, CompanyID, TxnDate or CreateUser
                ' parameters, so those columns keep their stored values; the row is found by the
                ' literal WHERE clause built below.
                sqlcmd.Parameters.Add("@ModUser", SqlDbType.NVarChar).Value = DBNull.Value
                sqlcmd.Parameters.Add("@StatusCode", SqlDbType.Int).Value = DBNull.Value
                sqlcmd.Parameters.Add("@OperationTaskCode", SqlDbType.Int).Value = DBNull.Value
                sqlcmd.Parameters.Add("@ReserveCol1", SqlDbType.NVarChar).Value = DBNull.Value
                sqlcmd.Parameters.Add("@ReserveCol2", SqlDbType.NVarChar).Value = DBNull.Value
                sqlcmd.Parameters.Add("@ReserveCol3", SqlDbType.NVarChar).Value = DBNull.Value
                sqlcmd.Parameters.Add("@ReserveCol4", SqlDbType.NVarChar).Value = DBNull.Value
                sqlcmd.Parameters.Add("@ReserveCol5", SqlDbType.NVarChar).Value = DBNull.Value
                sqlcmd.Parameters.Add("@ReserveCol6", SqlDbType.NVarChar).Value = DBNull.Value
                sqlcmd.Parameters.Add("@ReserveCol7", SqlDbType.NVarChar).Value = DBNull.Value
                sqlcmd.Parameters.Add("@ReserveCol8", SqlDbType.NVarChar).Value = DBNull.Value
                sqlcmd.Parameters.Add("@ReserveCol9", SqlDbType.DateTime).Value = DBNull.Value
                sqlcmd.Parameters.Add("@ReserveCol10", SqlDbType.DateTime).Value = DBNull.Value
                sqlcmd.Parameters.Add("@ReserveCol11", SqlDbType.Float).Value = DBNull.Value
                sqlcmd.Parameters.Add("@ReserveCol12", SqlDbType.Float).Value = DBNull.Value
                sqlcmd.Parameters.Add("@ReserveCol13", SqlDbType.Float).Value = DBNull.Value
                sqlcmd.Parameters.Add("@ReserveCol14", SqlDbType.Float).Value = DBNull.Value
                sqlcmd.Parameters.Add("@ReserveCol15", SqlDbType.NVarChar).Value = DBNull.Value

                ' StatusCode and OperationTaskCode are assigned directly, so a lookup that yields
                ' DBNull clears them, while each ReserveCol uses ISNULL so a DBNull parameter
                ' keeps the stored value. Example: with ReserveCol9 at 1899-12-30 the stored
                ' ReserveCol9 stays unchanged.
                sqlstring.Append("UPDATE S_StockTransferMaster" & vbCrLf & _
                                 "SET UpdateDate = GETDATE()," & vbCrLf & _
                                 "StatusCode = @StatusCode," & vbCrLf)
                sqlstring.Append("OperationTaskCode = @OperationTaskCode," & vbCrLf & _
                                 "ModUser=@ModUser," & vbCrLf)
                sqlstring.Append("ReserveCol1=ISNULL(@ReserveCol1,ReserveCol1)," & vbCrLf & _
                                 "ReserveCol2=ISNULL(@ReserveCol2,ReserveCol2)," & vbCrLf & _
                                 "ReserveCol3=ISNULL(@ReserveCol3,ReserveCol3)," & vbCrLf & _
                                 "ReserveCol4=ISNULL(@ReserveCol4,ReserveCol4)," & vbCrLf)
                sqlstring.Append("ReserveCol5=ISNULL(@ReserveCol5,ReserveCol5)," & vbCrLf & _
                                 "ReserveCol6=ISNULL(@ReserveCol6,ReserveCol6)," & vbCrLf & _
                                 "ReserveCol7=ISNULL(@ReserveCol7,ReserveCol7)," & vbCrLf & _
                                 "ReserveCol8=ISNULL(@ReserveCol8,ReserveCol8)," & vbCrLf)
                sqlstring.Append("ReserveCol9=ISNULL(@ReserveCol9,ReserveCol9)," & vbCrLf & _
                                 "ReserveCol10=ISNULL(@ReserveCol10,ReserveCol10)," & vbCrLf & _
                                 "ReserveCol11=ISNULL(@ReserveCol11,ReserveCol11)," & vbCrLf & _
                                 "ReserveCol12=ISNULL(@ReserveCol12,ReserveCol12)," & vbCrLf)
                sqlstring.Append("ReserveCol13=ISNULL(@ReserveCol13,ReserveCol13)," & vbCrLf & _
                                 "ReserveCol14=ISNULL(@ReserveCol14,ReserveCol14)," & vbCrLf & _
                                 "ReserveCol15=ISNULL(@ReserveCol15,ReserveCol15)" & vbCrLf)
                sqlstring.Append("WHERE TxnNo='" & oPS(_StockTransferMaster.TxnNo) & "'" & _
                                 " AND CompanyID=" & _StockTransferMaster.CompanyID & vbCrLf)
                objSeq = Me.ExecuteScalar(DBSetng, "SELECT Idx FROM TaskPriority WITH (NOLOCK) WHERE Code = '" & oPS(_StockTransferMaster.OperationTask) & "' AND CompanyID = " & _StockTransferMaster.CompanyID & "")
                If Not Convert.IsDBNull(objSeq) Then
                    sqlcmd.Parameters("@OperationTaskCode").Value = CInt(objSeq)
                End If
                objStatuscode = Me.ExecuteScalar(DBSetng, "SELECT Idx FROM EnumDetail WITH (NOLOCK) WHERE Type = '" & oPS(_StockTransferMaster.Status) & "' AND EnumName='PickingStatus" & "'")
                If Not Convert.IsDBNull(objStatuscode) Then
                    sqlcmd.Parameters("@StatusCode").Value = CInt(objStatuscode)
                End If
                sqlcmd.Parameters("@ModUser").Value = _StockTransferMaster.ModUser
                sqlcmd.Parameters("@ReserveCol1").Value = _StockTransferMaster.ReserveCol1
                sqlcmd.Parameters("@ReserveCol2").Value = _StockTransferMaster.ReserveCol2
                sqlcmd.Parameters("@ReserveCol3").Value = _StockTransferMaster.ReserveCol3
                sqlcmd.Parameters("@ReserveCol4").Value = _StockTransferMaster.ReserveCol4
                sqlcmd.Parameters("@ReserveCol5").Value = _StockTransferMaster.ReserveCol5
                sqlcmd.Parameters("@ReserveCol6").Value = _StockTransferMaster.ReserveCol6
                sqlcmd.Parameters("@ReserveCol7").Value = _StockTransferMaster.ReserveCol7
                sqlcmd.Parameters("@ReserveCol8").Value = _StockTransferMaster.ReserveCol8
                If _StockTransferMaster.ReserveCol9 = CDate("1899-12-30") Then
                    sqlcmd.Parameters("@ReserveCol9").Value = DBNull.Value
                Else
                    sqlcmd.Parameters("@ReserveCol9").Value = _StockTransferMaster.ReserveCol9
                End If
                If _StockTransferMaster.ReserveCol10 = CDate("1899-12-30") Then
                    sqlcmd.Parameters("@ReserveCol10").Value = DBNull.Value
                Else
                    sqlcmd.Parameters("@ReserveCol10").Value = _StockTransferMaster.ReserveCol10
                End If
                sqlcmd.Parameters("@ReserveCol11").Value = _StockTransferMaster.ReserveCol11
                sqlcmd.Parameters("@ReserveCol12").Value = _StockTransferMaster.ReserveCol12
                sqlcmd.Parameters("@ReserveCol13").Value = _StockTransferMaster.ReserveCol13
                sqlcmd.Parameters("@ReserveCol14").Value = _StockTransferMaster.ReserveCol14
                sqlcmd.Parameters("@ReserveCol15").Value = _StockTransferMaster.ReserveCol15
            End If
            sqlcmd.Connection = dbset.DBConnection
            sqlcmd.CommandText = sqlstring.ToString
            ' ExecuteNonQuery gives the number of rows inserted or updated; 0 means nothing was
            ' written, and SaveMaster reports False.
            UpdResult = sqlcmd.ExecuteNonQuery
            If UpdResult <= 0 Then
                SaveMaster = False
                Exit Function
            End If
            SaveMaster = True
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
            SaveMaster = False
        End Try
    End Function
    ''' <summary>
    ''' Replaces all detail rows of the master's TxnNo and CompanyID with the two in-memory lists,
    ''' on dbset's open connection. It must run after SaveMaster in the same transaction: the
    ''' deletes run before any insert, so a False return after them leaves the details removed
    ''' unless the caller rolls back, as Save does.
    ''' </summary>
    Public Function SaveDetail(ByRef dbset As DBsetting) As Boolean
        SaveDetail = True
        Dim sqlcmd As SqlClient.SqlCommand
        Dim bf As StockTransferDetailsBefore
        Dim af As StockTransferDetailsAfter
        Dim sqlstring As System.Text.StringBuilder
        Dim UpdResult As Integer
        Try
            sqlstring = New System.Text.StringBuilder
            sqlcmd = New SqlClient.SqlCommand
            ' Without a real number the rows would be keyed on the marker text, so details can
            ' only be saved once SaveMaster has numbered the master.
            If _StockTransferMaster.TxnNo = "AUTONUMBER" Then
                SaveDetail = False
                Exit Function
            End If
            ' A transfer needs at least one row in each list; with either list empty nothing is
            ' deleted or inserted and False is returned.
            If BeforeDetailCollection.Count = 0 OrElse AfterDetailCollection.Count = 0 Then
                SaveDetail = False
                Exit Function
            End If
            sqlcmd.Connection = dbset.DBConnection
            ' Deleting first turns a resave into a full replacement: rows removed from the lists
            ' disappear from the table, and rows still in the lists are inserted again rather than
            ' updated.
            sqlcmd.CommandText = "DELETE FROM S_StockTransferDetailBefore WHERE TxnNo='" & oPS(_StockTransferMaster.TxnNo) & "' AND CompanyID = " & _StockTransferMaster.CompanyID & ""
            sqlcmd.ExecuteNonQuery()

            sqlcmd.Connection = dbset.DBConnection
            sqlcmd.CommandText = "DELETE FROM S_StockTransferDetailAfter WHERE TxnNo='" & oPS(_StockTransferMaster.TxnNo) & "' AND CompanyID = " & _StockTransferMaster.CompanyID & ""
            sqlcmd.ExecuteNonQuery()

            sqlcmd.Parameters.Add("@TxnNo", SqlDbType.Int).Value = DBNull.Value
            sqlcmd.Parameters.Add("@LocationCode", SqlDbType.NVarChar).Value = DBNull.Value
            sqlcmd.Parameters.Add("@SerialNo", SqlDbType.NVarChar).Value = DBNull.Value
            sqlcmd.Parameters.Add("@ItemCode", SqlDbType.NVarChar).Value = DBNull.Value
            sqlcmd.Parameters.Add("@AvailableQty", SqlDbType.Float).Value = DBNull.Value
            sqlcmd.Parameters.Add("@LockedQty", SqlDbType.Float).Value = DBNull.Value
            sqlcmd.Parameters.Add("@BalToTransfer", SqlDbType.Float).Value = DBNull.Value
            sqlcmd.Parameters.Add("@UOM", SqlDbType.NVarChar).Value = DBNull.Value
            sqlcmd.Parameters.Add("@BatchNo", SqlDbType.NVarChar).Value = DBNull.Value
            sqlcmd.Parameters.Add("@OrderNo", SqlDbType.NVarChar).Value = DBNull.Value
            sqlcmd.Parameters.Add("@LotNo", SqlDbType.NVarChar).Value = DBNull.Value
            sqlcmd.Parameters.Add("@Packing", SqlDbType.NVarChar).Value = DBNull.Value
            sqlcmd.Parameters.Add("@ExpiryDate", SqlDbType.DateTime).Value = DBNull.Value
            sqlcmd.Parameters.Add("@ProduceDate", SqlDbType.DateTime).Value = DBNull.Value
            sqlcmd.Parameters.Add("@CompanyID", SqlDbType.Int).Value = DBNull.Value
            ' Each row is inserted with its own CompanyID but the master's TxnNo. Any insert
            ' affecting other than one row stops the loop with False, leaving earlier rows
            ' inserted for the caller to roll back.
            For Each bf In BeforeDetailCollection
                sqlcmd.CommandText = "INSERT INTO S_StockTransferDetailBefore" & _
                                        "(TxnNo,LocationCode,SerialNo,ItemCode,AvailableQty,LockedQty,BalToTransfer,UOM," & vbCrLf & _
                                        "BatchNo,OrderNo,LotNo,Packing,ExpiryDate,ProduceDate," & vbCrLf & _
                                        "CompanyID" & vbCrLf & _
                                        ")VALUES(" & vbCrLf & _
                                        "@TxnNo,@LocationCode,@SerialNo,@ItemCode,@AvailableQty,@LockedQty,@BalToTransfer,@UOM," & vbCrLf & _
                                        "@BatchNo,@OrderNo,@LotNo,@Packing,@ExpiryDate,@ProduceDate," & vbCrLf & _
                                        "@CompanyID" & vbCrLf & _
                                        ")"
                sqlcmd.Parameters("@TxnNo").Value = _StockTransferMaster.TxnNo
                sqlcmd.Parameters("@LocationCode").Value = bf.LocationCode
                sqlcmd.Parameters("@SerialNo").Value = bf.SerialNo
                sqlcmd.Parameters("@ItemCode").Value = bf.ItemCode
                sqlcmd.Parameters("@AvailableQty").Value = bf.AvailableQty
                sqlcmd.Parameters("@LockedQty").Value = bf.LockedQty
                sqlcmd.Parameters("@UOM").Value = bf.UOM
                sqlcmd.Parameters("@BatchNo").Value = bf.BatchNo
                sqlcmd.Parameters("@OrderNo").Value = bf.OrderNo
                sqlcmd.Parameters("@LotNo").Value = bf.LotNo
                sqlcmd.Parameters("@Packing").Value = bf.Packing
                If bf.ExpiryDate = CDate("1899-12-30") Then
                    sqlcmd.Parameters("@ExpiryDate").Value = DBNull.Value
                Else
                    sqlcmd.Parameters("@ExpiryDate").Value = bf.ExpiryDate
                End If
                If bf.ProduceDate = CDate("1899-12-30") Then
                    sqlcmd.Parameters("@ProduceDate").Value = DBNull.Value
                Else
                    sqlcmd.Parameters("@ProduceDate").Value = bf.ProduceDate
                End If
                sqlcmd.Parameters("@CompanyID").Value = bf.CompanyID
                sqlcmd.Parameters("@BalToTransfer").Value = bf.BalToTransfer
                UpdResult = sqlcmd.ExecuteNonQuery
                If UpdResult <> 1 Then
                    SaveDetail = False
                    Return SaveDetail
                End If
            Next

            ' The after rows use a different column set, so the collection is emptied and rebuilt;
            ' parameters declared for the before insert, such as @AvailableQty, would otherwise
            ' stay attached to the command.
            sqlcmd.Parameters.Clear()

            sqlcmd.Parameters.Add("@TxnNo", SqlDbType.Int).Value = DBNull.Value
            sqlcmd.Parameters.Add("@LocationCode", SqlDbType.NVarChar).Value = DBNull.Value
            sqlcmd.Parameters.Add("@SerialNo", SqlDbType.NVarChar).Value = DBNull.Value
            sqlcmd.Parameters.Add("@ItemCode", SqlDbType.NVarChar).Value = DBNull.Value
            sqlcmd.Parameters.Add("@TransferQty", SqlDbType.Float).Value = DBNull.Value
            sqlcmd.Parameters.Add("@UOM", SqlDbType.NVarChar).Value = DBNull.Value
            sqlcmd.Parameters.Add("@BatchNo", SqlDbType.NVarChar).Value = DBNull.Value
            sqlcmd.Parameters.Add("@Packing", SqlDbType.NVarChar).Value = DBNull.Value
            sqlcmd.Parameters.Add("@LotNo", SqlDbType.NVarChar).Value = DBNull.Value
            sqlcmd.Parameters.Add("@Reason", SqlDbType.NVarChar).Value = DBNull.Value
            sqlcmd.Parameters.Add("@ExpiryDate", SqlDbType.DateTime).Value = DBNull.Value
            sqlcmd.Parameters.Add("@ProduceDate", SqlDbType.DateTime).Value = DBNull.Value
            sqlcmd.Parameters.Add("@CompanyID", SqlDbType.Int).Value = DBNull.Value
            sqlcmd.Parameters.Add("@GetNewSerial", SqlDbType.Bit).Value = DBNull.Value
            sqlcmd.Parameters.Add("@OldSerialNo", SqlDbType.NVarChar).Value = DBNull.Value

            sqlcmd.Parameters.Add("@OriLocationCode", SqlDbType.NVarChar).Value = DBNull.Value

            ' Same one-row-per-insert rule as the before loop, and these rows also take TxnNo from
            ' the master.
            For Each af In AfterDetailCollection
                sqlcmd.CommandText = "INSERT INTO S_StockTransferDetailAfter" & _
                                        "(TxnNo,SerialNo,LocationCode,OriLocationCode,ItemCode,TransferQty,BatchNo,Packing," & vbCrLf & _
                                        "LotNo,UOM,ExpiryDate,ProduceDate,CompanyID,GetNewSerial,OldSerialNo,Reason" & vbCrLf & _
                                        ")VALUES(" & vbCrLf & _
                                        "@TxnNo,@SerialNo,@LocationCode,@OriLocationCode,@ItemCode,@TransferQty,@BatchNo,@Packing," & vbCrLf & _
                                        "@LotNo,@UOM,@ExpiryDate,@ProduceDate,@CompanyID,@GetNewSerial,@OldSerialNo,@Reason" & vbCrLf & _
                                        ")"
                sqlcmd.Parameters("@TxnNo").Value = _StockTransferMaster.TxnNo
                sqlcmd.Parameters("@OriLocationCode").Value = af.OriLocationCode
                sqlcmd.Parameters("@LocationCode").Value = af.LocationCode
                sqlcmd.Parameters("@SerialNo").Value = af.SerialNo
                sqlcmd.Parameters("@TransferQty").Value = af.TransferQty
                sqlcmd.Parameters("@BatchNo").Value = af.BatchNo
                sqlcmd.Parameters("@LotNo").Value = af.LotNo
                sqlcmd.Parameters("@Packing").Value = af.Packing
                If af.ExpiryDate = CDate("1899-12-30") Then
                    sqlcmd.Parameters("@ExpiryDate").Value = DBNull.Value
                Else
                    sqlcmd.Parameters("@ExpiryDate").Value = af.ExpiryDate
                End If
                If af.ProduceDate = CDate("1899-12-30") Then
                    sqlcmd.Parameters("@ProduceDate").Value = DBNull.Value
                Else
                    sqlcmd.Parameters("@ProduceDate").Value = af.ProduceDate
                End If
                sqlcmd.Parameters("@CompanyID").Value = af.CompanyID
                If af.GetNewSerial = True Then
                    sqlcmd.Parameters("@GetNewSerial").Value = 1
                Else
                    sqlcmd.Parameters("@GetNewSerial").Value = 0
                End If
                sqlcmd.Parameters("@OldSerialNo").Value = af.OldSerialNo
                sqlcmd.Parameters("@ItemCode").Value = af.ItemCode
                sqlcmd.Parameters("@UOM").Value = af.UOM
                sqlcmd.Parameters("@Reason").Value = af.Reason
                UpdResult = sqlcmd.ExecuteNonQuery
                If UpdResult <> 1 Then
                    SaveDetail = False
                    Return SaveDetail
                End If
            Next
        Catch ex As SqlClient.SqlException
            SaveDetail = False
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Reads one master by TxnNo and CompanyID into a table named StockTransferMaster, opening and
    ''' closing DBSetng itself. Status comes back as the PickingStatus description, not the stored
    ''' code.
    ''' </summary>
    Public Function GetTransactionMaster(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim da As System.Data.SqlClient.SqlDataAdapter = Nothing
        GetTransactionMaster = Nothing
        Dim sqlstring As System.Text.StringBuilder = Nothing
        Try
            da = New SqlClient.SqlDataAdapter
            GetTransactionMaster = New DataSet
            sqlstring = New System.Text.StringBuilder
            Dim strSQL As String = String.Empty
            sqlstring.Append("SELECT " & vbCrLf & _
                             "dt.TxnNo,dt.CompanyID,dt.TxnDate,fnEnum.strDesc AS [Status]," & vbCrLf)
            sqlstring.Append("dt.CreateDate,dt.CreateUser,dt.UpdateDate,dt.ModUser,dt.ReserveCol1,dt.ReserveCol2,dt.ReserveCol3,dt.ReserveCol4," & vbCrLf & _
                             "dt.ReserveCol5,dt.ReserveCol6,dt.ReserveCol7,dt.ReserveCol8,dt.ReserveCol9,dt.ReserveCol10,dt.ReserveCol11," & vbCrLf & _
                             "dt.ReserveCol12,dt.ReserveCol13,dt.ReserveCol14,dt.ReserveCol15" & vbCrLf)
            sqlstring.Append("FROM S_StockTransferMaster dt WITH (NOLOCK)" & vbCrLf)
            ' The LEFT JOIN keeps the master row even when StatusCode is NULL or has no
            ' PickingStatus entry; Status is then NULL.
            sqlstring.Append("LEFT JOIN EnumDetail fnEnum WITH (NOLOCK) ON (fnEnum.Idx = dt.StatusCode AND fnEnum.EnumName='PickingStatus')" & vbCrLf)
            sqlstring.Append("LEFT JOIN TaskPriority taskPrior WITH (NOLOCK) ON (taskPrior.Idx = dt.OperationTaskCode)" & vbCrLf)
            sqlstring.Append("WHERE dt.TxnNo = '" & oPS(TxnCriteria.TxnNo) & "' AND dt.CompanyID = " & TxnCriteria.CompanyID & vbCrLf)
            DBSetng.OpenDB()
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = DBSetng.DBConnection
            da.SelectCommand.CommandText = sqlstring.ToString
            da.Fill(GetTransactionMaster, "StockTransferMaster")

            da.Dispose()
            DBSetng.CloseDB()
            sqlstring = Nothing
        Catch ex As Exception
            da.Dispose()
            DBSetng.CloseDB()
            sqlstring = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reads both detail lists of one transfer into tables StockTransferDetailBefore and
    ''' StockTransferDetailAfter of one DataSet, opening and closing DBSetng itself. Unlike
    ''' GetTransactionMaster, any exception makes it return Nothing.
    ''' </summary>
    Public Function GetTransactionDetail(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim da As System.Data.SqlClient.SqlDataAdapter = Nothing
        GetTransactionDetail = Nothing
        Dim sqlstring As System.Text.StringBuilder = Nothing
        Try
            da = New SqlClient.SqlDataAdapter
            GetTransactionDetail = New DataSet
            sqlstring = New System.Text.StringBuilder
            Dim strSQL As String = String.Empty
            sqlstring.Append("SELECT st.LineCode,st.TxnNo,st.CompanyID,st.LocationCode,st.SerialNo," & vbCrLf)
            sqlstring.Append("st.ItemCode,st.AvailableQty,st.LockedQty,st.BalToTransfer,st.UOM,st.Remark,st.OrderNo," & vbCrLf)
            sqlstring.Append("st.BatchNo,st.LotNo,st.Packing,st.ExpiryDate,st.ProduceDate" & vbCrLf)
            sqlstring.Append("FROM S_StockTransferDetailBefore st WITH (NOLOCK)" & vbCrLf & _
                             "WHERE TxnNo='" & oPS(TxnCriteria.TxnNo) & "'")
            sqlstring.Append(" AND CompanyID = " & TxnCriteria.CompanyID & "")
            DBSetng.OpenDB()
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = DBSetng.DBConnection
            da.SelectCommand.CommandText = sqlstring.ToString
            da.Fill(GetTransactionDetail, "StockTransferDetailBefore")

            ' A fresh builder holds the second query; the adapter is reused with a new command,
            ' and the second Fill adds its table to the same DataSet.
            sqlstring = New System.Text.StringBuilder
            sqlstring.Append("SELECT st.LineCode,st.TxnNo,st.CompanyID,st.SerialNo,st.OriLocationCode,st.LocationCode," & vbCrLf)
            sqlstring.Append("st.ItemCode,st.UOM,st.TransferQty,st.BatchNo," & vbCrLf & _
                             "st.LotNo,st.Packing,st.ExpiryDate,st.ProduceDate" & vbCrLf & _
                             "FROM S_StockTransferDetailAfter st WITH (NOLOCK)" & vbCrLf & _
                             "WHERE TxnNo='" & oPS(TxnCriteria.TxnNo) & "'")
            sqlstring.Append(" AND CompanyID = " & TxnCriteria.CompanyID & "")
            DBSetng.OpenDB()
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = DBSetng.DBConnection
            da.SelectCommand.CommandText = sqlstring.ToString
            da.Fill(GetTransactionDetail, "StockTransferDetailAfter")

            da.Dispose()
            DBSetng.CloseDB()
            sqlstring = Nothing
        Catch ex As Exception
            GetTransactionDetail = Nothing
            da.Dispose()
            DBSetng.CloseDB()
            sqlstring = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Saves MasterInfo and both detail lists as one unit. It opens DBSetng, starts a transaction
    ''' with BEGIN TRAN on that connection and calls SaveMaster then SaveDetail, which run their
    ''' commands on the same connection and so inside the transaction. A False from either rolls
    ''' everything back and returns False; the connection is closed in every case.
    ''' </summary>
    Public Function Save() As Boolean
        Save = True
        Try
            Dim sqlcmd As New SqlClient.SqlCommand
            DBSetng.OpenDB()
            sqlcmd.Connection = DBSetng.DBConnection
            sqlcmd.CommandText = "BEGIN TRAN"
            sqlcmd.ExecuteNonQuery()

            If Me.SaveMaster(DBSetng) = False Then
                sqlcmd.CommandText = "ROLLBACK TRAN"
                sqlcmd.ExecuteNonQuery()
                Return False
            End If

            If Me.SaveDetail(DBSetng) = False Then
                sqlcmd.CommandText = "ROLLBACK TRAN"
                sqlcmd.ExecuteNonQuery()
                Return False
            End If

            sqlcmd.CommandText = "COMMIT TRAN"
            sqlcmd.ExecuteNonQuery()
        Catch ex As SqlClient.SqlException
            Return False
        Finally
            DBSetng.CloseDB()
        End Try
    End Function

    ''' <summary>
    ''' The master that Save writes. Setting it replaces only the reference; the detail lists are
    ''' kept, so when switching transfers assign the new master and clear both lists together.
    ''' </summary>
    Public Property MasterInfo() As StockTransferMaster
        Get
            Return Me._StockTransferMaster
        End Get
        Set(ByVal value As StockTransferMaster)
            Me._StockTransferMaster = value
        End Set
    End Property

    ''' <summary>
    ''' Sets the master's status to the PickingStatus entry of type VOID and stamps ModUser and
    ''' UpdateDate. It runs on DBSetng's connection, which VoidTxn has opened and put in a
    ''' transaction, and expects exactly one master to match.
    ''' </summary>
    Public Function UpdateStockTransferVoid(ByRef dbset As DBsetting, ByVal _VoidInfo As VoidInfo) As Boolean
        UpdateStockTransferVoid = True
        Try
            Dim cmd As SqlClient.SqlCommand = Nothing
            Dim UpdResult As Integer
            Dim sqlstring As System.Text.StringBuilder = Nothing
            sqlstring = New System.Text.StringBuilder
            ' If no PickingStatus entry has type VOID, the subquery yields NULL, which is what
            ' StatusCode receives.
            sqlstring.Append("UPDATE S_StockTransferMaster" & vbCrLf & _
                             "SET StatusCode = (SELECT fnEnum.Idx FROM EnumDetail fnEnum WITH (NOLOCK) WHERE fnEnum.EnumName='PickingStatus' AND fnEnum.Type = 'VOID')," & vbCrLf & _
                             "ModUser='" & oPS(_VoidInfo.UserID) & "'," & vbCrLf)
            sqlstring.Append("UpdateDate = GETDATE()" & vbCrLf)
            sqlstring.Append("WHERE TxnNo ='" & oPS(_VoidInfo.TxnNo) & "' AND CompanyID = " & _VoidInfo.CompanyID & vbCrLf)

            cmd = New SqlClient.SqlCommand
            cmd.Connection = DBSetng.DBConnection
            cmd.CommandText = sqlstring.ToString

            UpdResult = cmd.ExecuteNonQuery
            ' Zero rows, as for an unknown TxnNo, and more than one row both give False.
            If UpdResult.Equals(1) = False Then
                UpdateStockTransferVoid = False
                Exit Function
            End If
        Catch ex As SqlClient.SqlException
            UpdateStockTransferVoid = False
        End Try
    End Function

    ''' <summary>
    ''' Same shape as the void update, but it writes the fixed StatusCode 185 instead of looking one
    ''' up, and it is the last step of ConfirmTransferTxn.
    ''' </summary>
    Public Function UpdateStockTransferConfirm(ByRef dbset As DBsetting, ByVal _ConfirmInfo As ConfirmTransferInfo) As Boolean
        UpdateStockTransferConfirm = True
        Try
            Dim cmd As SqlClient.SqlCommand = Nothing
            Dim UpdResult As Integer
            Dim sqlstring As System.Text.StringBuilder = Nothing
            sqlstring = New System.Text.StringBuilder
            sqlstring.Append("UPDATE S_StockTransferMaster" & vbCrLf & _
                             "SET StatusCode = '185'," & vbCrLf & _
                             "ModUser='" & oPS(_ConfirmInfo.UserID) & "'," & vbCrLf)
            sqlstring.Append("UpdateDate = GETDATE()" & vbCrLf)
            sqlstring.Append("WHERE TxnNo ='" & oPS(_ConfirmInfo.TxnNo) & "' AND CompanyID = " & _ConfirmInfo.CompanyID & vbCrLf)

            cmd = New SqlClient.SqlCommand
            cmd.Connection = DBSetng.DBConnection
            cmd.CommandText = sqlstring.ToString

            UpdResult = cmd.ExecuteNonQuery
            If UpdResult.Equals(1) = False Then
                UpdateStockTransferConfirm = False
                Exit Function
            End If
        Catch ex As SqlClient.SqlException
            UpdateStockTransferConfirm = False
        End Try
    End Function
    ''' <summary>
    ''' Fills the Value column of each field row in the first table of AddInfoDataSet from the first
    ''' row of SerialNoDs' ScanSerialNo table, matching the row's Field text to a column name
    ''' without regard to case. Fields with no matching column keep their value. Nothing happens
    ''' when AddInfoDataSet has no tables or no rows; otherwise SerialNoDs must hold a ScanSerialNo
    ''' table, and any match needs at least one row in it.
    ''' </summary>
    Public Sub ReplaceAddInfoDataOnceSerialNoIsValid(ByRef AddInfoDataSet As DataSet, ByVal SerialNoDs As DataSet, ByVal OpenConnection As Boolean)
        'replace new value into the AddInfoDataSet
        If AddInfoDataSet.Tables.Count > 0 Then
            If AddInfoDataSet.Tables(0).Rows.Count > 0 Then
                Dim row As DataRow
                For Each row In AddInfoDataSet.Tables(0).Rows
                    Dim col As DataColumn
                    For Each col In SerialNoDs.Tables("ScanSerialNo").Columns
                        If row("Field").ToString.ToUpper = col.ColumnName.ToString.ToUpper Then
                            ' A non-blank location value is converted through
                            ' Common.GetTxnTaskCodeFromDesc, using this transfer's connection and
                            ' the logged-in company; when no code comes back the field is emptied
                            ' rather than keeping the description. Example: a Field of Location
                            ' and a column named LOCATION holding a description gets the returned
                            ' code, or an empty string.
                            If col.ColumnName.ToLower = "location" AndAlso SerialNoDs.Tables("ScanSerialNo").Rows(0).Item(col).ToString.Trim <> String.Empty Then 'special treatment for lookup search
                                Dim strCode As String = Common.GetTxnTaskCodeFromDesc(arrTxnTask, iEnumTaskPrior, SerialNoDs.Tables("ScanSerialNo").Rows(0).Item(col).ToString, OpenConnection)
                                If strCode.Trim <> String.Empty Then
                                    row("Value") = strCode
                                Else
                                    row("Value") = String.Empty
                                End If
                            Else
                                row("Value") = SerialNoDs.Tables("ScanSerialNo").Rows(0).Item(col).ToString
                            End If
                            ' Matching stops at the first column that fits, so only one value is
                            ' copied per field row.
                            Exit For
                        End If
                    Next

                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Posts one IN per row of S_StockTransferDetailAfter for the transfer, on dbset's open
    ''' connection. Each posting starts from the IN field template from Common.LookupINField, filled
    ''' with the serial's details, the transaction number as psRefno and the operation task as
    ''' psTask. It stops with False at the first posting whose intRet is negative; postings made for
    ''' earlier rows are not undone here, and ConfirmTransferTxn answers False with ROLLBACK.
    ''' </summary>
    Public Function UpdateStockTransferINOnly(ByRef dbset As DBsetting, ByRef _ConfirmInfo As ConfirmTransferInfo) As Boolean
        UpdateStockTransferINOnly = True
        Try
            Dim da As New SqlClient.SqlDataAdapter
            Dim cmd As New SqlClient.SqlCommand
            Dim IN_ As New clsIN

            Dim myDefaultDt As New DataTable("myDefaultNew")
            myDefaultDt.Columns.Add("Changeable")
            ' Loaded once and copied per row, so every posting starts from the same template.
            Dim myDefaultDs As DataSet = Common.LookupINField(dbset.DBConnection, iEnumTaskPrior, False, True, False)

            Dim IN_Dataset As New DataSet

            cmd.Connection = dbset.DBConnection
            da.SelectCommand = cmd
            'fill stock transfer after dt
            cmd.CommandText = "SELECT TxnNo,SerialNo,ItemCode,UOM,TransferQty,CompanyID FROM S_StockTransferDetailAfter" & vbCrLf & _
                              "WHERE TxnNo='" & oPS(_ConfirmInfo.TxnNo) & "' AND CompanyID = " & _ConfirmInfo.CompanyID & vbCrLf
            ' With no saved after rows the loop below is skipped and True is returned.
            da.Fill(IN_Dataset, "StockTransferAfterDt")

            If IN_Dataset Is Nothing Then
                UpdateStockTransferINOnly = False
                Exit Function
            Else
                If IN_Dataset.Tables.Contains("StockTransferAfterDt") = False Then
                    UpdateStockTransferINOnly = False
                    Exit Function
                End If
            End If

            Dim iRow As Integer = 1

            For Each r As DataRow In IN_Dataset.Tables("StockTransferAfterDt").Rows
                ' A copy, not the template itself, so the psRefno row added below and the replaced
                ' values do not build up across rows.
                Dim myNewDs As DataSet = myDefaultDs.Copy

                ' The serial's stored details feed ReplaceAddInfoDataOnceSerialNoIsValid, which
                ' copies them into matching template fields; this is where the IN's field values
                ' come from.
                Dim dsSerial As DataSet = Common.LookupSerialCompleteInfo(dbset, _ConfirmInfo.CompanyID, r("SerialNo").ToString, False)

                'replace new value into the AddInfoDs
                ReplaceAddInfoDataOnceSerialNoIsValid(myNewDs, dsSerial, False)

                Dim sParams As New SearchParams
                sParams.ItemCode = r("ItemCode").ToString
                sParams.ItemUOM = r("UOM").ToString
                sParams.LocationRequired = 1
                sParams.CompanyID = _ConfirmInfo.CompanyID
                sParams.SerialNoRequired = 1
                ' TransferQty goes through its text form: a NULL quantity becomes an empty string
                ' and CDbl throws an InvalidCastException, which is not a SqlException and so
                ' propagates to ConfirmTransferTxn's catch, where it is rolled back.
                sParams.StoreQty = CDbl(r("TransferQty").ToString)

                'Add row for txn no
                Dim drNewRow As DataRow = myNewDs.Tables(0).NewRow
                drNewRow("Field") = "psRefno"
                drNewRow("Type") = "string"
                drNewRow("Mandatory") = "Y"
                drNewRow("Value") = r("TxnNo").ToString
                myNewDs.Tables(0).Rows.Add(drNewRow)

                ' psTask may already exist in the template; then its value is overwritten instead
                ' of a second psTask row being added.
                Dim opField As DataRow() = myNewDs.Tables(0).Select("Field='psTask'")
                If opField.Length = 0 Then
                    'add row
                    drNewRow = myNewDs.Tables(0).NewRow
                    drNewRow("Field") = "psTask"
                    drNewRow("Type") = "string"
                    drNewRow("Mandatory") = "Y"
                    drNewRow("Value") = _ConfirmInfo.OperationTask
                    myNewDs.Tables(0).Rows.Add(drNewRow)
                Else
                    'assign value
                    opField(0).Item("Value") = _ConfirmInfo.OperationTask
                End If

                ' The one-row table is reused for every row; clearing it keeps exactly the current
                ' serial in it.
                myDefaultDt.Clear()

                Dim InsertDt As DataRow = myDefaultDt.NewRow
                InsertDt("Changeable") = r("SerialNo").ToString     'Serial no from same row, the only 1 available for stock transfer after
                myDefaultDt.Rows.Add(InsertDt)

                Dim myInsertDs As New DataSet

                ' A DataTable can belong to only one DataSet, so the reused table is copied in;
                ' adding myDefaultDt itself on the next row would throw.
                myInsertDs.Tables.Add(myDefaultDt.Copy)


                Dim _ssri As New SearchResult
                _ssri.ReturnDataSet = myInsertDs.Copy
                _ssri.ReturnStatusCode = 1
                _ssri.UserID = _ConfirmInfo.UserID

                Dim IN_ConfirmResult As INConfirmResult = Nothing
                'call insertion
                IN_ConfirmResult = IN_.InsertINTransactionBySerialNo(sParams, _ssri, myNewDs, dbset)
                ' A negative intRet from the IN insert stops the remaining rows.
                If IN_ConfirmResult.intRet < 0 Then
                    UpdateStockTransferINOnly = False
                    Exit Function
                End If
            Next

        Catch ex As SqlClient.SqlException
            UpdateStockTransferINOnly = False
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Posts all before rows of the transfer as one OUT through clsOUT.InsertOUTTransaction, on
    ''' dbset's open connection, then sets each after row's TransferQty to that of the before row
    ''' with the same serial. With no before rows, or when the OUT returns Nothing, nothing is
    ''' updated and True is returned; a negative intRet returns False.
    ''' </summary>
    Public Function UpdateStockTransferOUTOnly(ByRef dbset As DBsetting, ByRef _ConfirmInfo As ConfirmTransferInfo) As Boolean
        UpdateStockTransferOUTOnly = True
        Try
            Dim OUTConfirmInfo As OUTConfirmInfo
            Dim OUTConfirmResult As OUTConfirmResult
            Dim da As New SqlClient.SqlDataAdapter
            Dim cmd As New SqlClient.SqlCommand
            Dim AddInfo As New DataSet
            ' This IN field set serves as the advanced search info of the OUT, and a row-less
            ' clone of it carries the single importqty field.
            Dim ds As DataSet = Common.LookupINField(dbset.DBConnection, iEnumTaskPrior, False, True, False)

            Dim drImptQty As DataRow
            Dim INDataset As New DataSet
            cmd.Connection = dbset.DBConnection
            da.SelectCommand = cmd
            'fill stock transfer before dt
            cmd.CommandText = "SELECT TxnNo,SerialNo,ItemCode,UOM AS ItemUOM,UOM AS SelectedUOM,TransferQty AS RetrieveQty,LocationCode,CompanyID FROM S_StockTransferDetailBefore" & vbCrLf & _
                                "WHERE TxnNo='" & oPS(_ConfirmInfo.TxnNo) & "' AND CompanyID = " & _ConfirmInfo.CompanyID & vbCrLf
            da.Fill(INDataset, "StockOutDetail")
            If Not INDataset Is Nothing Then
                If INDataset.Tables.Contains("StockOutDetail") AndAlso INDataset.Tables("StockOutDetail").Rows.Count > 0 Then
                    ' Clone copies the tables' structure without rows, so AddInfo's first table
                    ' holds only the importqty row added below.
                    AddInfo = ds.Clone

                    If Not AddInfo Is Nothing Then
                        If AddInfo.Tables.Count > 0 Then
                            drImptQty = AddInfo.Tables(0).NewRow
                            drImptQty("Field") = "importqty"
                            drImptQty("Type") = "decimal"
                            drImptQty("Mandatory") = "Y"
                            drImptQty("Value") = _ConfirmInfo.OperationTask
                            AddInfo.Tables(0).Rows.Add(drImptQty)
                        End If
                    End If

                    OUTConfirmInfo = New OUTConfirmInfo
                    OUTConfirmResult = New OUTConfirmResult

                    ' The OUT is posted under the logged-in user from gsUsrIDBackOffice, not
                    ' _ConfirmInfo.UserID, which is used for the IN postings and the master's
                    ' ModUser.
                    OUTConfirmInfo.strUser = gsUsrIDBackOffice.UserID
                    OUTConfirmInfo.dsAddInfo = AddInfo
                    OUTConfirmInfo.dsRetrieveList = INDataset
                    OUTConfirmInfo.dsAdvancedSearchInfo = ds
                    OUTConfirmInfo.intCompanyID = _ConfirmInfo.CompanyID
                    OUTConfirmInfo.intAllowedDecimal = ep
                    OUTConfirmInfo.strTxnType = "STO" 'I.e Stock transfer out

                    Dim clsOUT1 As New clsOUT
                    OUTConfirmResult = clsOUT1.InsertOUTTransaction(OUTConfirmInfo, DBSetng)
                    If Not OUTConfirmResult Is Nothing Then
                        If OUTConfirmResult.intRet < 0 Then
                            UpdateStockTransferOUTOnly = False
                            Exit Function
                        End If
                        ' Copies quantities onto the after rows matched by SerialNo, TxnNo and
                        ' CompanyID. Example: a before row for serial S1 with TransferQty 5 sets
                        ' the after row for S1 from 3 to 5; after rows whose serial has no before
                        ' row keep their quantity.
                        cmd.CommandText = "UPDATE S_StockTransferDetailAfter" & vbCrLf & _
                                          "SET TransferQty = BeforeDt.TransferQty" & vbCrLf & _
                                          "FROM S_StockTransferDetailAfter AfterDt," & vbCrLf & _
                                          "(" & vbCrLf & _
                                          "SELECT TxnNo,SerialNo,ItemCode,UOM,TransferQty,CompanyID FROM S_StockTransferDetailBefore" & vbCrLf & _
                                          "WHERE TxnNo='" & oPS(_ConfirmInfo.TxnNo) & "' AND CompanyID = " & _ConfirmInfo.CompanyID & vbCrLf & _
                                          ")BeforeDt" & vbCrLf & _
                                          "WHERE AfterDt.SerialNo = BeforeDt.SerialNo" & vbCrLf & _
                                          "AND AfterDt.TxnNo = BeforeDt.TxnNo" & vbCrLf & _
                                          "AND AfterDt.CompanyID = BeforeDt.CompanyID" & vbCrLf
                        cmd.ExecuteNonQuery()
                    End If
                End If
            End If
        Catch ex As SqlClient.SqlException
            UpdateStockTransferOUTOnly = False
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Confirms a saved transfer in one transaction on DBSetng: the OUT step, then the IN step,
    ''' then the status update. Each step returns False on the errors it handles, and any False
    ''' sends ROLLBACK and returns False. Any exception, including those the steps do not catch, is
    ''' also rolled back, shown in a message box and reported as False; the connection is closed in
    ''' every case.
    ''' </summary>
    Public Function ConfirmTransferTxn(ByVal _ConfirmInfo As ConfirmTransferInfo) As Boolean
        ConfirmTransferTxn = True
        Dim cmd As SqlClient.SqlCommand = Nothing
        cmd = New SqlClient.SqlCommand
        Try
            DBSetng.OpenDB()
            cmd.Connection = DBSetng.DBConnection
            cmd.CommandText = "BEGIN TRAN"
            cmd.ExecuteNonQuery()

            ' OUT must precede IN: it copies the before quantities onto the after rows that the IN
            ' step then reads.
            If Me.UpdateStockTransferOUTOnly(DBSetng, _ConfirmInfo) = False Then
                cmd.CommandText = "ROLLBACK"
                cmd.ExecuteNonQuery()
                Return False
            End If

            If Me.UpdateStockTransferINOnly(DBSetng, _ConfirmInfo) = False Then
                cmd.CommandText = "ROLLBACK"
                cmd.ExecuteNonQuery()
                Return False
            End If

            If Me.UpdateStockTransferConfirm(DBSetng, _ConfirmInfo) = False Then
                cmd.CommandText = "ROLLBACK"
                cmd.ExecuteNonQuery()
                Return False
            End If

            cmd.CommandText = "COMMIT"
            cmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            ConfirmTransferTxn = False
            cmd.CommandText = "ROLLBACK"
            cmd.ExecuteNonQuery()
            MsgBox(ex.Message)
        Finally
            DBSetng.CloseDB()
        End Try
    End Function
    ''' <summary>
    ''' Voids a transfer inside BEGIN TRAN on DBSetng. A False from UpdateStockTransferVoid rolls
    ''' back and returns False, and an exception shows a message box and returns False; the
    ''' connection is closed in every case.
    ''' </summary>
    Public Function VoidTxn(ByVal _voidInfo As VoidInfo) As Boolean
        VoidTxn = True
        Try
            Dim cmd As SqlClient.SqlCommand = Nothing
            cmd = New SqlClient.SqlCommand
            DBSetng.OpenDB()
            cmd.Connection = DBSetng.DBConnection
            cmd.CommandText = "BEGIN TRAN"
            cmd.ExecuteNonQuery()

            If Me.UpdateStockTransferVoid(DBSetng, _voidInfo) = False Then
                cmd.CommandText = "ROLLBACK"
                cmd.ExecuteNonQuery()
                Return False
            End If

            cmd.CommandText = "COMMIT"
            cmd.ExecuteNonQuery()
            Return True

        Catch ex As Exception
            VoidTxn = False
            MsgBox(ex.Message)
        Finally
            DBSetng.CloseDB()
        End Try
    End Function
    ''' <summary>
    ''' Searches stock through clsOUT.SearchStockCommon with the company always set and the
    ''' location, item and serial filters only when non-blank. A SqlException is swallowed and
    ''' Nothing is returned.
    ''' </summary>
    Public Function SearchStock(ByVal SearchStockCriteria As SearchStockCriteria) As SearchOUTResult
        SearchStock = Nothing
        Try
            Dim sql As String = String.Empty
            Dim searchParams As New SearchOUTParams
            searchParams.m_CompanyID = SearchStockCriteria.CompanyID
            If SearchStockCriteria.Location.Trim <> String.Empty Then
                searchParams.m_StrLocationFilter = SearchStockCriteria.Location
            End If
            If SearchStockCriteria.Item.Trim <> String.Empty Then
                searchParams.m_StrItemCodeFilter = SearchStockCriteria.Item
            End If
            If SearchStockCriteria.SerialNo.Trim <> String.Empty Then
                searchParams.m_SerialNoFilter = SearchStockCriteria.SerialNo
            End If
            SearchStock = clsOUT.SearchStockCommon(searchParams, DBSetng)
            Return SearchStock

        Catch ex As SqlClient.SqlException

        End Try
    End Function
    ''' <summary>
    ''' Lists stock transfer masters of one company into a table named StockTransferMaster, opening
    ''' and closing DBSetng itself. Rows are joined to EnumDetail by Status equal to strValue under
    ''' PickingStatus, so a master whose Status has no such entry is not listed. Only a SqlException
    ''' is caught, and then the DataSet created before the query is returned.
    ''' </summary>
    Public Function GetStockTransferDetail(ByVal SearchStockTransferCriteria As SearchStockTransferCriteria) As DataSet
        Dim da As System.Data.SqlClient.SqlDataAdapter = Nothing
        GetStockTransferDetail = Nothing
        Dim sqlstring As System.Text.StringBuilder = Nothing
        Try
            da = New SqlClient.SqlDataAdapter
            GetStockTransferDetail = New DataSet
            sqlstring = New System.Text.StringBuilder
            Dim sql As String = String.Empty

            If SearchStockTransferCriteria.TxnNo.Trim <> String.Empty Then
                sql = sql & " AND st.TxnNo = '" & oPS(SearchStockTransferCriteria.TxnNo) & "'"
            End If
            If SearchStockTransferCriteria.Status.Trim <> String.Empty Then
                ' Status is matched against EnumDetail's Idx as quoted text. Example: Status "5"
                ' adds AND fnEnum.Idx = '5'.
                sql = sql & " AND fnEnum.Idx = '" & oPS(SearchStockTransferCriteria.Status) & "'"
            End If

            sqlstring.Append("SELECT st.TxnNo,st.Idx,st.TxnDate,st.ScanItemCode,st.ScanSerialNo,st.CreateDate," & vbCrLf & _
                             "st.CreateUser,st.UpdateDate,st.ModUser,st.Status," & vbCrLf & _
                             "fnEnum.strDesc AS StatusDesc" & vbCrLf)
            sqlstring.Append("FROM S_StockTransferMaster st WITH (NOLOCK)," & vbCrLf & _
                             "EnumDetail fnEnum WITH (NOLOCK)" & vbCrLf & _
                             "WHERE st.Status = fnEnum.strValue AND fnEnum.enumName = 'PickingStatus'")
            sqlstring.Append(" AND st.CompanyID = " & SearchStockTransferCriteria.CompanyID & "")
            If sql.Trim <> String.Empty Then
                sqlstring.Append(sql)
            End If
            DBSetng.OpenDB()
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = DBSetng.DBConnection
            da.SelectCommand.CommandText = sqlstring.ToString
            da.Fill(GetStockTransferDetail, "StockTransferMaster")

            da.Dispose()
            DBSetng.CloseDB()
            sqlstring = Nothing
        Catch ex As SqlClient.SqlException
            da.Dispose()
            DBSetng.CloseDB()
            sqlstring = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds an empty DataSet with table StockTransferOriDt for source lines. The ByRef argument
    ''' is replaced by the new DataSet, so any DataSet the caller passed in is discarded, not
    ''' cleared. Columns added without a type hold strings; idx is Integer and the two quantity
    ''' columns are Double.
    ''' </summary>
    Public Shared Sub FillStockTransferOriScheme(ByRef ds As DataSet)
        ds = Nothing
        ds = New DataSet

        'Create table StockTransferOriDt
        ds.Tables.Add("StockTransferOriDt")

        'Create Field for table StockTransferOriDt
        ds.Tables("StockTransferOriDt").Columns.Add("idx", GetType(Integer))
        ds.Tables("StockTransferOriDt").Columns.Add("SerialNo")
        ds.Tables("StockTransferOriDt").Columns.Add("ItemCode")
        ds.Tables("StockTransferOriDt").Columns.Add("UOM")
        ds.Tables("StockTransferOriDt").Columns.Add("PickQty", GetType(Double))
        ds.Tables("StockTransferOriDt").Columns.Add("BalToPick", GetType(Double))
        ds.Tables("StockTransferOriDt").Columns.Add("ScanItemCode")
        ds.Tables("StockTransferOriDt").Columns.Add("ScanSerialNo")
        ds.Tables("StockTransferOriDt").Columns.Add("ScanUOM")
        ds.Tables("StockTransferOriDt").Columns.Add("IsStockItem")
        ds.Tables("StockTransferOriDt").Columns.Add("TxnNo")
        ds.Tables("StockTransferOriDt").Columns.Add("AfterTxnLineIdx")



    End Sub

    ''' <summary>
    ''' Builds the matching empty DataSet for destination lines, table StockTransferNewDt, replacing
    ''' the caller's reference the same way. Compared with the source table it adds Location,
    ''' NeedGetNewSerial, OldSerialNo and Reason and has no AfterTxnLineIdx.
    ''' </summary>
    Public Shared Sub FillStockTransferNewScheme(ByRef ds As DataSet)
        ds = Nothing
        ds = New DataSet

        'Create table StockTransferNewDt
        ds.Tables.Add("StockTransferNewDt")

        'Create Field for table StockTransferNewDt
        ds.Tables("StockTransferNewDt").Columns.Add("idx", GetType(Integer))
        ds.Tables("StockTransferNewDt").Columns.Add("SerialNo")
        ds.Tables("StockTransferNewDt").Columns.Add("ItemCode")
        ds.Tables("StockTransferNewDt").Columns.Add("UOM")
        ds.Tables("StockTransferNewDt").Columns.Add("PickQty", GetType(Double))
        ds.Tables("StockTransferNewDt").Columns.Add("BalToPick", GetType(Double))
        ds.Tables("StockTransferNewDt").Columns.Add("ScanItemCode")
        ds.Tables("StockTransferNewDt").Columns.Add("ScanSerialNo")
        ds.Tables("StockTransferNewDt").Columns.Add("ScanUOM")
        ds.Tables("StockTransferNewDt").Columns.Add("Location")
        ds.Tables("StockTransferNewDt").Columns.Add("IsStockItem")
        ' NeedGetNewSerial defaults to False, so rows added without setting it are not marked.
        ds.Tables("StockTransferNewDt").Columns.Add("NeedGetNewSerial", GetType(Boolean)).DefaultValue = False
        ds.Tables("StockTransferNewDt").Columns.Add("OldSerialNo")
        ds.Tables("StockTransferNewDt").Columns.Add("Reason")
        ds.Tables("StockTransferNewDt").Columns.Add("TxnNo")
    End Sub

#Region "Members the queries and postings use"
    ''' <summary>Text for a quoted SQL value: each ' doubled.</summary>
    Private Shared Function oPS(ByVal value As String) As String
        ' Only text values go through this before being concatenated into SQL in this class;
        ' numbers such as CompanyID and TransferQty are concatenated directly.
        Return FixQuote(value)
    End Function

    ''' <summary>The connection the operation-task lookups run on: this transfer's.</summary>
    Private ReadOnly Property arrTxnTask As DBsetting
        Get
            Return DBSetng
        End Get
    End Property

    ''' <summary>The company whose field set and operation tasks are read: the logged-in company.</summary>
    Private ReadOnly Property iEnumTaskPrior As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    ''' <summary>The logged-in user, who posts the transfer's OUT.</summary>
    Private ReadOnly Property gsUsrIDBackOffice As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    ''' <summary>Decimal places the transfer's OUT rounds quantities to.</summary>
    Private ReadOnly Property ep As Integer
        Get
            Return g_DecimalPlace
        End Get
    End Property
#End Region

End Class

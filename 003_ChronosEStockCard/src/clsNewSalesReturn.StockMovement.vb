' Posts stock movements for a sales return identified by ConfirmInfo.intRevTxnNo, then records one
' PEZ00102 row per result row for items without a serial number. UpdateReturnStockToSrMovement
' gets a field table from Common.LookupINField and sets its OPE row. It fills the table's "Add"
' values from the return rows through the three Retrieve helpers. Each helper copies every column
' of its query result into the row whose Code equals that column's name. That one dsMovement is
' mutated in place and shared by every item iteration, so a value written for one item stays for
' later items unless overwritten.
Imports System.Data.SqlClient
Imports System.Text

Partial Public Class clsNewSalesReturn


    ''' <summary>
    ''' Returns False as soon as any lookup, validation, posting or insert fails; on success,
    ''' dsResult receives the processed return rows with Col8 filled.
    ''' </summary>
    Public Function UpdateReturnStockToSrMovement(ByRef _ConfirmInfo As ConfirmInfo) As Boolean

        Try
            Dim dsMovement As DataSet
            ' The returned table is keyed by its Code column and also carries Name, Add and
            ' per-code columns such as OPE and LOC, all of which are written below.
            dsMovement = Common.LookupINField(DBsetting.DBConnection, _ConfirmInfo.intCompanyID, False, False, False)

            ' A blank task puts the configured default into the OPE row's Add column; otherwise
            ' the task goes into that row's OPE column instead. If no OPE row exists, nothing is
            ' set.
            If _ConfirmInfo.strOperationTask.Trim = String.Empty Then

                Dim drOPE() As DataRow
                drOPE = dsMovement.Tables(0).Select("Code='OPE'")
                If drOPE.Length > 0 Then
                    drOPE(0).Item("Add") = My.Settings.Default_SalesReturn_OPE
                End If

            Else

                Dim drOPE() As DataRow
                drOPE = dsMovement.Tables(0).Select("Code='OPE'")
                If drOPE.Length > 0 Then
                    drOPE(0).Item("OPE") = _ConfirmInfo.strOperationTask
                End If

            End If


            ' Header-level fill runs once, before the per-item loop, so the per-item helpers below
            ' can overwrite its values for each item.
            If RetrieveSalesReturnInfoForStockUpdated(_ConfirmInfo, dsMovement) = False Then
                Return False
            End If


            Dim dsGetOriData As New DataSet
            Dim cmdGetOriData As New SqlCommand
            Dim daGetOriData As New SqlDataAdapter
            Dim strSQL As New StringBuilder

            cmdGetOriData.Connection = DBsetting.DBConnection
            daGetOriData.SelectCommand = cmdGetOriData

            ' The rows are selected into a temp table and then returned and dropped in the same
            ' batch, so Fill sees one result set, named "tmpIND". Only IND00106 is read here, not
            ' the archive table.
            strSQL.Append("SELECT A.* ")
            strSQL.Append("INTO #tmpIND ")
            strSQL.Append("FROM IND00106 A ")
            strSQL.Append("WHERE A.RevTxnNo = " & _ConfirmInfo.intRevTxnNo & " ")
            strSQL.Append("SELECT * FROM #tmpIND DROP TABLE #tmpIND ")

            cmdGetOriData.CommandText = strSQL.ToString
            daGetOriData.Fill(dsGetOriData, "tmpIND")

            ' With no return rows, the method still returns True but leaves dsResult untouched.
            If Not dsGetOriData Is Nothing AndAlso _
            dsGetOriData.Tables.Count > 0 AndAlso _
            dsGetOriData.Tables(0).Rows.Count > 0 Then

                Dim dsLoc As DataSet
                dsLoc = New DataSet
                dsLoc.Tables.Add("Transfer")
                dsLoc.Tables("Transfer").Columns.Add("TransferLocCode")

                With dsGetOriData.Tables(0)
                    For Each dr As DataRow In .Rows
                        If dr.RowState = DataRowState.Deleted Then Continue For

                        Dim drImport As DataRow
                        ' dsLoc is reused, so it is cleared first and holds exactly one row, this
                        ' item's Location. The copy handed to SearchResult is unaffected by the
                        ' next iteration's clear.
                        dsLoc.Tables(0).Rows.Clear()
                        drImport = dsLoc.Tables("Transfer").NewRow()
                        drImport.Item("TransferLocCode") = dr.Item("Location").ToString()
                        dsLoc.Tables("Transfer").Rows.Add(drImport)
                        Dim ti As SearchResult
                        ti = New SearchResult
                        ti.UserID = clsMain.f.appSession.UserID
                        ti.ReturnDataSet = dsLoc.Copy
                        ti.ReturnStatusCode = 0

                        Dim tp As SearchParams
                        tp = New SearchParams
                        tp.ItemCode = dr.Item("ItemCode").ToString
                        tp.ItemUOM = dr.Item("ItemUOM").ToString
                        tp.CompanyID = _ConfirmInfo.intCompanyID
                        tp.LocationRequired = 1
                        tp.SerialNoRequired = 1
                        ' Double.Parse throws FormatException for a blank or non-numeric
                        ' StockInQty; only SqlException is caught below, so that error reaches the
                        ' caller.
                        tp.StoreQty = Double.Parse(dr.Item("StockInQty").ToString())
                        Dim tf As INConfirmResult
                        tf = New INConfirmResult

                        Dim CRIN As New clsIN
                        CRIN.ValidateLoc(ti, DBsetting, tp, False)

                        ' This expects ValidateLoc to leave a "NonStock" table in ReturnDataSet.
                        If Not ti Is Nothing AndAlso ti.ReturnDataSet.Tables("NonStock").Rows.Count > 0 Then
                            Dim drLOCT() As DataRow
                            ' Only NonStock rows whose itemno is an empty string are reported.
                            drLOCT = ti.ReturnDataSet.Tables("NonStock").Select("itemno = ''")

                            If drLOCT.Length > 0 Then
                                Dim dtstring As String
                                dtstring = String.Empty

                                ' Entries are joined with a blank line. For example, rows A/Alpha
                                ' and B/Beta give "A, CRLF, Alpha, CRLF, CRLF, B, CRLF, Beta,
                                ' CRLF". Trim strips CRLF, so a row whose code and name are both
                                ' blank leaves dtstring blank, and the next row is formatted as
                                ' the first.
                                For Each drLOCT2 As DataRow In drLOCT
                                    If dtstring.Trim = String.Empty Then
                                        dtstring = dtstring + drLOCT2.Item("NonStockCode").ToString + vbCrLf + _
                                               drLOCT2.Item("NonStockName").ToString + vbCrLf
                                    Else
                                        dtstring = dtstring + vbCrLf + _
                                                "" + drLOCT2.Item("NonStockCode").ToString + vbCrLf + _
                                               drLOCT2.Item("NonStockName").ToString + vbCrLf
                                    End If
                                Next

                                ' If every reported row was blank, no message is shown and
                                ' processing continues. Otherwise False is returned, and items
                                ' posted in earlier iterations are not undone here.
                                If dtstring.Trim <> String.Empty Then
                                    MsgBox(dtstring & My.Resources.Msg_IN_SEARCH_AGAIN, , "Information")
                                    Return False
                                End If

                            End If
                        End If

                        ' The item's ItemSerialNo is matched against CustomerSerialNo, so columns
                        ' of the matching return row override the header values in dsMovement.
                        If RetrieveSalesReturnInfoForStockUpdatedPerItem(_ConfirmInfo, dsMovement, dr.Item("ItemSerialNo").ToString) = False Then
                            Return False
                        End If


                        ' A non-blank Col4 selects the serial-number posting path. Its value also
                        ' drives the IN00107 lookup, and ItemBin becomes both the Location table
                        ' row and the LOC field.
                        If Common.GetString(dr.Item("Col4")).Trim <> String.Empty Then
                            If RetrieveItemSpecificInfoForStockUpdate(_ConfirmInfo, dsMovement, Common.GetString(dr.Item("Col4")).Trim) = False Then
                                Return False
                            End If

                            ' ti is rebuilt for every item, so adding the "Location" table here
                            ' happens once per ReturnDataSet.
                            ti.ReturnDataSet.Tables.Add("Location")
                            ti.ReturnDataSet.Tables("Location").Columns.Add("Location")
                            Dim dw As DataRow
                            dw = ti.ReturnDataSet.Tables("Location").NewRow
                            dw.Item("Location") = dr.Item("ItemBin").ToString
                            ti.ReturnDataSet.Tables("Location").Rows.Add(dw)
                            Dim drLocEdit() As DataRow
                            ' The LOC row is updated if present, or appended through LoadDataRow
                            ' with acceptChanges True, so the new row is Unchanged. Once added, it
                            ' stays in dsMovement for all later items, including those on the
                            ' non-serial path.
                            drLocEdit = dsMovement.Tables(0).Select("Code='LOC'")
                            If drLocEdit.Length > 0 Then
                                drLocEdit(0).Item("LOC") = dr.Item("ItemBin").ToString
                            Else
                                Dim drNew As DataRow
                                drNew = dsMovement.Tables(0).NewRow
                                drNew.Item("Code") = "LOC"
                                drNew.Item("Name") = "Location"
                                drNew.Item("LOC") = dr.Item("ItemBin").ToString
                                drNew.Item("Add") = ""
                                dsMovement.Tables(0).LoadDataRow(drNew.ItemArray, True)
                            End If

                            'Add Location Field From Item Column to Location Field
                            tf = CRIN.InsertINTransactionBySerialNo(tp, ti, dsMovement, DBsetting)
                        Else
                            ' ProccessDetails
                            tf = CRIN.InsertINTransaction(tp, ti, dsMovement, DBsetting)
                        End If

                        'Proccess Item

                        If Not tf.intRet < 0 Then


                            ' PEZ00102 rows are written only for items with a blank ItemSerialNo,
                            ' one per row of the posting result.
                            If dr.Item("ItemSerialNo").ToString.Trim = String.Empty Then
                                Dim drHS As DataRow
                                For Each drHS In tf.dtResult.Rows
                                    ' The adapter's command is reused, so its parameters must be
                                    ' cleared before each insert. Cr and CrUserID come from the
                                    ' result row, while DeviceID, TranNo and the item fields come
                                    ' from the return row.
                                    With cmdGetOriData
                                        .CommandText = "INSERT INTO PEZ00102 (Cr, CrUserID, DeviceID, TranNo, ItemCode, ItemUOM, TxnCode) " & _
                                            "VALUES (@Cr, @CrUserID, @DeviceID, @TranNo, @ItemCode, @ItemUOM, @TxnCode)"
                                        .Parameters.Clear()
                                        ' Each value goes through EncryptData, and the empty
                                        ' string replaces a Nothing result.
                                        .Parameters.AddWithValue("@Cr", If(clsMain.f.EncryptData(drHS.Item("Cr").ToString), String.Empty))
                                        .Parameters.AddWithValue("@CrUserID", If(clsMain.f.EncryptData(drHS.Item("CrUserID").ToString), String.Empty))
                                        .Parameters.AddWithValue("@DeviceID", dr.Item("DeviceID").ToString)
                                        .Parameters.AddWithValue("@TranNo", dr.Item("TranNo").ToString)
                                        .Parameters.AddWithValue("@ItemCode", If(clsMain.f.EncryptData(dr.Item("ItemCode").ToString), String.Empty))
                                        .Parameters.AddWithValue("@ItemUOM", If(clsMain.f.EncryptData(dr.Item("ItemUOM").ToString), String.Empty))
                                        .Parameters.AddWithValue("@TxnCode", If(clsMain.f.EncryptData(dr.Item("TxnCode").ToString), String.Empty))
                                    End With
                                    Dim iRet As Int32
                                    ' ExecuteNonQuery needs DBConnection to be open already. Fill
                                    ' leaves a closed connection closed, so the caller must open
                                    ' it first.
                                    iRet = cmdGetOriData.ExecuteNonQuery()
                                    ' Anything other than exactly one affected row is treated as
                                    ' failure.
                                    If iRet <> 1 Then
                                        Return False
                                    End If

                                    ' With several result rows, Col8 ends up holding the last
                                    ' row's SrvTxnNo after it passes through EncryptData.
                                    dr.Item("Col8") = clsMain.f.EncryptData(drHS.Item("SrvTxnNo").ToString)
                                Next
                            End If
                        Else
                            Return False
                        End If

                    Next
                End With

                ' A copy is handed back, so the caller's result does not share rows with the local
                ' adapter data.
                _ConfirmInfo.dsResult = dsGetOriData.Copy
                Return True
            End If
            Return True

        Catch ex As SqlException
            ' Only SQL errors are shown and turned into False; any other exception propagates.
            MsgBox(ex.Message)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Copies the return header values into dsaddinfo. The result starts as True and turns False
    ''' only on a SqlException.
    ''' </summary>
    Public Function RetrieveSalesReturnInfoForStockUpdated(ByRef _confirmInfo As ConfirmInfo, ByRef dsaddinfo As DataSet) As Boolean

        RetrieveSalesReturnInfoForStockUpdated = True
        Try
            Using cmdToExecute As SqlCommand = New SqlCommand


                cmdToExecute.Connection = DBsetting.DBConnection


                Dim sdaTemp As SqlDataAdapter = New SqlDataAdapter
                sdaTemp.SelectCommand = cmdToExecute


                With sdaTemp.SelectCommand


                    ' Live and archived rows with the same RevTxnNo are combined. Each row
                    ' overwrites the same fields, so for every column the last row read wins, and
                    ' without ORDER BY that order is not fixed.
                    .CommandText = "SELECT A.* " _
                    & "FROM IND00106 A " _
                    & "WHERE A.RevTxnNo = " & _confirmInfo.intRevTxnNo & " " _
                    & "UNION ALL SELECT A.* " _
                    & "FROM ARCH_IND00106 A WITH (NOLOCK) " _
                    & "WHERE A.RevTxnNo = " & _confirmInfo.intRevTxnNo & " "
                End With
                Dim dsInfo As DataSet = New DataSet


                sdaTemp.Fill(dsInfo)

                If dsInfo.Tables.Count > 0 _
                AndAlso dsInfo.Tables(0).Rows.Count > 0 Then

                    For Each drSrcInfo As DataRow In dsInfo.Tables(0).Rows


                        ' Codes match column names ignoring case and surrounding spaces, and
                        ' columns with no matching Code are ignored. DBNull values are copied as
                        ' they are.
                        For Each dcAdd As DataColumn In dsInfo.Tables(0).Columns

                            For Each drMst As DataRow In dsaddinfo.Tables(0).Rows
                                If drMst.RowState <> DataRowState.Deleted Then

                                    If drMst.Item("Code").ToString.ToUpper.Trim.Equals(dcAdd.ColumnName.ToUpper.Trim) Then
                                        drMst.Item("Add") = drSrcInfo(dcAdd)

                                        ' This exits only the inner loop, so just the first
                                        ' non-deleted row with a matching Code receives the value.
                                        Exit For

                                    End If
                                End If
                            Next
                        Next
                    Next
                End If

            End Using


        Catch exSQL As SqlException
            MsgBox(exSQL.Message)
            RetrieveSalesReturnInfoForStockUpdated = False
        End Try
    End Function


    ''' <summary>
    ''' Fills dsaddinfo from one IN00107 row. dsaddinfo is passed ByVal, but DataSet is a reference
    ''' type, so the caller's rows are the ones changed.
    ''' </summary>
    Public Function RetrieveItemSpecificInfoForStockUpdate(ByRef _confirminfo As ConfirmInfo, ByVal dsaddinfo As DataSet, ByVal SerialNo As String) As Boolean

        RetrieveItemSpecificInfoForStockUpdate = True
        Try
            Using cmd As SqlCommand = New SqlCommand


                cmd.Connection = DBsetting.DBConnection


                Dim nTemp As SqlDataAdapter = New SqlDataAdapter
                nTemp.SelectCommand = cmd


                With nTemp.SelectCommand


                    ' Only the part of ItemSerialNo before the first underscore is compared. For
                    ' example, 'ABC_2' gives LEFT(…, 4 - 1) = 'ABC', and 'ABC' with no underscore
                    ' is compared whole. TOP 1 without ORDER BY takes any one matching row.
                    .CommandText = "DECLARE @intCompID Integer " _
                    & "SET @intCompID = " & _confirminfo.intCompanyID & " " _
                    & "DECLARE @strSerialNo VarChar(255) " _
                    & "SET @strSerialNo = @SerialNo " _
                    & "SELECT TOP 1 A.* " _
                    & "FROM IN00107 A " _
                    & "WHERE Left(A.ItemSerialNo,CASE CHARINDEX('_',A.ItemSerialNo) WHEN 0 THEN LEN(A.ItemSerialNo) ELSE CHARINDEX('_',A.ItemSerialNo) - 1 END) = @strSerialNo " _
                    & "AND A.CompID = @intCompID "
                    ' The stored serial is compared with the EncryptData form of the Col4 value.
                    ' Because @strSerialNo is VarChar(255), anything longer is cut to 255
                    ' characters by the SET.
                    .Parameters.AddWithValue("@SerialNo", If(clsMain.f.EncryptData(SerialNo), String.Empty))

                End With
                Dim ds As DataSet = New DataSet


                nTemp.Fill(ds)

                If ds.Tables.Count > 0 _
                AndAlso ds.Tables(0).Rows.Count > 0 Then

                    ' The field-copy rules here match RetrieveSalesReturnInfoForStockUpdated: a
                    ' case-insensitive Code match, the first matching row only, and later rows
                    ' overwrite earlier ones.
                    For Each drSrcInfo As DataRow In ds.Tables(0).Rows


                        For Each dcAdd As DataColumn In ds.Tables(0).Columns

                            For Each drMst As DataRow In dsaddinfo.Tables(0).Rows
                                If drMst.RowState <> DataRowState.Deleted Then

                                    If drMst.Item("Code").ToString.ToUpper.Trim.Equals(dcAdd.ColumnName.ToUpper.Trim) Then
                                        drMst.Item("Add") = drSrcInfo(dcAdd)

                                        Exit For

                                    End If
                                End If
                            Next
                        Next
                    Next
                End If

            End Using


        Catch exSQL As SqlException
            MsgBox(exSQL.Message)
            RetrieveItemSpecificInfoForStockUpdate = False
        End Try
    End Function
    ''' <summary>
    ''' Narrows the header fill to the return rows whose CustomerSerialNo equals TxnNo. A Nothing
    ''' TxnNo is sent as an empty string.
    ''' </summary>
    Public Function RetrieveSalesReturnInfoForStockUpdatedPerItem(ByRef _confirmInfo As ConfirmInfo, ByRef dsaddinfo As DataSet, ByVal TxnNo As String) As Boolean

        RetrieveSalesReturnInfoForStockUpdatedPerItem = True
        Try
            Using cmdToExecute As SqlCommand = New SqlCommand


                cmdToExecute.Connection = DBsetting.DBConnection


                Dim sdaTemp As SqlDataAdapter = New SqlDataAdapter
                sdaTemp.SelectCommand = cmdToExecute


                With sdaTemp.SelectCommand


                    ' Unlike the header fill, this reads only IND00106, so archived rows never
                    ' override per-item values.
                    .CommandText = "SELECT * " _
                    & "FROM IND00106 A " _
                    & "WHERE A.RevTxnNo = " & _confirmInfo.intRevTxnNo & " " _
                    & "AND CustomerSerialNo = @TxnNo "
                    .Parameters.AddWithValue("@TxnNo", If(TxnNo, String.Empty))

                End With
                Dim dsInfo As DataSet = New DataSet


                ' If no row matches, dsaddinfo keeps the values already written and the method
                ' still returns True.
                sdaTemp.Fill(dsInfo)

                If dsInfo.Tables.Count > 0 _
                AndAlso dsInfo.Tables(0).Rows.Count > 0 Then

                    For Each drSrcInfo As DataRow In dsInfo.Tables(0).Rows


                        For Each dcAdd As DataColumn In dsInfo.Tables(0).Columns

                            For Each drMst As DataRow In dsaddinfo.Tables(0).Rows
                                If drMst.RowState <> DataRowState.Deleted Then

                                    If drMst.Item("Code").ToString.ToUpper.Trim.Equals(dcAdd.ColumnName.ToUpper.Trim) Then
                                        drMst.Item("Add") = drSrcInfo(dcAdd)

                                        Exit For

                                    End If
                                End If
                            Next
                        Next
                    Next
                End If

            End Using


        Catch exSQL As SqlException
            ' A failed query shows its message and returns False, which makes the caller stop
            ' processing the remaining items.
            MsgBox(exSQL.Message)
            RetrieveSalesReturnInfoForStockUpdatedPerItem = False
        End Try
    End Function


End Class

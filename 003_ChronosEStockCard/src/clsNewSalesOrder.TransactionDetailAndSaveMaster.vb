' Reads and saves sales order transactions for this partial class. GetTransactionDetail builds a
' SELECT for either the master header or the detail lines of one revision number, opens and closes
' the shared db connection itself, and fills a DataSet. SaveMaster works from the mstObj header:
' it fills in a blank document number and a revision number of -1 from named sequences, then
' inserts or updates the master row keyed by TxnNo and CompanyID. SaveMaster uses the connection
' in dbset without opening or closing it, so that connection must already be open, and mstObj must
' hold the header first.
Imports System.Data.SqlClient
Imports System.Text
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors

Partial Public Class clsNewSalesOrder

    ''' <summary>
    ''' Header values read by SaveMaster, which also writes the generated TxnNo and RevTxnNo back
    ''' into it.
    ''' </summary>
    Dim mstObj As SalesOrderMasterTable

#Region "Get Detail"

    ''' <summary>
    ''' Any exception is swallowed and the DataSet is returned empty or partly filled; a strType
    ''' matching neither case leaves the SQL empty, so Fill fails and an empty DataSet comes back.
    ''' </summary>
    Public Function GetTransactionDetail(ByVal TxnCriteria As GetTxnCriteria) As DataSet

        Dim sqlAdapter As SqlDataAdapter = Nothing
        Dim dts As DataSet = Nothing
        Dim sbSql As StringBuilder = Nothing
        Dim mCondition As String

        Try

            sqlAdapter = New SqlDataAdapter
            dts = New DataSet
            sbSql = New StringBuilder
            mCondition = String.Empty

            Select Case TxnCriteria.strType

                Case TXN_MASTER_TABLE

                    With sbSql
                        .Append("SELECT mst.CompanyID, mst.TxnNo, mst.LastModified, mst.RevTxnNo, mst.Id, mst.TxnDate, mst.Status")
                        .Append(", mst.Remark, mst.ModifiedBy, mst.CancelledBy")
                        ' For a duplicated order the four transfer and location columns still
                        ' exist in the result but hold empty strings.
                        If Not TxnCriteria.Duplicated Then
                            .Append(", mst.TransferTo, mst.TransferFrom, mst.FromLocation, mst.ToLocation")
                        Else
                            .Append(", '' AS TransferTo, '' AS TransferFrom, '' AS FromLocation, '' AS ToLocation")
                        End If
                        .Append(", mst.PrintCount, mst.PrintBy, mst.PrintDate")
                        .Append(" FROM " & MastTableClassName.TT03 & " mst")
                        .Append(" WHERE mst.RevTxnNo = " & TxnCriteria.intRevTxnNo)
                    End With

                Case TXN_DETAIL_TABLE

                    With sbSql
                        .Append(" SELECT *")
                        .Append(" FROM " & MastTableClassName.TD03)
                        ' Ordering by LineNo returns detail rows in line sequence.
                        .Append(" WHERE RevTxnNo = " & TxnCriteria.intRevTxnNo.ToString & " ORDER BY LineNo ASC ")
                    End With

            End Select

            db.OpenDB()

            sqlAdapter.SelectCommand = New SqlCommand()
            sqlAdapter.SelectCommand.Connection = db.DBConnection
            sqlAdapter.SelectCommand.CommandText = sbSql.ToString()
            ' Both queries fill a table named TT03, so callers read detail rows under that name
            ' too.
            sqlAdapter.Fill(dts, MastTableClassName.TT03)
            sqlAdapter.Dispose()

            db.CloseDB()
            sbSql = Nothing

        Catch ex As Exception
            sqlAdapter.Dispose()
            db.CloseDB()
            sbSql = Nothing
        End Try

        Return dts

    End Function

#End Region

#Region "Save"

    Public Function SaveMaster(ByVal dbset As DBsetting) As Boolean

        SaveMaster = True

        Try

            Dim sObj As Object
            Dim sbSql As StringBuilder = New StringBuilder
            Dim sqlCmd As SqlCommand = New SqlCommand
            Dim iResult As Integer

            'Generate new document number if TxnNo is blank
            If mstObj.strTxnNo.Trim = DEV_NO_doNotSetValueString Then
                ' With prefix "P", divider "-" and sequence "12", the steps below give "P-12",
                ' then "P-12-" plus the date stamp when stamping is on.
                mstObj.strTxnNo = Common.GetSeqByName(dbset.DBConnection, SEQ_TXN_NO_CODE, mstObj.intCompanyID, Nothing)

                'Append Date Stamp behind TxnNo
                Dim strDateStamp As String = String.Empty
                If DEV_DELACT_appendTxnNoDateStamp.Equals(DEV_YES_valueString) Then
                    strDateStamp = Today.ToString(DEV_DELACT_dateStampFormat)
                End If

                'Append Prefix if any
                Dim strTxnNo As String = String.Empty
                If Not DEV_DELACT_txnNoPrefix.Trim = String.Empty Then strTxnNo = DEV_DELACT_txnNoPrefix & DEV_DELACT_SN_devider
                strTxnNo = strTxnNo & mstObj.strTxnNo

                'Append Date Stamp
                If DEV_DELACT_appendTxnNoDateStamp.Equals(DEV_YES_valueString) Then
                    strTxnNo = strTxnNo & DEV_DELACT_SN_devider & strDateStamp
                End If

                mstObj.strTxnNo = strTxnNo

            End If

            'Generate new document number if RevTxnNo is -1
            If mstObj.intRevTxnNo = -1 Then
                ' The sequence value must parse as an integer; otherwise a FormatException
                ' escapes, since only SqlException is caught.
                mstObj.intRevTxnNo = Integer.Parse(Common.GetSeqByName(dbset.DBConnection, SEQ_REV_TXN_NO_CODE, mstObj.intCompanyID, Nothing))
            End If

            'General Check for table exists
            sqlCmd.Connection = dbset.DBConnection
            sqlCmd.Parameters.AddWithValue("@TxnNo", mstObj.strTxnNo)
            ' The count decides between insert and update, and the same @TxnNo parameter serves
            ' both statements.
            sqlCmd.CommandText = "SELECT COUNT(*) FROM " & TablesAbbrv.TT03 & " WHERE TxnNo = @TxnNo" &
                                 " AND CompanyID = " & mstObj.intCompanyID

            sObj = sqlCmd.ExecuteScalar

            If CInt(sObj) = 0 Then

                sbSql.Append("INSERT INTO " & TablesAbbrv.TT03 & " (TxnNo, CompanyID, RevTxnNo)")
                sbSql.Append(" VALUES (@TxnNo")
                sbSql.Append(", " & mstObj.intCompanyID & "")
                sbSql.Append(", " & mstObj.intRevTxnNo & ")")

            Else

                ' An existing row only gets its RevTxnNo changed; other columns are left as they
                ' are.
                sbSql.Append("UPDATE " & TablesAbbrv.TT03 & " SET RevTxnNo = " & mstObj.intRevTxnNo)

                sbSql.Append(" WHERE TxnNo = @TxnNo AND CompanyID = " & mstObj.intCompanyID)

            End If

            sqlCmd.Connection = dbset.DBConnection
            sqlCmd.CommandText = sbSql.ToString

            iResult = sqlCmd.ExecuteNonQuery

            ' Only -1 counts as failure, so a statement that affects zero rows still returns True.
            If iResult = -1 Then
                SaveMaster = False : Exit Function
            Else
                SaveMaster = True
            End If

        Catch sqlEx As Data.SqlClient.SqlException
            ' Other exception types are not caught and propagate to the caller.
            SaveMaster = False
        End Try

    End Function

#End Region

End Class

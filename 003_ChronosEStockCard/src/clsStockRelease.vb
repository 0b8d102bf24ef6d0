' Records a stock release against customer reservations and adjusts the matching reservation, lot,
' serial and inventory quantities in one SQL Server batch. Three query methods read open
' reservations and their serial-tracked stock into DataSets for the caller to choose from. The
' caller then queues one master row and one or more detail rows with AddMasterRow and
' AddDetailsRow, and calls Save. Save has BuildString_InsertStockReleaseDetails turn the queued
' rows into one text batch of INSERT and UPDATE statements, runs it inside an explicit
' transaction, and then commits or rolls back. When stock retrieval is requested, the same rows
' also feed an OUT transaction through clsStockRetrieve before the commit. The methods share one
' adapter field and one DataSet field, and each replaces them when it starts.
Imports System.Data.SqlClient
Imports System.Text
Public Class clsStockRelease
    ''' <summary>
    ''' Holds the DataSet of the most recent query. Each query method assigns a new DataSet here and
    ''' returns it, so a result handed out earlier keeps its rows.
    ''' </summary>
    Private dsGetReserveInfo_UPLOAD As System.Data.DataSet            '***     To store the SELECT data of review list
    ''' <summary>
    ''' One adapter reused by every method, including Save for its insert command. Each method
    ''' creates a fresh adapter before use and disposes it afterwards.
    ''' </summary>
    Private sqlda_ReserveInfo_UPLOAD As System.Data.SqlClient.SqlDataAdapter '*** To store the SqlDataAdapter data

    ''' <summary>
    ''' Queued StockReleaseTable rows. Only the first is read when the SQL is built. Nothing in this
    ''' class clears the list, so the rows stay for later Save calls on the same instance.
    ''' </summary>
    Private ListOfMasterTable As New ArrayList()
    ''' <summary>
    ''' Queued StockReleaseDetailsTable rows. Each one becomes an INSERT into StockReleaseDetails
    ''' plus its reservation and stock updates. Nothing in this class clears this list either.
    ''' </summary>
    Private ListOfDetailsTable As New ArrayList()
    ''' <summary>
    ''' Scratch builder for the query methods; each query sets it to Nothing when it finishes.
    ''' </summary>
    Private strSQLString As StringBuilder
    ''' <summary>
    ''' Save uses this to post the OUT transaction when retrieve_stock is True.
    ''' </summary>
    Public clsStockRetrieve As New clsOUT
    ''' <summary>
    ''' Result of the last InsertOUTTransaction call. Save returns its intRet when that is negative.
    ''' The value stays here after Save returns, so the caller can read the details.
    ''' </summary>
    Public ConfirmOUTResult As OUTConfirmResult
#Region "Structures"
    ''' <summary>
    ''' One StockRelease header row. The caller fills it and queues it with AddMasterRow. Its fields
    ''' map in order to the column list of the INSERT built in
    ''' BuildString_InsertStockReleaseDetails.
    ''' </summary>
    Structure StockReleaseTable
        Dim intTxnNo As Integer
        Dim strCreatorUserID As String
        ''' <summary>
        ''' Goes into the SQL unquoted and unescaped, so it must already be a valid SQL expression,
        ''' such as a quoted literal or GETDATE().
        ''' </summary>
        Dim strCreatorDatetime As String
        Dim strRemark As String
        Dim intCompanyID As Integer
        ''' <summary>
        ''' An Integer despite its prefix; it is written into Tnx_status_id as an unquoted number.
        ''' </summary>
        Dim strTxnStatusID As Integer
        Dim StrReserveCol1 As String
        Dim StrReserveCol2 As String
        Dim StrReserveCol3 As String
        Dim StrReserveCol4 As String
        Dim StrReserveCol5 As String
        Dim StrReserveCol6 As String
        Dim StrReserveCol7 As String
        Dim StrReserveCol8 As String
        ''' <summary>
        ''' Written as 1 for True and 0 for False, never as Null.
        ''' </summary>
        Dim bReserveCol9 As Boolean
        Dim bReserveCol10 As Boolean
        ''' <summary>
        ''' Only the date part reaches the SQL, as a yyyy-MM-dd literal.
        ''' </summary>
        Dim dtReserveCol11 As Date
        Dim dtReserveCol12 As Date
        Dim dblReserveCol13 As Double
        Dim dblReserveCol14 As Double
        Dim strReserveCol15 As String
    End Structure

    ''' <summary>
    ''' One StockReleaseDetails row. Every String field must be set, not Nothing, because the
    ''' builder calls ToString on each; a Nothing throws and makes the whole build return an empty
    ''' string. An empty strSerialNo marks a line without serial tracking.
    ''' </summary>
    Structure StockReleaseDetailsTable
        Dim intTxnNo As Integer
        Dim intReserveID As Integer
        ''' <summary>
        ''' Also used as the line number in the non-serial reservation updates, where it is matched
        ''' against RESERVEINVENTORY.Reserve_Inv_Detail_No.
        ''' </summary>
        Dim intReserveNo As Integer
        Dim strItemCode As String
        Dim strItemDesc As String
        Dim strSerialNo As String
        Dim strLocationCode As String
        ''' <summary>
        ''' The quantity taken off the reservation and, for serialized lines, also set on the lot,
        ''' logged on the serial and taken off inventory.
        ''' </summary>
        Dim dblReleaseQty As Double
        Dim dblReserveQty As Double
        Dim strUOM As String
        Dim strItemStatusID As Integer
        Dim strItemRemark As String
        Dim strTxnTask As String
    End Structure

#End Region

    ''' <summary>
    ''' Returns the active, unclosed reservations of one company with customer and location data
    ''' joined, one row per reservation inventory line, ordered by reservation number. A non-blank
    ''' sqlfilter is run in place of the built query, so it must be a complete SELECT, and
    ''' company_id is then not used. Errors are swallowed and the DataSet comes back as filled so
    ''' far, usually empty, so an empty result can mean either no rows or a failure.
    ''' </summary>
    Public Function Get_Reserve_No(ByRef dbconn As DBsetting, ByVal company_id As Integer, Optional ByVal sqlfilter As String = "") As DataSet
        Dim sqlstr As String = String.Empty
        Try
            sqlda_ReserveInfo_UPLOAD = New System.Data.SqlClient.SqlDataAdapter
            dsGetReserveInfo_UPLOAD = New System.Data.DataSet
            strSQLString = New StringBuilder

            ' A Nothing filter and an all-blank filter both fall through to the default query.
            If Not sqlfilter Is Nothing AndAlso sqlfilter.Trim <> String.Empty Then
                sqlstr = sqlfilter
            Else
                strSQLString.Append("SELECT DISTINCT(RESERVEINVENTORY.ReserveInv_ID), eSC_MS00_Reserve.Reserve_no, eSC_MS00_Reserve.Reserve_Date,eSC_MS00_Customer.Customer_Code,eSC_MS00_Customer.Customer_Name")
                strSQLString.Append(vbCrLf & ",eSC_MS00_Reserve.Reserve_Customer_Text1,eSC_MS00_Reserve.Reserve_Customer_Text2,eSC_MS00_Reserve.Reserve_Customer_Text3,eSC_MS00_Reserve.Reserve_Customer_Text4,eSC_MS00_Reserve.Reserve_Customer_Text5,eSC_MS00_Reserve.Reserve_Customer_Text6,eSC_MS00_Reserve.Reserve_Customer_Text7,eSC_MS00_Reserve.Reserve_Customer_Text8,eSC_MS00_Reserve.Reserve_Customer_Text9,eSC_MS00_Reserve.Reserve_Customer_Int1,eSC_MS00_Reserve.Reserve_Customer_Int2")
                strSQLString.Append(vbCrLf & "FROM eSC_MS00_Customer INNER JOIN eSC_MS00_Reserve ON eSC_MS00_Customer.Customer_Id = eSC_MS00_Reserve.Reserve_Customer AND eSC_MS00_Customer.Company_id = eSC_MS00_Reserve.Company_id")
                strSQLString.Append(vbCrLf & "INNER JOIN RESERVEINVENTORY ON eSC_MS00_Reserve.Reserve_No = RESERVEINVENTORY.Reserve_No AND eSC_MS00_Reserve.Company_id = RESERVEINVENTORY.Company_id")
                strSQLString.Append(vbCrLf & "INNER JOIN eSC_MS00_Location ON RESERVEINVENTORY.Reserve_Inv_Location_id = eSC_MS00_Location.Location_id AND RESERVEINVENTORY.Company_id = eSC_MS00_Location.Company_id")
                ' company_id is concatenated in as a number. Because all joins are inner joins, a
                ' reservation without a customer, an inventory line or a matching location is left
                ' out.
                strSQLString.Append(vbCrLf & "WHERE eSC_MS00_Reserve.Reserve_Active = 1 AND Reserve_Closed = 0 AND eSC_MS00_Reserve.Company_id = " & company_id)
                strSQLString.Append(vbCrLf & "ORDER BY eSC_MS00_Reserve.Reserve_No")
                sqlstr = strSQLString.ToString
            End If

            ' The connection is opened only once the SQL text is ready, and both the normal path
            ' and the catch close it again.
            dbconn.OpenDB()
            sqlda_ReserveInfo_UPLOAD.SelectCommand = New SqlClient.SqlCommand
            sqlda_ReserveInfo_UPLOAD.SelectCommand.Connection = dbconn.DBConnection
            sqlda_ReserveInfo_UPLOAD.SelectCommand.CommandText = sqlstr
            ' Every query method names its result table eSC_MS00_Reserve, so callers read
            ' Tables("eSC_MS00_Reserve") or Tables(0).
            sqlda_ReserveInfo_UPLOAD.Fill(dsGetReserveInfo_UPLOAD, "eSC_MS00_Reserve")

            sqlda_ReserveInfo_UPLOAD.Dispose()
            dbconn.CloseDB()
            strSQLString = Nothing
        Catch ex As Exception
            sqlda_ReserveInfo_UPLOAD.Dispose()
            dbconn.CloseDB()
            strSQLString = Nothing
        End Try

        Return dsGetReserveInfo_UPLOAD
    End Function

    ''' <summary>
    ''' Lists the reserved serial-tracked items of reservations that are not closed and have
    ''' Reserve_Active = 0, the opposite flag from Get_Reserve_No. Each row carries the item
    ''' description, receive cost, PO number and remark. Like the other queries, an error leaves the
    ''' DataSet as filled so far.
    ''' </summary>
    Public Function Get_Reserved_Item(ByRef dbconn As DBsetting, ByVal company_id As Integer) As DataSet
        Try
            sqlda_ReserveInfo_UPLOAD = New System.Data.SqlClient.SqlDataAdapter
            dsGetReserveInfo_UPLOAD = New System.Data.DataSet
            strSQLString = New StringBuilder

            ' DISTINCT applies to all selected columns together. Duplicates from the one-to-many
            ' joins, such as several SERIALTXN rows for one serial, collapse only when every
            ' selected column matches.
            strSQLString.Append("SELECT DISTINCT (bComplete.Reserve_No), bComplete.Reserve_Inv_ID, bComplete.Reserve_Inv_Item_Code, eSC_MS00_Item.Item_Desc, bComplete.Reserve_Inv_Qty, bComplete.Serial_Location, ISNULL(RECEIVEINVENTORY.Item_Remark, '') AS Item_Remark, eSC_MS00_Reserve.Reserve_Date, ISNULL(bComplete.Reserve_Inv_Uom, '') AS Reserve_Inv_Uom, ")
            strSQLString.Append(VbCrLf & " RECEIVEINVENTORY.WX_Cost, ISNULL(RECEIVEINVENTORY.PO_No, '') AS PO_No, eSC_MS00_Item.Item_ID ")
            strSQLString.Append(VbCrLf & "FROM	      RECEIVEINVENTORY INNER JOIN ")
            ' The derived table bComplete pairs each reservation line with its reserved serials.
            ' It takes the serial's current location, or its receive-in location when there is
            ' none; the WHERE below drops serials that have neither.
            strSQLString.Append(VbCrLf & "                (SELECT DISTINCT RESERVEINVENTORY.Reserve_Inv_Qty, RESERVEINVENTORY.Reserve_Inv_ID, RESERVEINVENTORY.Reserve_Inv_Item_Code, SERIALINVENTORY.Serial_No, RESERVEINVENTORY.Reserve_No, ")
            strSQLString.Append(VbCrLf & "                          COALESCE (SERIALINVENTORY.Serial_Location, SERIALINVENTORY.Serial_IN_Location) AS Serial_Location, RESERVEINVENTORY.Reserve_Inv_Uom, RESERVEINVENTORY.Company_id ")
            strSQLString.Append(VbCrLf & "                 FROM         RESERVEINVENTORY INNER JOIN")
            strSQLString.Append(VbCrLf & "                             SERIALINVENTORY ON RESERVEINVENTORY.Reserve_Inv_Detail_No = SERIALINVENTORY.Reserve_ID AND RESERVEINVENTORY.Company_id = SERIALINVENTORY.Company_id")
            strSQLString.Append(VbCrLf & "                 WHERE (COALESCE (SERIALINVENTORY.Serial_Location, SERIALINVENTORY.Serial_IN_Location) IS NOT NULL) AND (RESERVEINVENTORY.Company_id = " & company_id & ")) AS bComplete INNER JOIN ")
            strSQLString.Append(VbCrLf & "                             eSC_MS00_Reserve ON bComplete.Reserve_No = eSC_MS00_Reserve.Reserve_No AND bComplete.Company_id = eSC_MS00_Reserve.Company_id INNER JOIN")
            strSQLString.Append(VbCrLf & "                             eSC_MS00_Item ON bComplete.Reserve_Inv_Item_Code = eSC_MS00_Item.Item_Code AND bComplete.Company_id = eSC_MS00_Item.Company_id INNER JOIN")
            ' This is a nested join. The trailing ON joins RECEIVEINVENTORY to the whole chain
            ' through SERIALTXN's receive id, so each serial's receive record supplies the cost,
            ' PO number and remark.
            strSQLString.Append(VbCrLf & "                             SERIALTXN ON bComplete.Serial_No = SERIALTXN.Serial_No AND bComplete.Company_id = SERIALTXN.Company_id ON ")
            strSQLString.Append(VbCrLf & "                             RECEIVEINVENTORY.Receive_Inv_ID = SERIALTXN.Receive_Inv_ID AND RECEIVEINVENTORY.Company_ID = SERIALTXN.Company_id")
            strSQLString.Append(VbCrLf & "WHERE     (eSC_MS00_Reserve.Reserve_Active = 0) AND (eSC_MS00_Reserve.Reserve_Closed = 0) AND (eSC_MS00_Reserve.Company_id = " & company_id & ")")
            strSQLString.Append(VbCrLf & "ORDER BY bComplete.Reserve_No")

            dbconn.OpenDB()
            sqlda_ReserveInfo_UPLOAD.SelectCommand = New SqlClient.SqlCommand
            sqlda_ReserveInfo_UPLOAD.SelectCommand.Connection = dbconn.DBConnection
            sqlda_ReserveInfo_UPLOAD.SelectCommand.CommandText = strSQLString.ToString
            sqlda_ReserveInfo_UPLOAD.Fill(dsGetReserveInfo_UPLOAD, "eSC_MS00_Reserve")

            sqlda_ReserveInfo_UPLOAD.Dispose()
            dbconn.CloseDB()
            strSQLString = Nothing
        Catch ex As Exception
            sqlda_ReserveInfo_UPLOAD.Dispose()
            dbconn.CloseDB()
            strSQLString = Nothing
        End Try

        Return dsGetReserveInfo_UPLOAD
    End Function

    ''' <summary>
    ''' Returns serial-level reservation details for one company: serial, both locations, item, UOM,
    ''' reserved quantity, reserve date and receive data, ordered by reservation number. whereclause
    ''' is appended after AND as raw SQL, so it must be a bare condition that uses the joined
    ''' tables' names.
    ''' </summary>
    Public Function Get_Reserve_Stock_Info(ByRef dbconn As DBsetting, ByVal company_id As Integer, Optional ByVal whereclause As String = "") As DataSet
        Try
            sqlda_ReserveInfo_UPLOAD = New System.Data.SqlClient.SqlDataAdapter
            dsGetReserveInfo_UPLOAD = New System.Data.DataSet
            strSQLString = New StringBuilder

            strSQLString.Append("SELECT DISTINCT SERIALINVENTORY.Serial_No,RESERVEINVENTORY.Reserve_Inv_Qty,")
            strSQLString.Append(vbCrLf & "SERIALINVENTORY.Serial_Location,SERIALINVENTORY.Serial_IN_Location,")
            strSQLString.Append(vbCrLf & "RESERVEINVENTORY.Reserve_Inv_Item_Code,RESERVEINVENTORY.Reserve_Inv_Uom,")
            strSQLString.Append(vbCrLf & "eSC_MS00_Reserve.Reserve_Date,ISNULL(RECEIVEINVENTORY.Item_Remark,'') AS Item_Remark,")
            strSQLString.Append(vbCrLf & "RECEIVEINVENTORY.PO_No,RECEIVEINVENTORY.WX_Cost,RESERVEINVENTORY.Reserve_No")
            strSQLString.Append(vbCrLf & "FROM	      SERIALTXN ")
            strSQLString.Append(vbCrLf & "INNER JOIN  RECEIVEINVENTORY ON RECEIVEINVENTORY.Receive_Inv_ID = SERIALTXN.Receive_Inv_ID AND RECEIVEINVENTORY.Company_id = SERIALTXN.Company_id")
            strSQLString.Append(vbCrLf & "INNER JOIN  SERIALINVENTORY  ON SERIALINVENTORY.Serial_No = SERIALTXN.Serial_No AND SERIALINVENTORY.Company_id = SERIALTXN.Company_id")
            strSQLString.Append(vbCrLf & "INNER JOIN  RESERVEINVENTORY ON SERIALINVENTORY.Reserve_ID = RESERVEINVENTORY.Reserve_Inv_Detail_No AND SERIALINVENTORY.Company_id = RESERVEINVENTORY.Company_id")
            strSQLString.Append(vbCrLf & "INNER JOIN eSC_MS00_Reserve ON eSC_MS00_Reserve.Reserve_No = RESERVEINVENTORY.Reserve_No And eSC_MS00_Reserve.Company_id = RESERVEINVENTORY.Company_id")
            strSQLString.Append(vbCrLf & "WHERE eSC_MS00_Reserve.Company_id =" & company_id)
            ' A Nothing whereclause throws here and the catch returns the empty DataSet. The
            ' default empty string just skips the extra condition.
            If whereclause.Trim <> String.Empty Then
                strSQLString.Append(vbCrLf & "AND " & whereclause)
            End If
            strSQLString.Append(vbCrLf & "ORDER BY RESERVEINVENTORY.Reserve_No")

            dbconn.OpenDB()
            sqlda_ReserveInfo_UPLOAD.SelectCommand = New SqlClient.SqlCommand
            sqlda_ReserveInfo_UPLOAD.SelectCommand.Connection = dbconn.DBConnection
            sqlda_ReserveInfo_UPLOAD.SelectCommand.CommandText = strSQLString.ToString
            sqlda_ReserveInfo_UPLOAD.Fill(dsGetReserveInfo_UPLOAD, "eSC_MS00_Reserve")

            sqlda_ReserveInfo_UPLOAD.Dispose()
            dbconn.CloseDB()
            strSQLString = Nothing
        Catch ex As Exception
            dbconn.CloseDB()
            sqlda_ReserveInfo_UPLOAD.Dispose()
            strSQLString = Nothing
        End Try

        Return dsGetReserveInfo_UPLOAD
    End Function

    ''' <summary>
    ''' Queues a header for Save. Call this once, and AddDetailsRow once per line, before Save.
    ''' </summary>
    Public Sub AddMasterRow(ByVal DataRow As StockReleaseTable)
        ListOfMasterTable.Add(DataRow)
    End Sub

    Public Sub AddDetailsRow(ByVal DataRow As StockReleaseDetailsTable)
        ListOfDetailsTable.Add(DataRow)
    End Sub

    ''' <summary>
    ''' Writes the queued release in one transaction. It returns 1 on success, -1 when there is
    ''' nothing to write or any exception occurs, -11 when the batch affected no rows, or the
    ''' negative intRet of the OUT transaction. The order is fixed: look up the field settings,
    ''' build the whole batch before opening the connection, open it, run BEGIN TRANSACTION plus the
    ''' batch, optionally post the OUT transaction, then COMMIT or ROLLBACK on that same connection.
    ''' </summary>
    Public Function Save(ByRef dbconn As DBsetting, ByVal company_id As Integer, Optional ByVal retrieve_stock As Boolean = False) As Integer
        Dim Value As Integer
        Dim sqlstr As String = ""
        Dim dsRetrieve As New DataSet
        Dim dsRetrieveAddtional As New DataSet
        Dim dsAdvancedSearchInfo As New DataSet
        Try
            With dbconn
                ' Uses gintCompanyID rather than the company_id argument. The result is only
                ' passed on to the OUT transaction.
                dsAdvancedSearchInfo = Common.LookupINField(.DBConnection, gintCompanyID, False, True, True)
            End With

            ' Both DataSets are passed ByRef. With retrieve_stock True the builder replaces them
            ' with new tables filled from the detail rows. An empty string means no rows were
            ' queued or the build failed.
            sqlstr = BuildString_InsertStockReleaseDetails(dbconn, company_id, retrieve_stock, dsRetrieve, dsRetrieveAddtional)
            If sqlstr.Trim = String.Empty Then Return -1

            dbconn.OpenDB()
            sqlda_ReserveInfo_UPLOAD = New System.Data.SqlClient.SqlDataAdapter
            sqlda_ReserveInfo_UPLOAD.InsertCommand = New SqlCommand
            sqlda_ReserveInfo_UPLOAD.InsertCommand.Connection = dbconn.DBConnection
            sqlda_ReserveInfo_UPLOAD.InsertCommand.CommandType = CommandType.Text
            ' The batch opens the transaction itself, and it stays open on this connection. The
            ' later COMMIT or ROLLBACK must therefore run on the same connection before CloseDB.
            sqlda_ReserveInfo_UPLOAD.InsertCommand.CommandText = "BEGIN TRANSACTION ; " & sqlstr.Trim

            ' Counts the rows affected across all statements in the batch, so a successful
            ' StockRelease insert alone makes the count positive.
            Value = sqlda_ReserveInfo_UPLOAD.InsertCommand.ExecuteNonQuery

            If Value > 0 Then
                If retrieve_stock Then
                    Dim OUTInfo As New OUTConfirmInfo

                    OUTInfo.strUser = gCurUserEnt.UserID
                    OUTInfo.dsAddInfo = dsRetrieveAddtional
                    OUTInfo.dsRetrieveList = dsRetrieve
                    OUTInfo.dsAdvancedSearchInfo = dsAdvancedSearchInfo
                    OUTInfo.intCompanyID = gintCompanyID
                    OUTInfo.strTxnType = "OUT"

                    ' Runs while the release transaction is still open on dbconn, so its outcome
                    ' decides whether the release is kept.
                    ConfirmOUTResult = clsStockRetrieve.InsertOUTTransaction(OUTInfo, dbconn)

                    ' A Nothing result counts as success and falls through to the commit.
                    If Not ConfirmOUTResult Is Nothing AndAlso ConfirmOUTResult.intRet < 0 Then
                        sqlda_ReserveInfo_UPLOAD.InsertCommand.CommandText = "ROLLBACK TRANSACTION ;"
                        sqlda_ReserveInfo_UPLOAD.InsertCommand.ExecuteNonQuery()
                        sqlda_ReserveInfo_UPLOAD.Dispose()
                        dbconn.CloseDB()
                        dsRetrieveAddtional = Nothing
                        dsRetrieve = Nothing
                        Return ConfirmOUTResult.intRet
                    End If
                End If

                ' Reached when the batch wrote rows and either no retrieval was asked for or the
                ' OUT transaction did not fail.
                sqlda_ReserveInfo_UPLOAD.InsertCommand.CommandText = "COMMIT TRANSACTION ;"
                sqlda_ReserveInfo_UPLOAD.InsertCommand.ExecuteNonQuery()
                sqlda_ReserveInfo_UPLOAD.Dispose()
                dbconn.CloseDB()
                dsRetrieveAddtional = Nothing
                dsRetrieve = Nothing
            Else
                sqlda_ReserveInfo_UPLOAD.InsertCommand.CommandText = "ROLLBACK TRANSACTION ;"
                sqlda_ReserveInfo_UPLOAD.InsertCommand.ExecuteNonQuery()
                sqlda_ReserveInfo_UPLOAD.Dispose()
                dbconn.CloseDB()
                dsRetrieveAddtional = Nothing
                dsRetrieve = Nothing
                ' Rolled back because nothing was written. The -11 tells this case apart from the
                ' -1 of an exception.
                Return -11
            End If
        Catch ex As Exception
            ' Exceptions from the build lookup, the batch, the OUT transaction or the commit all
            ' end here with -1.
            sqlda_ReserveInfo_UPLOAD.Dispose()
            dbconn.CloseDB()
            dsRetrieveAddtional = Nothing
            dsRetrieve = Nothing
            Return -1
        End Try


        Return 1
    End Function

    ''' <summary>
    ''' Turns the first queued master row and every queued detail row into one SQL text batch. With
    ''' retrieve_stock True it also fills the two retrieve DataSets for the OUT transaction. For
    ''' each detail line it appends the detail INSERT, then two reservation updates that only touch
    ''' rows when the line has no serial, then, for serialized lines, the statements from
    ''' BuildString_UpdStockAndInvenotyReserveQty. It returns an empty string when either list is
    ''' empty or anything throws, and in the latter case it closes dbconn.
    ''' </summary>
    Public Function BuildString_InsertStockReleaseDetails(ByRef dbconn As DBsetting, ByVal company_id As Integer, Optional ByVal retrieve_stock As Boolean = False, Optional ByRef dsRetrieve As DataSet = Nothing, Optional ByRef dsRetrieveAddtional As DataSet = Nothing) As String
        Dim sqlstr As New StringBuilder
        Dim row As DataRow
        Dim row1 As DataRow
        Dim dblReleaseQty As Double
        Dim dblReserveQty As Double
        Dim DataRow As StockReleaseTable
        Dim DataRowDetails As StockReleaseDetailsTable
        Dim strSerial As String
        Try
            ' Both a header and at least one detail line are needed. Save turns the empty result
            ' into -1.
            If ListOfMasterTable.Count = 0 Then
                Return ""
            End If
            If ListOfDetailsTable.Count = 0 Then
                Return ""
            End If
            ' New DataSets replace whatever the caller passed ByRef, so Save sees the filled
            ' tables once this returns.
            If retrieve_stock Then
                dsRetrieve = CreateStockRetrieveTable()
                dsRetrieveAddtional = CreateAdditionalStockRetrieveTable()
            End If
            ' The ArrayList holds boxed structures. This reads a copy of the first one, and any
            ' further master rows are ignored.
            DataRow = ListOfMasterTable.Item(0)
            With DataRow
                sqlstr.Append("INSERT INTO StockRelease")
                sqlstr.Append(vbCrLf & "(Txn_No,Create_UserID,Create_Datetime,Remark,Tnx_status_id,Company_ID,")
                sqlstr.Append(vbCrLf & "Reserve_Col1,Reserve_Col2,Reserve_Col3,Reserve_Col4,Reserve_Col5,Reserve_Col6,Reserve_Col7,Reserve_Col8,Reserve_Col9,")
                sqlstr.Append(vbCrLf & "Reserve_Col10,Reserve_Col11,Reserve_Col12,Reserve_Col13,Reserve_Col14,Reserve_Col15) values")
                sqlstr.Append(vbCrLf & "(")
                ' The values must follow the order of the column list above. A new column needs
                ' its value added at the same position.
                If .intTxnNo.ToString <> String.Empty Then
                    sqlstr.Append(.intTxnNo)
                Else
                    sqlstr.Append("Null")
                End If
                sqlstr.Append(vbCrLf & ",")
                ' Trim throws if the user id is Nothing, and the catch then returns an empty
                ' string.
                If .strCreatorUserID.Trim <> String.Empty Then
                    ' Text values are written as N'...' Unicode literals with quotes doubled by
                    ' Replacesinglequote, so it's becomes N'it''s'.
                    sqlstr.Append("N'")
                    sqlstr.Append(Replacesinglequote(.strCreatorUserID))
                    sqlstr.Append("'")
                Else
                    sqlstr.Append("Null")
                End If
                sqlstr.Append(vbCrLf & ",")
                ' A Nothing strCreatorDatetime or strRemark also throws on ToString, which ends
                ' the build.
                If .strCreatorDatetime.ToString <> String.Empty Then
                    sqlstr.Append(.strCreatorDatetime)
                Else
                    sqlstr.Append("Null")
                End If
                sqlstr.Append(vbCrLf & ",")
                If .strRemark.ToString <> String.Empty Then
                    sqlstr.Append("N'")
                    sqlstr.Append(Replacesinglequote(.strRemark))
                    sqlstr.Append("'")
                Else
                    sqlstr.Append("Null")
                End If
                sqlstr.Append(vbCrLf & ",")
                If .strTxnStatusID.ToString <> String.Empty Then
                    sqlstr.Append(.strTxnStatusID)
                Else
                    sqlstr.Append("Null")
                End If
                sqlstr.Append(vbCrLf & ",")
                If .intCompanyID.ToString <> String.Empty Then
                    sqlstr.Append(.intCompanyID)
                Else
                    sqlstr.Append("Null")
                End If
                sqlstr.Append(vbCrLf & ",")
                ' The reserve text columns accept Nothing as well as an empty string, and both are
                ' written as Null.
                If .StrReserveCol1 Is Nothing OrElse .StrReserveCol1.ToString = String.Empty Then
                    sqlstr.Append("Null")
                Else
                    sqlstr.Append("N'")
                    sqlstr.Append(Replacesinglequote(.StrReserveCol1))
                    sqlstr.Append("'")
                End If
                sqlstr.Append(vbCrLf & ",")
                If .StrReserveCol2 Is Nothing OrElse .StrReserveCol2.ToString = String.Empty Then
                    sqlstr.Append("Null")
                Else
                    sqlstr.Append("N'")
                    sqlstr.Append(Replacesinglequote(.StrReserveCol2))
                    sqlstr.Append("'")
                End If
                sqlstr.Append(vbCrLf & ",")
                If .StrReserveCol3 Is Nothing OrElse .StrReserveCol3.ToString = String.Empty Then
                    sqlstr.Append("Null")
                Else
                    sqlstr.Append("N'")
                    sqlstr.Append(Replacesinglequote(.StrReserveCol3))
                    sqlstr.Append("'")
                End If
                sqlstr.Append(vbCrLf & ",")
                If .StrReserveCol4 Is Nothing OrElse .StrReserveCol4.ToString = String.Empty Then
                    sqlstr.Append("Null")
                Else
                    sqlstr.Append("N'")
                    sqlstr.Append(Replacesinglequote(.StrReserveCol4))
                    sqlstr.Append("'")
                End If
                sqlstr.Append(vbCrLf & ",")
                If .StrReserveCol5 Is Nothing OrElse .StrReserveCol5.ToString = String.Empty Then
                    sqlstr.Append("Null")
                Else
                    sqlstr.Append("N'")
                    sqlstr.Append(Replacesinglequote(.StrReserveCol5))
                    sqlstr.Append("'")
                End If
                sqlstr.Append(vbCrLf & ",")
                If .StrReserveCol6 Is Nothing OrElse .StrReserveCol6.ToString = String.Empty Then
                    sqlstr.Append("Null")
                Else
                    sqlstr.Append("N'")
                    sqlstr.Append(Replacesinglequote(.StrReserveCol6))
                    sqlstr.Append("'")
                End If
                sqlstr.Append(vbCrLf & ",")
                If .StrReserveCol7 Is Nothing OrElse .StrReserveCol7.ToString = String.Empty Then
                    sqlstr.Append("Null")
                Else
                    sqlstr.Append("N'")
                    sqlstr.Append(Replacesinglequote(.StrReserveCol7))
                    sqlstr.Append("'")
                End If
                sqlstr.Append(vbCrLf & ",")
                If .StrReserveCol8 Is Nothing OrElse .StrReserveCol8.ToString = String.Empty Then
                    sqlstr.Append("Null")
                Else
                    sqlstr.Append("N'")
                    sqlstr.Append(Replacesinglequote(.StrReserveCol8))
                    sqlstr.Append("'")
                End If
                sqlstr.Append(vbCrLf & ",")
                ' Boolean.ToString gives True or False, so this writes 1 or 0.
                If .bReserveCol9.ToString.ToUpper = "TRUE" Then
                    sqlstr.Append("1")
                Else
                    sqlstr.Append("0")
                End If
                sqlstr.Append(vbCrLf & ",")
                If .bReserveCol10.ToString.ToUpper = "TRUE" Then
                    sqlstr.Append("1")
                Else
                    sqlstr.Append("0")
                End If
                sqlstr.Append(vbCrLf & ",")
                ' When the value equals the midnight literal or its text is empty, Null is
                ' written. Otherwise the date goes in as a quoted yyyy-MM-dd literal, which drops
                ' any time of day.
                If .dtReserveCol11 = "#12:00:00 AM#" OrElse .dtReserveCol11.ToString = String.Empty Then
                    sqlstr.Append("Null")
                Else
                    sqlstr.Append("'")
                    sqlstr.Append(Format(.dtReserveCol11, gsFormatDatetoString))
                    sqlstr.Append("'")
                End If
                sqlstr.Append(vbCrLf & ",")
                If .dtReserveCol12 = "#12:00:00 AM#" OrElse .dtReserveCol12.ToString = String.Empty Then
                    sqlstr.Append("Null")
                Else
                    sqlstr.Append("'")
                    sqlstr.Append(Format(.dtReserveCol12, gsFormatDatetoString))
                    sqlstr.Append("'")
                End If
                sqlstr.Append(vbCrLf & ",")
                ' Doubles are appended as unquoted numbers, so a zero is written as 0.
                If .dblReserveCol13.ToString <> String.Empty Then
                    sqlstr.Append(.dblReserveCol13)
                Else
                    sqlstr.Append("Null")
                End If
                sqlstr.Append(vbCrLf & ",")
                If .dblReserveCol14.ToString <> String.Empty Then
                    sqlstr.Append(.dblReserveCol14)
                Else
                    sqlstr.Append("Null")
                End If
                sqlstr.Append(vbCrLf & ",")
                If .strReserveCol15 Is Nothing OrElse .strReserveCol15.ToString = String.Empty Then
                    sqlstr.Append("Null")
                Else
                    sqlstr.Append("N'")
                    sqlstr.Append(Replacesinglequote(.strReserveCol15))
                    sqlstr.Append("'")
                End If
                sqlstr.Append(")")
                ' Each detail row appends its own group of statements, and all of them run in the
                ' one batch that Save wraps in a transaction.
                For i As Integer = 0 To ListOfDetailsTable.Count - 1
                    ' Reset for every line so values from the previous line never reach this
                    ' line's update statements.
                    dblReleaseQty = 0
                    dblReserveQty = 0
                    strSerial = ""
                    ' Passed to the reservation updates as the line number. It is overwritten with
                    ' the row's intReserveNo below.
                    Dim intReserveNo As Integer = -1
                    DataRowDetails = ListOfDetailsTable.Item(i)
                    With DataRowDetails
                        sqlstr.Append(vbCrLf & "INSERT INTO StockReleaseDetails")
                        sqlstr.Append(vbCrLf & "(Txn_No,Reserve_ID,Reserve_No, Location_Code, Serial_No, Item_Code,Item_Desc,Reserve_Qty,Release_Qty,UOM,Txn_Task,Item_Remark,Item_Status_ID) VALUES")
                        sqlstr.Append(vbCrLf & "(")
                        If .intTxnNo.ToString <> String.Empty Then
                            sqlstr.Append(.intTxnNo)
                        Else
                            sqlstr.Append("Null")
                        End If
                        sqlstr.Append(vbCrLf & ",")
                        If .intReserveID.ToString <> String.Empty Then
                            sqlstr.Append(.intReserveID)
                        Else
                            sqlstr.Append("Null")
                        End If
                        sqlstr.Append(vbCrLf & ",")
                        If .intReserveNo.ToString <> String.Empty Then
                            sqlstr.Append(.intReserveNo)
                            intReserveNo = .intReserveNo
                        Else
                            sqlstr.Append("Null")
                        End If
                        sqlstr.Append(vbCrLf & ",")
                        If .strLocationCode.ToString <> String.Empty Then
                            sqlstr.Append("N'")
                            sqlstr.Append(Replacesinglequote(.strLocationCode))
                            sqlstr.Append("'")
                        Else
                            sqlstr.Append("Null")
                        End If
                        sqlstr.Append(vbCrLf & ",")
                        If .strSerialNo.ToString <> String.Empty Then
                            sqlstr.Append("N'")
                            sqlstr.Append(Replacesinglequote(.strSerialNo))
                            sqlstr.Append("'")
                            ' Kept so the two follow-up updates can tell serialized lines from
                            ' plain ones.
                            strSerial = .strSerialNo
                        Else
                            sqlstr.Append("Null")
                            strSerial = ""
                        End If
                        sqlstr.Append(vbCrLf & ",")
                        If .strItemCode.ToString <> String.Empty Then
                            sqlstr.Append("N'")
                            sqlstr.Append(Replacesinglequote(.strItemCode))
                            sqlstr.Append("'")
                        Else
                            sqlstr.Append("Null")
                        End If
                        sqlstr.Append(vbCrLf & ",")
                        If .strItemDesc.ToString <> String.Empty Then
                            sqlstr.Append("N'")
                            sqlstr.Append(Replacesinglequote(.strItemDesc))
                            sqlstr.Append("'")
                        Else
                            sqlstr.Append("Null")
                        End If
                        sqlstr.Append(vbCrLf & ",")

                        ' The reserve quantity is only recorded in the detail row. The release
                        ' quantity is what drives every stock update.
                        If .dblReserveQty.ToString <> String.Empty Then
                            sqlstr.Append(.dblReserveQty)
                            dblReserveQty = .dblReserveQty
                        Else
                            sqlstr.Append("Null")
                            dblReserveQty = 0
                        End If
                        sqlstr.Append(vbCrLf & ",")
                        If .dblReleaseQty.ToString <> String.Empty Then
                            sqlstr.Append(.dblReleaseQty)
                            dblReleaseQty = .dblReleaseQty
                        Else
                            sqlstr.Append("Null")
                            dblReleaseQty = 0
                        End If

                        sqlstr.Append(vbCrLf & ",")
                        If .strUOM.ToString <> String.Empty Then
                            sqlstr.Append("N'")
                            sqlstr.Append(Replacesinglequote(.strUOM))
                            sqlstr.Append("'")
                        Else
                            sqlstr.Append("Null")
                        End If
                        sqlstr.Append(vbCrLf & ",")
                        If .strTxnTask.ToString <> String.Empty Then
                            sqlstr.Append("N'")
                            sqlstr.Append(Replacesinglequote(.strTxnTask))
                            sqlstr.Append("'")
                        Else
                            sqlstr.Append("Null")
                        End If

                        sqlstr.Append(vbCrLf & ",")
                        If .strItemRemark.ToString <> String.Empty Then
                            sqlstr.Append("N'")
                            sqlstr.Append(Replacesinglequote(.strItemRemark))
                            sqlstr.Append("'")
                        Else
                            sqlstr.Append("Null")
                        End If

                        sqlstr.Append(vbCrLf & ",")
                        If .strItemStatusID.ToString <> String.Empty Then
                            sqlstr.Append(.strItemStatusID)
                        Else
                            sqlstr.Append("Null")
                        End If
                    End With
                    sqlstr.Append(")")

                    ' Takes the release quantity off the reservation line when it has no serial.
                    ' The order matters, because the next statement copies the reduced
                    ' Reserve_Inv_Qty; in the other order it would copy the old figure.
                    sqlstr.Append(BuildString_UpdReserveQtyWithNoSerial(intReserveNo, strSerial, dblReleaseQty))

                    ' Runs in the same batch just after the reduction, so the outstanding,
                    ' invoiced and delivered quantities follow the new reserved quantity.
                    sqlstr.Append(BuildString_UpdReservedToOutstand(intReserveNo, strSerial))

                    ' Serialized lines are handled here instead. The helper queries the database
                    ' now, while the SQL is being built, and adds nothing when it finds no
                    ' matching stock. The transaction number becomes the SERIALTXN Ref_No.
                    If DataRowDetails.strSerialNo.ToString <> String.Empty Then
                        With DataRowDetails
                            sqlstr.Append(BuildString_UpdStockAndInvenotyReserveQty(dbconn.DBConnection, .strSerialNo, .strItemCode, .strUOM, .dblReleaseQty, company_id, True, DataRow.intTxnNo.ToString))
                        End With
                    End If

                    'add the record to the retrieve dataset
                    If retrieve_stock Then
                        ' Each line adds one TMP_Record row. Task_Qty is the release quantity, and
                        ' the retrieved UOM is the line's own UOM.
                        If dsRetrieve Is Nothing OrElse dsRetrieve.Tables.Count <= 0 Then

                        Else
                            row = dsRetrieve.Tables(0).NewRow
                            row("Location") = DataRowDetails.strLocationCode
                            row("Item_Code") = DataRowDetails.strItemCode
                            row("Serial_No") = DataRowDetails.strSerialNo
                            row("UOM") = DataRowDetails.strUOM
                            row("Task_Qty") = DataRowDetails.dblReleaseQty
                            row("Retrieved_UOM") = DataRowDetails.strUOM
                            dsRetrieve.Tables(0).Rows.Add(row)
                        End If
                    End If
                Next
            End With

            'add the record to the retrieve dataset
            If retrieve_stock Then
                ' One TMP_Additional row per release, not one per line.
                If dsRetrieveAddtional Is Nothing OrElse dsRetrieveAddtional.Tables.Count <= 0 Then

                Else
                    row1 = dsRetrieveAddtional.Tables(0).NewRow
                    ' Column lookup by name falls back to ignoring case, so fld2 finds the Fld2
                    ' column.
                    row1("Fld1") = "MOB"
                    row1("fld2") = "Inventory Retrieval from MOB"
                    row1("Fld3") = "YES"
                    row1("Fld4") = ""
                    dsRetrieveAddtional.Tables(0).Rows.Add(row1)
                End If
            End If

        Catch ex As Exception
            ' Closes the connection that was passed in, even though this method did not open it.
            dbconn.CloseDB()
            Return ""
        End Try


        Return sqlstr.ToString
    End Function

    ''' <summary>
    ''' Builds the SQL for one serialized release line: set the lot quantity, log a SERIALTXN row,
    ''' reduce the reservation, and subtract converted quantities from inventory. It first queries
    ''' the database for the serial's unreleased stock rows in the given UOM, and no rows means an
    ''' empty string with no statements for this line. With OpenConnection True it opens sqlconn for
    ''' that query and closes it afterwards, also in the Finally, so sqlconn must be closed on
    ''' entry; opening an already open SqlConnection throws.
    ''' </summary>
    Public Function BuildString_UpdStockAndInvenotyReserveQty(ByRef sqlconn As SqlConnection, ByVal serial_no As String, ByVal item_code As String, ByVal uom As String, ByVal release_qty As Double, ByVal company_id As Integer, Optional ByVal OpenConnection As Boolean = True, Optional ByVal refno As String = "") As String
        Dim strSQL As StringBuilder
        Dim dsGetInfo As DataSet
        Dim sqlcmd As SqlCommand

        sqlda_ReserveInfo_UPLOAD = New System.Data.SqlClient.SqlDataAdapter
        strSQL = New StringBuilder
        dsGetInfo = New DataSet

        Try
            Dim value As Object
            Try
                ' When no item code is given, it is read from the serial master, but only for a
                ' serial whose Serial_status is 0.
                If Trim(item_code) = String.Empty Then
                    sqlcmd = New SqlCommand
                    sqlcmd.Connection = sqlconn
                    sqlcmd.CommandText = "Select item_code From eSC_MS00_Serial Where serial_no = '" & Replacesinglequote(serial_no) & "' and Company_id = " & company_id & " and Serial_status = 0"
                    value = sqlcmd.ExecuteScalar
                    If Not value Is Nothing AndAlso Not Convert.IsDBNull(value) Then
                        item_code = value.ToString
                    End If
                End If

                strSQL.Append(vbCrLf & "select DISTINCT eSC_MS00_Serial.Serial_No, INVENTORY.Location_Code, INVENTORY.Lot_No, INVENTORY.Actual_Qty as Stock_Qty, INVENTORY.UOM as Stock_UOM,  ")
                strSQL.Append(vbCrLf & "INV_STATUS.Reserve_Inv_Qty as Reserve_Qty , INV_STATUS.reserve_inv_uom as Reserve_Inv_uom , RECEIVEINVENTORY.Receive_Inv_ID,RECEIVEINVENTORY.Convert_Rate ,RECEIVEINVENTORY.Receive_Date, RECEIVEINVENTORY.UOM as uom ")
                strSQL.Append(vbCrLf & "from eSC_MS00_Serial with (nolock) inner join RECEIVEINVENTORY with (nolock) on eSC_MS00_Serial.Serial_No = RECEIVEINVENTORY.Serial_No and eSC_MS00_Serial.Company_id = RECEIVEINVENTORY.Company_id inner join INVENTORY with (nolock) on RECEIVEINVENTORY.INV_DETAIL_NO  = INVENTORY.Inv_Detail_No and RECEIVEINVENTORY.Company_id = INVENTORY.Company_id ")
                ' Only reservation lines in this UOM with a status other than 4 or 5 count.
                ' Serials marked OUT, or with a non-zero Serial_Status, are left out.
                strSQL.Append(vbCrLf & "inner join (select RESERVEINVENTORY.Reserve_Inv_Item_Code,RESERVEINVENTORY.Reserve_Inv_Qty,RESERVEINVENTORY.reserve_inv_uom,RESERVEINVENTORY.Reserve_Inv_Detail_No,RESERVEINVENTORY.Company_id from RESERVEINVENTORY with (nolock) where RESERVEINVENTORY.Reserve_Inv_Uom = '" & Replacesinglequote(uom) & "' and Reserve_Inv_Status_id NOT IN (4,5)) as INV_STATUS on RECEIVEINVENTORY.Receive_Inv_ID = INV_STATUS.Reserve_Inv_Detail_No And RECEIVEINVENTORY.Company_id = INV_STATUS.Company_id ")
                strSQL.Append(vbCrLf & "where (INV_STATUS.Reserve_Inv_Item_Code = '" & Replacesinglequote(item_code) & "') and (eSC_MS00_Serial.STATUES <> 'OUT') and (eSC_MS00_Serial.Serial_Status = 0) and eSC_MS00_Serial.Company_id = " & company_id)

                If OpenConnection Then sqlconn.Open()

                sqlda_ReserveInfo_UPLOAD.SelectCommand = New SqlClient.SqlCommand
                sqlda_ReserveInfo_UPLOAD.SelectCommand.Connection = sqlconn
                sqlda_ReserveInfo_UPLOAD.SelectCommand.CommandText = strSQL.ToString
                sqlda_ReserveInfo_UPLOAD.Fill(dsGetInfo, "eSC_MS00_Reserve")

                sqlda_ReserveInfo_UPLOAD.Dispose()
                If OpenConnection Then sqlconn.Close()

                ' An empty lookup means there is nothing to release for this serial, and the
                ' caller appends nothing.
                If dsGetInfo Is Nothing OrElse dsGetInfo.Tables.Count = 0 OrElse dsGetInfo.Tables(0).Rows.Count <= 0 Then
                    Return ""
                End If

                strSQL = New StringBuilder
                ' Sets the lot quantity to the released amount rather than subtracting it. SQL
                ' rounds the amount to gintDecimalPlace places.
                strSQL.Append(vbCrLf & "update LOTTXN set LOTTXN.Qty = ROUND(" & release_qty & ", " & gintDecimalPlace & ") where (LOTTXN.serial_no = '" & Replacesinglequote(serial_no) & "') and Company_id = " & company_id & " ;")
                strSQL.Append(vbCrLf & "insert into SERIALTXN (Serial_No, Qty, Create_UserID, Ref_No, Create_Datetime) values (N'" & Replacesinglequote(serial_no) & "', " & release_qty & ", N'" & Replacesinglequote(gCurUserEnt.UserID) & "', N'" & Replacesinglequote(refno) & "', GETDATE()) ;")
                ' Applies to every reservation line of this item and UOM in the company, not just
                ' one reservation.
                strSQL.Append(vbCrLf & "update RESERVEINVENTORY set Outstand_Qty = ROUND(Outstand_Qty - " & release_qty & ", " & gintDecimalPlace & "), Reserve_Inv_Qty = ROUND(Reserve_Inv_Qty - " & release_qty & ", " & gintDecimalPlace & ")")
                strSQL.Append(" where (Reserve_Inv_Item_Code = '" & Replacesinglequote(item_code) & "') and (Reserve_Inv_Uom = '" & Replacesinglequote(uom) & "') and (Company_id = " & company_id & ") ;")
                With dsGetInfo.Tables("eSC_MS00_Reserve")
                    For i As Integer = 0 To .Rows.Count - 1
                        ' Inventory is kept in the stock UOM, so the release is multiplied by the
                        ' receive record's Convert_Rate. For example, releasing 2 with a
                        ' Convert_Rate of 12 subtracts 24 from Actual_Qty and Convert_UOM at that
                        ' row's location. One update is added for each lookup row.
                        strSQL.Append(vbCrLf & "update INVENTORY set INVENTORY.Actual_Qty = ROUND(INVENTORY.Actual_Qty - " & release_qty * CDbl(.Rows(i)("Convert_Rate")) & ", " & gintDecimalPlace & "), INVENTORY.Convert_UOM = ROUND(INVENTORY.Convert_UOM - " & release_qty * CDbl(.Rows(i)("Convert_Rate")) & ", " & gintDecimalPlace & ")")
                        strSQL.Append(" where Item_Code = '" & Replacesinglequote(item_code) & "' and Location_Code = '" & Replacesinglequote(.Rows(i)("Location_Code").ToString) & "' and (Company_id = " & company_id & ") ;")
                    Next
                End With

            Catch ex As Exception
                ' Any failure, such as a Null Convert_Rate in CDbl, drops the whole block for this
                ' line by returning an empty string.
                sqlda_ReserveInfo_UPLOAD.Dispose()
                strSQL = Nothing
                Return ""
            End Try

        Finally
            If OpenConnection Then sqlconn.Close()
        End Try


        Return strSQL.ToString

    End Function

    ''' <summary>
    ''' Runs the same lookup and builds the same statements as
    ''' BuildString_UpdStockAndInvenotyReserveQty. It returns an SqlCommand whose text uses named
    ''' parameters and whose connection is sqlconn; the command has not been run. It returns Nothing
    ''' where the string version returns an empty string: no matching stock, or any exception.
    ''' </summary>
    Public Function SqlCommand_UpdStockAndInvenotyReserveQty(ByRef sqlconn As SqlConnection, ByVal serial_no As String, ByVal item_code As String, ByVal uom As String, ByVal release_qty As Double, ByVal company_id As Integer, Optional ByVal OpenConnection As Boolean = True, Optional ByVal refno As String = "") As SqlCommand
        Dim strSQL As StringBuilder
        Dim dsGetInfo As DataSet
        Dim sqlcmd As SqlCommand

        sqlda_ReserveInfo_UPLOAD = New System.Data.SqlClient.SqlDataAdapter
        strSQL = New StringBuilder
        dsGetInfo = New DataSet
        sqlcmd = New SqlCommand

        Try
            Dim value As Object
            Try
                With sqlcmd
                    ' All parameters are declared up front with DBNull so later steps can set them
                    ' by name. The same command object serves the lookups and the returned
                    ' statements.
                    .Parameters.Add("@item_code", SqlDbType.NVarChar, gdAutoStrSize).Value = DBNull.Value
                    .Parameters.Add("@company_id", SqlDbType.Int).Value = DBNull.Value
                    .Parameters.Add("@uom", SqlDbType.NVarChar, gdAutoStrSize).Value = DBNull.Value
                    .Parameters.Add("@user", SqlDbType.NVarChar, gdAutoStrSize).Value = DBNull.Value
                    .Parameters.Add("@release_qty", SqlDbType.Float).Value = DBNull.Value
                    .Parameters.Add("@decimal_place", SqlDbType.Int).Value = DBNull.Value
                    .Parameters.Add("@refno", SqlDbType.NVarChar, gdAutoStrSize).Value = DBNull.Value
                    .Parameters.Add("@receive_dvc", SqlDbType.Float).Value = DBNull.Value
                    .Parameters.Add("@location_code", SqlDbType.NVarChar, gdAutoStrSize).Value = DBNull.Value
                    .Parameters.Add("@serial_no", SqlDbType.NVarChar, gdAutoStrSize).Value = DBNull.Value
                End With
                ' Unlike the string version, this serial lookup has no Serial_status filter.
                If Trim(item_code) = String.Empty Then
                    With sqlcmd
                        .Parameters("@serial_no").Value = Replacesinglequote(serial_no)
                        .Parameters("@company_id").Value = company_id
                        .Connection = sqlconn
                        .CommandText = "Select item_code From eSC_MS00_Serial Where serial_no = @serial_no and Company_id = @company_id"
                        value = .ExecuteScalar
                        If Not value Is Nothing AndAlso Not Convert.IsDBNull(value) Then
                            item_code = value.ToString
                        End If
                    End With
                End If

                ' The text is cleared before reuse, but the parameter values set for the lookup
                ' stay on the command.
                sqlcmd.CommandText = String.Empty
                With sqlcmd
                    .Parameters("@uom").Value = Replacesinglequote(uom)
                    .Parameters("@item_code").Value = Replacesinglequote(item_code)
                    .Parameters("@company_id").Value = company_id
                End With
                strSQL.Append(vbCrLf & "select DISTINCT eSC_MS00_Serial.Serial_No, INVENTORY.Location_Code, INVENTORY.Lot_No, INVENTORY.Actual_Qty as Stock_Qty, INVENTORY.UOM as Stock_UOM,  ")
                strSQL.Append(vbCrLf & "INV_STATUS.Reserve_Inv_Qty as Reserve_Qty , INV_STATUS.reserve_inv_uom as Reserve_Inv_uom , RECEIVEINVENTORY.Receive_Inv_ID,RECEIVEINVENTORY.Convert_Rate ,RECEIVEINVENTORY.Receive_Date, RECEIVEINVENTORY.UOM as uom ")
                strSQL.Append(vbCrLf & "from eSC_MS00_Serial with (nolock) inner join RECEIVEINVENTORY with (nolock) on eSC_MS00_Serial.Serial_No = RECEIVEINVENTORY.Serial_No and eSC_MS00_Serial.Company_id = RECEIVEINVENTORY.Company_id inner join INVENTORY with (nolock) on RECEIVEINVENTORY.INV_DETAIL_NO  = INVENTORY.Inv_Detail_No and RECEIVEINVENTORY.Company_id = INVENTORY.Company_id ")
                strSQL.Append(vbCrLf & "inner join (select RESERVEINVENTORY.Reserve_Inv_Item_Code,RESERVEINVENTORY.Reserve_Inv_Qty,RESERVEINVENTORY.reserve_inv_uom,RESERVEINVENTORY.Reserve_Inv_Detail_No,RESERVEINVENTORY.Company_id from RESERVEINVENTORY with (nolock) where RESERVEINVENTORY.Reserve_Inv_Uom = @uom and Reserve_Inv_Status_id NOT IN (4,5)) as INV_STATUS on RECEIVEINVENTORY.Receive_Inv_ID = INV_STATUS.Reserve_Inv_Detail_No And RECEIVEINVENTORY.Company_id = INV_STATUS.Company_id ")
                strSQL.Append(vbCrLf & "where (INV_STATUS.Reserve_Inv_Item_Code = @item_code) and (eSC_MS00_Serial.STATUES <> 'OUT') and (eSC_MS00_Serial.Serial_Status = 0) and eSC_MS00_Serial.Company_id = @company_id")

                If OpenConnection Then sqlconn.Open()

                sqlcmd.Connection = sqlconn
                sqlcmd.CommandText = strSQL.ToString
                ' The adapter runs this same command, so the lookup uses the parameter values
                ' already set on it.
                sqlda_ReserveInfo_UPLOAD.SelectCommand = sqlcmd
                sqlda_ReserveInfo_UPLOAD.Fill(dsGetInfo, "eSC_MS00_Reserve")

                sqlda_ReserveInfo_UPLOAD.Dispose()
                If OpenConnection Then sqlconn.Close()

                If dsGetInfo Is Nothing OrElse dsGetInfo.Tables.Count = 0 OrElse dsGetInfo.Tables(0).Rows.Count <= 0 Then
                    Return Nothing
                End If

                strSQL = New StringBuilder
                sqlcmd.CommandText = String.Empty
                With sqlcmd
                    ' Values for the update batch. @receive_dvc and @location_code are set per
                    ' lookup row in the loop below.
                    .Parameters("@release_qty").Value = release_qty
                    .Parameters("@decimal_place").Value = gintDecimalPlace
                    .Parameters("@serial_no").Value = Replacesinglequote(serial_no)
                    .Parameters("@company_id").Value = company_id
                    .Parameters("@user").Value = Replacesinglequote(gCurUserEnt.UserID)
                    .Parameters("@item_code").Value = Replacesinglequote(item_code)
                    .Parameters("@uom").Value = Replacesinglequote(uom)
                    .Parameters("@receive_dvc").Value = DBNull.Value
                    .Parameters("@refno").Value = Replacesinglequote(refno)
                    .Parameters("@location_code").Value = DBNull.Value
                End With
                strSQL.Append(vbCrLf & "update LOTTXN set LOTTXN.Qty = ROUND(@release_qty, @decimal_place) where (LOTTXN.serial_no = @serial_no) and Company_id = @company_id ;")
                strSQL.Append(vbCrLf & "insert into SERIALTXN (Serial_No, Qty, Create_UserID, Ref_No, Create_Datetime) values (@serial_no, @release_qty, @user, @refno, GETDATE()) ;")
                strSQL.Append(vbCrLf & "update RESERVEINVENTORY set Outstand_Qty = ROUND(Outstand_Qty - @release_qty, @decimal_place), Reserve_Inv_Qty = ROUND(Reserve_Inv_Qty - @release_qty, @decimal_place)")
                strSQL.Append(" where (Reserve_Inv_Item_Code = @item_code) and (Reserve_Inv_Uom = @uom) and (Company_id = @company_id) ;")
                With dsGetInfo.Tables("eSC_MS00_Reserve")
                    For i As Integer = 0 To .Rows.Count - 1
                        sqlcmd.Parameters("@receive_dvc").Value = CDbl(.Rows(i)("Convert_Rate"))
                        sqlcmd.Parameters("@location_code").Value = Replacesinglequote(.Rows(i)("Location_Code").ToString)
                        strSQL.Append(vbCrLf & "update INVENTORY set INVENTORY.Actual_Qty = ROUND(INVENTORY.Actual_Qty - @release_qty * @receive_dvc, @decimal_place), INVENTORY.Convert_UOM = ROUND(INVENTORY.Convert_UOM - @release_qty * @receive_dvc, @decimal_place)")
                        strSQL.Append(" where Item_Code = @item_code and Location_Code = @location_code and (Company_id = @company_id) ;")
                    Next
                End With
                ' The command is returned with this text and with sqlconn as its connection, and
                ' the caller runs it.
                sqlcmd.CommandText = strSQL.ToString

            Catch ex As Exception
                sqlda_ReserveInfo_UPLOAD.Dispose()
                strSQL = Nothing
                Return Nothing
            End Try

        Finally
            ' When this method owns the connection, it closes sqlconn on every exit path, so a
            ' caller running the returned command must open it again.
            If OpenConnection Then sqlconn.Close()
        End Try


        Return sqlcmd

    End Function

    ''' <summary>
    ''' Produces an update that takes the release quantity off one reservation line's
    ''' Reserve_Inv_Qty. The trailing condition compares the serial text with an empty string inside
    ''' SQL, so the statement only changes rows when the line has no serial. For serial S1 it reads
    ''' N'S1' = N'' and matches nothing.
    ''' </summary>
    Private Function BuildString_UpdReserveQtyWithNoSerial(ByVal line_no As Integer, ByVal serial_no As String, ByVal release_qty As Double) As String
        BuildString_UpdReserveQtyWithNoSerial = "" & vbCrLf & _
                    "update RESERVEINVENTORY set Reserve_Inv_Qty = Reserve_Inv_Qty - " & release_qty & vbCrLf & _
                    "where Reserve_Inv_Detail_No = '" & line_no & "'" & vbCrLf & _
                    "and N'" & Replacesinglequote(serial_no) & "' = N'' ;"

    End Function

    ''' <summary>
    ''' Copies the line's current Reserve_Inv_Qty into Outstand_Qty, InvoicedQty and DeliverQty,
    ''' with the same serial guard as the reduction. Because it comes after the reduction,
    ''' Reserve_Inv_Qty 10 with a release of 4 leaves 6, and all three columns become 6.
    ''' </summary>
    Private Function BuildString_UpdReservedToOutstand(ByVal line_no As Integer, ByVal serial_no As String) As String
        BuildString_UpdReservedToOutstand = "" & vbCrLf & _
                    "update RESERVEINVENTORY set " & vbCrLf & _
                    "Outstand_Qty = Reserve_Inv_Qty, InvoicedQty = Reserve_Inv_Qty, DeliverQty = Reserve_Inv_Qty" & vbCrLf & _
                    "where Reserve_Inv_Detail_No = '" & line_no & "'" & vbCrLf & _
                    "and N'" & Replacesinglequote(serial_no) & "' = N'' ;"

    End Function

    ''' <summary>
    ''' Builds the empty TMP_Record table that the builder fills, one row per detail line, and that
    ''' Save hands to the OUT transaction as dsRetrieveList. The columns are added without a type,
    ''' so they hold strings.
    ''' </summary>
    Public Function CreateStockRetrieveTable() As DataSet
        Dim ds As New DataSet
        ds.Tables.Add("TMP_Record")
        ds.Tables("TMP_Record").Columns.Add("Record_No")
        ds.Tables("TMP_Record").Columns.Add("Doc_No")
        ds.Tables("TMP_Record").Columns.Add("Doc_Detail_No")

        ds.Tables("TMP_Record").Columns.Add("Location")
        ds.Tables("TMP_Record").Columns.Add("Item_Code")
        ds.Tables("TMP_Record").Columns.Add("Serial_No")
        ds.Tables("TMP_Record").Columns.Add("Lot_No")
        ds.Tables("TMP_Record").Columns.Add("Stock_Qty")
        ds.Tables("TMP_Record").Columns.Add("UOM")

        ds.Tables("TMP_Record").Columns.Add("Task_Qty")
        ds.Tables("TMP_Record").Columns.Add("Retrieved_Qty")
        ds.Tables("TMP_Record").Columns.Add("Retrieved_UOM")

        Return ds
    End Function

    ''' <summary>
    ''' Builds the empty TMP_Additional table for the single header row of the OUT transaction. This
    ''' class leaves the customer and remark columns empty.
    ''' </summary>
    Public Function CreateAdditionalStockRetrieveTable() As DataSet
        Dim ds As New DataSet
        ds.Tables.Add("TMP_Additional")
        ds.Tables("TMP_Additional").Columns.Add("Fld1")
        ds.Tables("TMP_Additional").Columns.Add("Fld2")
        ds.Tables("TMP_Additional").Columns.Add("Fld3")
        ds.Tables("TMP_Additional").Columns.Add("Customer_Name")
        ds.Tables("TMP_Additional").Columns.Add("Customer_Address")
        ds.Tables("TMP_Additional").Columns.Add("Fld4")
        ds.Tables("TMP_Additional").Columns.Add("Customer_Code")
        ds.Tables("TMP_Additional").Columns.Add("Remark")

        Return ds
    End Function

#Region "Members the SQL builders use"
    ''' <summary>Text for a quoted SQL value: each ' doubled.</summary>
    Private Shared Function Replacesinglequote(ByVal value As String) As String
        Return FixQuote(value)
    End Function

    ''' <summary>Date format of the dates written into the SQL text.</summary>
    Private Const gsFormatDatetoString As String = "yyyy-MM-dd"

    ''' <summary>Size of the text parameters.</summary>
    Private Const gdAutoStrSize As Integer = 255

    ''' <summary>Decimal places the released quantities are rounded to.</summary>
    Private Shared ReadOnly Property gintDecimalPlace As Integer
        Get
            ' Read every time SQL is built, so the rounding follows the current g_DecimalPlace.
            Return g_DecimalPlace
        End Get
    End Property

    ''' <summary>The logged-in user, who releases the stock.</summary>
    Private Shared ReadOnly Property gCurUserEnt As ClsUserManager
        Get
            ' Read when SQL is built. Its UserID goes into SERIALTXN rows, and Save also uses it
            ' for the OUT transaction.
            Return g_CurrentUser
        End Get
    End Property
#End Region

End Class

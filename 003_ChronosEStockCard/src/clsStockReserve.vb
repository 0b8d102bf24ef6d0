' Reserves stock for one transaction by turning queued header and detail rows into a single SQL
' batch and running it inside one transaction, and also lists stock that can be reserved. Callers
' queue one header row with AddMasterRow and detail rows with AddDetailsRow, then call Save, which
' gets the batch text from BuildString_InsertStockReserveDetails. That builder writes one
' StockReserveHeader insert from the first header row and one StockReserveDetails insert per
' detail row. For detail rows with a serial number it also appends the quantity updates from
' BuildString_UpdStockAndInvenotyReserveQty. Values are embedded as SQL text, with strings passed
' through SplitApostrophe and quoted. The adapter field da2Load is shared and may be replaced by
' the query methods, so Save uses whichever adapter instance the build left in it.
Imports System.Data.SqlClient
Imports System.Text

Public Class clsStockReserve
    ''' <summary>
    ''' Result of Get_Stock_Info; rebuilt on each call and returned to the caller even after a
    ''' failure.
    ''' </summary>
    Private ds2Load As DataSet
    ''' <summary>
    ''' Shared adapter: Get_Stock_Info and BuildString_UpdStockAndInvenotyReserveQty each assign a
    ''' new one, and Save then hangs its insert command on whatever instance is current.
    ''' </summary>
    Private da2Load As New SqlDataAdapter
    Private sSQL As StringBuilder
    ''' <summary>
    ''' Header rows from AddMasterRow; only element 0 is written by the builder. Neither list is
    ''' cleared anywhere in this class, so queued rows stay for every later build.
    ''' </summary>
    Private ArrayStockReserveTable As New ArrayList
    ''' <summary>
    ''' Detail rows from AddDetailsRow, each written as one StockReserveDetails insert in the order
    ''' added.
    ''' </summary>
    Private ArrayStockReserveDetailsTable As New ArrayList

    ''' <summary>
    ''' Values for one StockReserveHeader row. The builder writes them in a fixed order that differs
    ''' from the field order here: txn no, creator user, creator datetime, customer, remark, status,
    ''' company, then the fifteen reserve columns.
    ''' </summary>
    Structure StockReserveTable
        Dim intTxnNo As Integer
        Dim strCreatorUserID As String
        Dim strCreatorDatetime As String
        Dim strRemark As String
        Dim strCustomerID As String
        Dim intCompanyID As Integer
        Dim strTxnStatusID As Integer

        'Additional
        Dim StrReserveCol1 As String
        Dim StrReserveCol2 As String
        Dim StrReserveCol3 As String
        Dim StrReserveCol4 As String
        Dim StrReserveCol5 As String
        Dim StrReserveCol6 As String
        Dim StrReserveCol7 As String
        Dim StrReserveCol8 As String
        ''' <summary>
        ''' Written as bit 1 when True and 0 otherwise.
        ''' </summary>
        Dim bReserveCol9 As Boolean
        Dim bReserveCol10 As Boolean
        ''' <summary>
        ''' An unset Date equals the string "12:00:00 AM" in the builder's test and becomes NULL;
        ''' any other value is written as year-month-day only.
        ''' </summary>
        Dim dtReserveCol11 As Date
        Dim dtReserveCol12 As Date
        Dim dblReserveCol13 As Double
        Dim dblReserveCol14 As Double
        Dim strReserveCol15 As String
    End Structure

    ''' <summary>
    ''' Values for one StockReserveDetails row; the insert order is txn no, location, serial, item
    ''' code, description, available qty, reserve qty, UOM, task, remark, status, then a constant 1.
    ''' </summary>
    Structure StockReserveDetailsTable
        Dim intTxnNo As Integer
        Dim strItemCode As String
        Dim strItemDesc As String
        Dim strSerialNo As String
        Dim strLocationCode As String
        Dim dblAvailableQty As Double
        ''' <summary>
        ''' Also the quantity added to the reserved totals by the stock-update statements, scaled by
        ''' unit_qty for StkReserveitem.
        ''' </summary>
        Dim dblReserveQty As Double
        Dim strUOM As String
        Dim strItemStatusID As Integer
        Dim strItemRemark As String
        Dim strTxnTask As String
    End Structure

    ''' <summary>
    ''' Returns the in-stock rows of Stock for one company, sorted by item code, in a table named
    ''' "Stock". A non-blank whereclause is appended after AND as raw SQL, so it must be a complete
    ''' condition such as strLocationCode='A1'. Errors are swallowed: the connection is closed and
    ''' the new DataSet is returned, possibly without a Stock table.
    ''' </summary>
    Public Function Get_Stock_Info(ByRef dbconn As DBsetting, ByVal company_id As Integer, Optional ByVal whereclause As String = "") As DataSet
        Try
            da2Load = New SqlDataAdapter
            ds2Load = New DataSet()
            sSQL = New StringBuilder
            sSQL.Append("SELECT intTxnNo, strItemCode, strItemDesc, strSerialNo,")
            sSQL.Append(" strLocationCode, dblAvailableQty, strUOM,")
            ' Chk and ReservedQtyB are not read from the table: every row gets false and 0, giving
            ' the returned DataTable two extra columns of those types.
            sSQL.Append(" strItemStatusID, strItemRemark, CAST(0 AS bit) AS Chk, CAST(0 AS float) AS ReservedQtyB")
            ' Only rows with positive intStockQty are listed; company_id is an Integer, so it is
            ' written as plain digits.
            sSQL.Append(" FROM Stock a WHERE intStockQty > 0 AND intCompanyID=" & company_id)
            If whereclause.Trim <> "" Then
                sSQL.Append(" AND " & whereclause)
            End If
            sSQL.Append(" ORDER BY strItemCode")

            dbconn.OpenDB()
            da2Load.SelectCommand = New SqlCommand
            da2Load.SelectCommand.Connection = dbconn.DBConnection
            da2Load.SelectCommand.CommandText = sSQL.ToString
            da2Load.Fill(ds2Load, "Stock")
            da2Load.Dispose()
            dbconn.CloseDB()
            sSQL = Nothing
        Catch ex As Exception
            da2Load.Dispose()
            dbconn.CloseDB()
            sSQL = Nothing
        End Try
        Return ds2Load
    End Function

    ''' <summary>
    ''' Queues a header row; only the first one queued is ever written.
    ''' </summary>
    Public Sub AddMasterRow(ByVal DataRow As StockReserveTable)
        ArrayStockReserveTable.Add(DataRow)
    End Sub

    ''' <summary>
    ''' Queues a detail row; every queued row is written.
    ''' </summary>
    Public Sub AddDetailsRow(ByVal DataRow As StockReserveDetailsTable)
        ArrayStockReserveDetailsTable.Add(DataRow)
    End Sub

    ''' <summary>
    ''' Writes the queued reservation in one transaction and returns True only when the batch
    ''' reported at least one affected row and was committed. The batch text is built before the
    ''' connection is opened, because the builder's stock-update step opens and closes
    ''' dbconn.DBConnection itself. No queued rows, or a failed build, gives empty text and False
    ''' with no write to the database.
    ''' </summary>
    Public Function Save(ByRef dbconn As DBsetting, ByVal company_id As Integer) As Boolean
        Save = False
        Try
            Dim sInsertSQL As String = BuildString_InsertStockReserveDetails(dbconn, company_id)
            If sInsertSQL.Trim = "" Then
                Save = False
                Exit Function
            End If
            Dim intRowAff As Integer
            dbconn.OpenDB()
            da2Load.InsertCommand = New SqlCommand
            da2Load.InsertCommand.Connection = dbconn.DBConnection
            da2Load.InsertCommand.CommandType = CommandType.Text
            ' The transaction is opened inside the batch, and SET DATEFORMAT dmy makes the server
            ' read quoted date strings in day-month-year order. The transaction stays open on this
            ' connection until the next command commits or rolls it back.
            da2Load.InsertCommand.CommandText = "BEGIN TRAN SET DATEFORMAT dmy " & sInsertSQL
            ' ExecuteNonQuery returns the total rows affected by the batch's statements, so any
            ' successful insert makes this positive.
            intRowAff = da2Load.InsertCommand.ExecuteNonQuery

            If intRowAff > 0 Then ' update Completed
                ' The commit runs as a separate command on the same open connection, so the
                ' connection must not be closed between the two calls.
                da2Load.InsertCommand.CommandText = "COMMIT TRAN"
                da2Load.InsertCommand.ExecuteNonQuery()
                da2Load.Dispose()
                dbconn.CloseDB()
            Else
                ' A batch that affected no rows is undone and reported as False.
                da2Load.InsertCommand.CommandText = "ROLLBACK TRAN"
                da2Load.InsertCommand.ExecuteNonQuery()
                da2Load.Dispose()
                dbconn.CloseDB()
                Return False
            End If

            Return True
        Catch ex As Exception
            ' Any exception ends here, with the connection closed and False returned.
            da2Load.Dispose()
            dbconn.CloseDB()
            Save = False
        End Try
    End Function

    ''' <summary>
    ''' Builds the whole reservation batch as text: the header insert, then for each detail row its
    ''' insert and, when it has a serial number, its stock-update statements. Returns "" when either
    ''' list is empty or anything throws, which Save treats as nothing to save. The inserts have no
    ''' column list, so the values must match each table's column order exactly.
    ''' </summary>
    Public Function BuildString_InsertStockReserveDetails(ByRef dbconn As DBsetting, ByVal company_id As Integer) As String
        BuildString_InsertStockReserveDetails = ""
        Dim sSQL As New StringBuilder
        If ArrayStockReserveTable.Count = 0 _
        Or ArrayStockReserveDetailsTable.Count = 0 Then
            Return ""
        End If

        Try
            Dim intArr2 As Integer

            ' Only the first header row is used; its intTxnNo is also passed as the reference
            ' number for every detail's updates.
            Dim ReserveHeaderTable As StockReserveTable = ArrayStockReserveTable(0)
            With ReserveHeaderTable
                sSQL.Append("INSERT INTO StockReserveHeader")
                sSQL.Append(" VALUES (")

                If Not .intTxnNo.ToString = "" Then 'intTxnNo
                    sSQL.Append(.intTxnNo)
                Else
                    sSQL.Append("NULL")
                End If

                sSQL.Append(",")
                ' Strings are quoted and passed through SplitApostrophe; an empty value is written
                ' as NULL.
                If .strCreatorUserID.Trim <> "" Then 'strCreatorUserID, nvarchar(20)
                    sSQL.Append("'")
                    sSQL.Append(SplitApostrophe(.strCreatorUserID))
                    sSQL.Append("'")
                Else
                    sSQL.Append("NULL")
                End If

                ' The creator datetime is quoted as given; Save's SET DATEFORMAT dmy decides how
                ' the server reads it, so the text should be in day/month/year order.
                sSQL.Append(",'")
                If Not .strCreatorDatetime.ToString = "" Then 'strCreatorDatetime, smalldatetime
                    sSQL.Append(SplitApostrophe(.strCreatorDatetime))
                Else
                    sSQL.Append("NULL")
                End If

                sSQL.Append("',")
                If Not .strCustomerID.ToString = "" Then 'strCustomerID, nvarchar(20)
                    sSQL.Append("'")
                    sSQL.Append(SplitApostrophe(.strCustomerID))
                    sSQL.Append("'")
                Else
                    sSQL.Append("NULL")
                End If

                sSQL.Append(",")
                If Not .strRemark.ToString = "" Then 'strRemark, nvarchar(150)
                    sSQL.Append("'")
                    sSQL.Append(SplitApostrophe(.strRemark))
                    sSQL.Append("'")
                Else
                    sSQL.Append("NULL")
                End If

                sSQL.Append(",")
                If Not .strTxnStatusID.ToString = "" Then 'strTxnStatusID, int
                    sSQL.Append(.strTxnStatusID)
                Else
                    sSQL.Append("NULL")
                End If

                sSQL.Append(",")
                If Not .intCompanyID.ToString = "" Then 'intCompanyID, int
                    sSQL.Append(.intCompanyID)
                Else
                    sSQL.Append("NULL")
                End If

                ''strReserveCol1
                sSQL.Append(",")
                ' Reserve columns 1 to 8 share this pattern: Nothing or empty becomes NULL, and
                ' anything else is escaped and quoted.
                If .StrReserveCol1 Is Nothing OrElse .StrReserveCol1.ToString = "" Then
                    sSQL.Append("NULL")
                Else
                    sSQL.Append("'")
                    sSQL.Append(SplitApostrophe(.StrReserveCol1))
                    sSQL.Append("'")
                End If

                ''strReserveCol2
                sSQL.Append(",")
                If .StrReserveCol2 Is Nothing OrElse .StrReserveCol2.ToString = "" Then
                    sSQL.Append("NULL")
                Else
                    sSQL.Append("'")
                    sSQL.Append(SplitApostrophe(.StrReserveCol2))
                    sSQL.Append("'")
                End If

                ''strReserveCol3
                sSQL.Append(",")
                If .StrReserveCol3 Is Nothing OrElse .StrReserveCol3.ToString = "" Then
                    sSQL.Append("NULL")
                Else
                    sSQL.Append("'")
                    sSQL.Append(SplitApostrophe(.StrReserveCol3))
                    sSQL.Append("'")
                End If

                ''strReserveCol4
                sSQL.Append(",")
                If .StrReserveCol4 Is Nothing OrElse .StrReserveCol4.ToString = "" Then
                    sSQL.Append("NULL")
                Else
                    sSQL.Append("'")
                    sSQL.Append(SplitApostrophe(.StrReserveCol4))
                    sSQL.Append("'")
                End If

                ''strReserveCol5
                sSQL.Append(",")
                If .StrReserveCol5 Is Nothing OrElse .StrReserveCol5.ToString = "" Then
                    sSQL.Append("NULL")
                Else
                    sSQL.Append("'")
                    sSQL.Append(SplitApostrophe(.StrReserveCol5))
                    sSQL.Append("'")
                End If

                ''strReserveCol6
                sSQL.Append(",")
                If .StrReserveCol6 Is Nothing OrElse .StrReserveCol6.ToString = "" Then
                    sSQL.Append("NULL")
                Else
                    sSQL.Append("'")
                    sSQL.Append(SplitApostrophe(.StrReserveCol6))
                    sSQL.Append("'")
                End If

                ''strReserveCol7
                sSQL.Append(",")
                If .StrReserveCol7 Is Nothing OrElse .StrReserveCol7.ToString = "" Then
                    sSQL.Append("NULL")
                Else
                    sSQL.Append("'")
                    sSQL.Append(SplitApostrophe(.StrReserveCol7))
                    sSQL.Append("'")
                End If

                ''strReserveCol8
                sSQL.Append(",")
                If .StrReserveCol8 Is Nothing OrElse .StrReserveCol8.ToString = "" Then
                    sSQL.Append("NULL")
                Else
                    sSQL.Append("'")
                    sSQL.Append(SplitApostrophe(.StrReserveCol8))
                    sSQL.Append("'")
                End If

                ''bReserveCol9 bit
                sSQL.Append(",")
                ' Boolean.ToString gives "True" or "False", so this writes 1 for True and 0 for
                ' False.
                If .bReserveCol9.ToString.ToUpper = "TRUE" Then
                    sSQL.Append("1")
                Else
                    sSQL.Append("0")
                End If

                ''bReserveCol10 bit
                sSQL.Append(",")
                If .bReserveCol10.ToString.ToUpper = "TRUE" Then
                    sSQL.Append("1")
                Else
                    sSQL.Append("0")
                End If

                ''dtReserveCol11 datetime
                sSQL.Append(",")
                ' Comparing the Date with the string "12:00:00 AM" converts the string to the
                ' default Date value, so an unset field becomes NULL. Any other value is written
                ' as year-month-day only, which drops the time part.
                If .dtReserveCol11 = "12:00:00 AM" OrElse .dtReserveCol11.ToString = "" Then
                    sSQL.Append("NULL")
                Else
                    sSQL.Append("'")
                    sSQL.Append(Format(.dtReserveCol11, FORMAT_ISODATE))
                    sSQL.Append("'")
                End If

                ''dtReserveCol12 datetime
                sSQL.Append(",")
                If .dtReserveCol12 = "12:00:00 AM" OrElse .dtReserveCol12.ToString = "" Then
                    sSQL.Append("NULL")
                Else
                    sSQL.Append("'")
                    sSQL.Append(Format(.dtReserveCol12, FORMAT_ISODATE))
                    sSQL.Append("'")
                End If

                ''dblReserveCol13 float
                sSQL.Append(",")
                If Not .dblReserveCol13.ToString = "" Then
                    sSQL.Append(.dblReserveCol13)
                Else
                    sSQL.Append("NULL")
                End If

                ''dblReserveCol14 float
                sSQL.Append(",")
                If Not .dblReserveCol14.ToString = "" Then
                    sSQL.Append(.dblReserveCol14)
                Else
                    sSQL.Append("NULL")
                End If

                ''strReserveCol15
                sSQL.Append(",")
                ' Same NULL rule as columns 1 to 8, with the test written the other way round.
                If Not .strReserveCol15 Is Nothing AndAlso .strReserveCol15.ToString <> "" Then
                    sSQL.Append("'")
                    sSQL.Append(SplitApostrophe(.strReserveCol15))
                    sSQL.Append("'")
                Else
                    sSQL.Append("NULL")
                End If

                ' Statements are separated by semicolons, so the whole batch runs as one command
                ' text.
                sSQL.Append(");")

                ' One insert per queued detail row, in the order the rows were added.
                For intArr2 = 0 To ArrayStockReserveDetailsTable.Count - 1
                    Dim ReserveDetailsTable As StockReserveDetailsTable = ArrayStockReserveDetailsTable(intArr2)
                    With ReserveDetailsTable
                        sSQL.Append("INSERT INTO StockReserveDetails")
                        sSQL.Append(" VALUES (")

                        If Not .intTxnNo.ToString = "" Then 'intTxnNo,int
                            sSQL.Append(.intTxnNo)
                        Else
                            sSQL.Append("NULL")
                        End If

                        sSQL.Append(",")
                        If Not .strLocationCode.ToString = "" Then 'strLocationCode, nvarchar(20)
                            sSQL.Append("'")
                            sSQL.Append(SplitApostrophe(.strLocationCode))
                            sSQL.Append("'")
                        Else
                            sSQL.Append("NULL")
                        End If

                        sSQL.Append(",")
                        If Not .strSerialNo.ToString = "" Then 'strSerialNo, nvarchar(20)
                            sSQL.Append("'")
                            sSQL.Append(SplitApostrophe(.strSerialNo))
                            sSQL.Append("'")
                        Else
                            sSQL.Append("NULL")
                        End If

                        sSQL.Append(",")
                        If Not .strItemCode.ToString = "" Then 'strItemCode, nvarchar(20)
                            sSQL.Append("'")
                            sSQL.Append(SplitApostrophe(.strItemCode))
                            sSQL.Append("'")
                        Else
                            sSQL.Append("NULL")
                        End If

                        sSQL.Append(",")
                        If Not .strItemDesc.ToString = "" Then 'strItemDesc, nvarchar(50)
                            sSQL.Append("'")
                            sSQL.Append(SplitApostrophe(.strItemDesc))
                            sSQL.Append("'")
                        Else
                            sSQL.Append("NULL")
                        End If

                        sSQL.Append(",")
                        If Not .dblAvailableQty.ToString = "" Then 'dblAvailableQty, float
                            sSQL.Append(.dblAvailableQty)
                        Else
                            sSQL.Append("NULL")
                        End If

                        sSQL.Append(",")
                        If Not .dblReserveQty.ToString = "" Then 'dblReserveQty, float
                            sSQL.Append(.dblReserveQty)
                        Else
                            sSQL.Append("NULL")
                        End If

                        sSQL.Append(",")
                        If Not .strUOM.ToString = "" Then 'strUOM, nvarchar(15)
                            sSQL.Append("'")
                            sSQL.Append(SplitApostrophe(.strUOM))
                            sSQL.Append("'")
                        Else
                            sSQL.Append("NULL")
                        End If

                        sSQL.Append(",")
                        If Not .strTxnTask.ToString = "" Then 'strTxnTask, nvarchar(15)
                            sSQL.Append("'")
                            sSQL.Append(SplitApostrophe(.strTxnTask))
                            sSQL.Append("'")
                        Else
                            sSQL.Append("NULL")
                        End If

                        sSQL.Append(",")
                        If Not .strItemRemark.ToString = "" Then 'strItemRemark, nvarchar(150)
                            sSQL.Append("'")
                            sSQL.Append(SplitApostrophe(.strItemRemark))
                            sSQL.Append("'")
                        Else
                            sSQL.Append("NULL")
                        End If

                        sSQL.Append(",")
                        If Not .strItemStatusID.ToString = "" Then 'strItemStatusID, int
                            sSQL.Append(.strItemStatusID)
                        Else
                            sSQL.Append("NULL")
                        End If

                        ' The last StockReserveDetails column is always 1 for rows written here.
                        sSQL.Append(",1);")

                        ' Only rows with a serial number get the stock-update statements, appended
                        ' straight after their own insert. If the helper finds no UOM rows or
                        ' fails, it adds nothing and the insert still goes in.
                        If Not .strSerialNo.ToString = "" Then
                            ' The helper opens and closes dbconn.DBConnection itself
                            ' (OpenConnection True), which is why Save builds the batch before
                            ' calling OpenDB.
                            sSQL.Append(BuildString_UpdStockAndInvenotyReserveQty(dbconn.DBConnection, .strSerialNo, .strItemCode, .strUOM _
                                                                                  , .dblReserveQty, company_id, True, ReserveHeaderTable.intTxnNo.ToString))
                        End If
                    End With
                Next
            End With
        Catch ex As Exception
            ' Any failure discards the partial text, so Save sees an empty batch.
            sSQL = Nothing
            Return ""
        End Try
        Return sSQL.ToString
    End Function

    ''' <summary>
    ''' Returns the statements that record a reservation of reserve_qty for one serial number. It
    ''' returns "" when the item has no StockUOMDetails row with positive unit_qty for uom, and on
    ''' any error. It runs its SELECTs itself but only returns the UPDATE and INSERT text, which
    ''' Save executes inside its transaction. With OpenConnection True it opens sqlconn for its
    ''' query and closes it again, including on error.
    ''' </summary>
    Public Function BuildString_UpdStockAndInvenotyReserveQty(ByRef sqlconn As SqlConnection _
                                                             , ByVal serial_no As String, ByVal item_code As String, ByVal uom As String, ByVal reserve_qty As Double _
                                                             , ByVal company_id As Integer, Optional ByVal OpenConnection As Boolean = True, Optional ByVal refno As String = "") As String
        da2Load = New SqlDataAdapter
        Dim sSQL As New StringBuilder
        Dim ds2Ref As New DataSet

        Try
            ' A blank item code is looked up from Stock by serial number and company; if nothing
            ' is found, the code stays blank.
            If Trim(item_code) = String.Empty Then
                Dim sda2Get As SqlCommand = New SqlCommand
                sda2Get.Connection = sqlconn
                sda2Get.CommandText = "SELECT item_code FROM stock WHERE serial_no='" & SplitApostrophe(serial_no) _
                                    & "' AND intCompanyID=" & company_id & " "
                Dim rItm As Object = sda2Get.ExecuteScalar
                If rItm IsNot Nothing AndAlso Not (Convert.IsDBNull(rItm)) Then
                    item_code = rItm.ToString
                End If
            End If

            ' Collects the conversion rows for this item and UOM; each row's unit_qty scales one
            ' per-serial update below.
            sSQL.Append("SELECT serial_no, unit_qty")
            sSQL.Append(" FROM StockUOMDetails")
            sSQL.Append(" WHERE isnull(unit_qty,0) > 0")
            sSQL.Append(" AND uom = '" & SplitApostrophe(uom) & "'")
            sSQL.Append(" AND item_code = '" & SplitApostrophe(item_code) & "' AND intCompanyID = " & company_id)

            If OpenConnection Then
                sqlconn.Open()
            End If
            da2Load.SelectCommand = New SqlCommand
            da2Load.SelectCommand.Connection = sqlconn
            da2Load.SelectCommand.CommandText = sSQL.ToString
            da2Load.Fill(ds2Ref, "StockUOM")
            da2Load.Dispose()

            If OpenConnection Then
                sqlconn.Close()
            End If

            ' No conversion rows means no statements at all, so the Stock and StkReserve tables
            ' are left unchanged for this detail.
            If ds2Ref Is Nothing OrElse ds2Ref.Tables.Count = 0 OrElse ds2Ref.Tables(0).Rows.Count <= 0 Then
                Return ""
            End If

            sSQL = New StringBuilder()
            ' Adds reserve_qty to the serial's reserved quantity, treating a NULL total as 0, and
            ' stamps the time.
            sSQL.Append("UPDATE Stock SET intReservedQty = (isnull(intReservedQty,0) + " & reserve_qty & "), dtReserved = '" & CurrentDateTime & "' WHERE serial_no = '" & SplitApostrophe(serial_no) & "' AND intCompanyID = " & company_id & ";")
            ' Logs the reservation with the serial, the quantity, the current user and the
            ' reference number, in that column order.
            sSQL.Append("INSERT INTO StkReserveSn VALUES('" & SplitApostrophe(serial_no) & "'," & reserve_qty & ",'" & SplitApostrophe(CurrentUser.UserID) & "','" & SplitApostrophe(refno) & "');")
            ' At UOM level the same quantity moves from available to reserved.
            sSQL.Append("UPDATE StkReserveUom SET ReservedQty = (isnull(ReservedQty,0) + " & reserve_qty & "), dtReserved = '" & CurrentDateTime & "', AvailableQty = (isnull(AvailableQty,0) - " & reserve_qty & "), dtModified = '" & CurrentDateTime & "'")
            sSQL.Append(" WHERE item_code = '" & SplitApostrophe(item_code) & "' AND uom = '" & SplitApostrophe(uom) & "' AND intCompanyID = " & company_id & ";")

            Dim dtnew2Ref As DataTable = ds2Ref.Tables.Item("StockUOM")
            Dim intRs As Integer
            ' For each conversion row the quantity is scaled: reserve_qty 2 with unit_qty 12 adds
            ' 24 to ReservedQty and takes 24 from AvailableQty of the StkReserveitem row with that
            ' row's serial_no.
            For intRs = 0 To dtnew2Ref.Rows.Count - 1
                sSQL.Append("UPDATE StkReserveitem SET ReservedQty = (isnull(ReservedQty,0) + " & reserve_qty * CType(dtnew2Ref.Rows(intRs)("unit_qty"), Double) & "), dtReserved = '" & CurrentDateTime & "', AvailableQty = (isnull(AvailableQty,0) - " & reserve_qty * CType(dtnew2Ref.Rows(intRs)("unit_qty"), Double) & "), dtModified = '" & CurrentDateTime & "'")
                sSQL.Append(" WHERE item_code = '" & SplitApostrophe(item_code) & "' AND serial_no = '" & SplitApostrophe(dtnew2Ref.Rows(intRs)("serial_no").ToString) & "' AND intCompanyID = " & company_id & ";")
            Next

            dtnew2Ref = Nothing

        Catch ex As Exception
            da2Load.Dispose()
            sSQL = Nothing
            Return String.Empty
        Finally
            ' Runs on every exit, including the early return and the Catch, so the connection is
            ' closed whenever this method opened it. Closing an already closed SqlConnection has
            ' no effect.
            If OpenConnection Then
                sqlconn.Close()
            End If
        End Try

        Return sSQL.ToString
    End Function

#Region "Members the SQL builders use"
    ''' <summary>Text for a quoted SQL value: each ' doubled.</summary>
    Private Shared Function SplitApostrophe(ByVal value As String) As String
        ' Delegates to FixQuote; every string value in the builders goes through here before it is
        ' put between quotes.
        Return FixQuote(value)
    End Function

    ''' <summary>Date format of the dates written into the SQL text.</summary>
    Private Const FORMAT_ISODATE As String = "yyyy-MM-dd"

    ''' <summary>The time of the reservation as SQL date text.</summary>
    Private Shared ReadOnly Property CurrentDateTime As String
        Get
            ' Read afresh on each use, so one batch can carry slightly different stamps;
            ' dtReserved and dtModified in the StkReserveUom update come from two separate reads.
            Return Format(Now, "yyyy-MM-dd HH:mm:ss")
        End Get
    End Property
#End Region

End Class

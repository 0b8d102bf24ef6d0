' Keeps one serial's row in treasure_location in step with a stock movement, either updating its
' quantity, location and extra fields or inserting a new row with expiry data. UpdateStockTable
' first reads the existing row. If one is found it builds an UPDATE; otherwise it builds an INSERT
' whose expiry columns come from ItemMaster and the first table of UpdateInfo.dsAddInfo. Most
' values are spliced into the SQL text, but some are bound through AddValueParameter on the same
' SqlCommand, so the final statement must run on that command for its placeholders to resolve.
' Each reader is closed before the command runs again on the shared connection.
Option Strict Off
Option Explicit On

Imports System.Text
Imports System.Data.SqlClient
Imports eStockCardCustomReport

Partial Public Class clsIN

    Private Shared Function AddValueParameter(ByVal cmd As SqlCommand, ByVal value As Object) As String
        Dim name As String = "@p" & cmd.Parameters.Count
        cmd.Parameters.AddWithValue(name, value)
        Return name
    End Function

    ''' <summary>
    ''' Returns 0 after one UPDATE or INSERT, or -1 when ExecuteNonQuery reports no row count;
    ''' database errors surface as exceptions rather than as a return value. UpdateInfo.dsAddInfo
    ''' must not be Nothing, since its Tables collection is read in both branches.
    ''' </summary>
    Public Function UpdateStockTable(ByRef UpdateInfo As INConfirmInfo, ByVal dbSet As DBsetting) As Integer
        Dim SQLCmd As New SqlCommand
        Dim oReader As SqlDataReader
        Dim sqlbuff As New StringBuilder
        SQLCmd.Connection = dbSet.DBConnection
        SQLCmd.CommandType = CommandType.Text
        Dim dblStoreQty As Double
        Dim dr As DataRow
        Dim ts1, ts2 As StringBuilder
        Dim bIsStoresItems As Boolean
        Dim drExpiryInfo() As DataRow
        Dim dtExpiryDate As Date
        Dim intExpiryDays As Integer
        Dim dtWarningDate As Date
        Dim intret As Integer
        Dim drExpiryDateInfo As DataRow
        Dim ItemExpiryDate As Date

        ' Only the first matching row is read. The quantity column is read with GetDouble, which
        ' throws unless it holds a non-null float.
        SQLCmd.CommandText = "select ItemCode, QtyonHand from treasure_location where SerialNo = " & clsTreasureReport.ConvSqlStr(UpdateInfo.strSerialNo) & " and CompanyID = " & UpdateInfo.intCompanyID & ""
        oReader = SQLCmd.ExecuteReader
        oReader.Read()
        If oReader.HasRows Then
            dblStoreQty = oReader.GetDouble(1)
            ' The new balance is floored at zero. A stored 5 with a movement of -7 gives -2, so 0
            ' is written, while 5 with +3 gives 8.
            If dblStoreQty + UpdateInfo.dblStoreQty > 0 Then
                dblStoreQty = dblStoreQty + UpdateInfo.dblStoreQty
            Else
                dblStoreQty = 0
            End If
            ' Closing here is required before the command is reused, because a connection without
            ' MARS allows only one open reader.
            oReader.Close()
            sqlbuff.Append("Update treasure_location Set QtyOnHand = " & dblStoreQty)
            ' LastUpdate receives the user name as a bound parameter, and LocationCode is moved to
            ' the movement's location.
            sqlbuff.Append(", LastUpdate = " & AddValueParameter(SQLCmd, UpdateInfo.strUser) & ", LocationCode = " & clsTreasureReport.ConvSqlStr(UpdateInfo.strLocationCode) & "")
            'Update KIV Stock Balance.
            If UpdateInfo.dsAddInfo.Tables.Count > 0 Then
                ' Only rows whose Type matches the KIV item marker take part, and each one adds
                ' its own SET clause to the UPDATE.
                For Each dr In UpdateInfo.dsAddInfo.Tables(0).Select("Type='" & clsUtilPublic.CommentItem.KIV_ITEM & "'")
                    ' With the UPDATE head already in the buffer, each clause in this branch is
                    ' led by a comma.
                    If Not sqlbuff.ToString.Trim = String.Empty Then
                        Select Case dr(clsUtilPublic.CommentField.ControlType).ToString
                            Case clsDataCapturer.CaptureData.Text
                                ' A Yes value marks the row as KIV: KIVItem takes the field code,
                                ' and KIVQty takes the total QtyonHand of every treasure_location
                                ' row in this company whose item code equals that field code. Any
                                ' other value is written to the column named by the field code.
                                If dr(clsUtilPublic.CommentField.FieldValue).ToString.Trim.Equals(clsUtilPublic.BooleanField.YesValue) Then
                                    sqlbuff.Append(", KIVItem = " & clsTreasureReport.ConvSqlStr(dr(clsUtilPublic.CommentField.FieldCode).ToString) & "")
                                    sqlbuff.Append(", KIVQty = (select Sum(QtyonHand) from treasure_location where ItemCode = " & clsTreasureReport.ConvSqlStr(dr(clsUtilPublic.CommentField.FieldCode).ToString) & " and CompanyID = " & UpdateInfo.intCompanyID & ")")
                                Else
                                    sqlbuff.Append(", " & dr(clsUtilPublic.CommentField.FieldCode).ToString & "=" & clsTreasureReport.ConvSqlStr(dr(clsUtilPublic.CommentField.FieldValue).ToString) & "")
                                End If
                            Case clsDataCapturer.CaptureData.CheckBox, clsDataCapturer.CaptureData.ComboBox
                                If dr(clsUtilPublic.CommentField.FieldValue).ToString.Trim = clsUtilPublic.BooleanField.YesValue Then
                                    ' A Yes value writes '1' only when the field code is
                                    ' bItemCon_Fld and '0' for any other code. A non-Yes value is
                                    ' written as given, through a bound parameter.
                                    If String.Compare(dr(clsUtilPublic.CommentField.FieldCode).ToString, clsIN.DBField.bItemCon_Fld) = 0 Then
                                        sqlbuff.Append(", " & dr(clsUtilPublic.CommentField.FieldCode).ToString & "='1'")
                                    Else
                                        sqlbuff.Append(", " & dr(clsUtilPublic.CommentField.FieldCode).ToString & "='0'")
                                    End If
                                Else
                                    sqlbuff.Append(", " & dr(clsUtilPublic.CommentField.FieldCode).ToString & "=" & AddValueParameter(SQLCmd, dr(clsUtilPublic.CommentField.FieldValue).ToString) & "")
                                End If
                            Case clsDataCapturer.CaptureData.DateTimePicker
                                ' A value that is not a valid date adds no clause, so that column
                                ' keeps its stored value.
                                If IsDate(dr(clsUtilPublic.CommentField.FieldValue).ToString) Then
                                    sqlbuff.Append(", " & dr(clsUtilPublic.CommentField.FieldCode).ToString & "= '" & Format(CDate(dr(clsUtilPublic.CommentField.FieldValue).ToString), clsIN.FormatString.DateTimeFormat) & "'")
                                End If
                        End Select
                    Else
                        Select Case dr(clsUtilPublic.CommentField.FieldCode).ToString
                            Case clsIN.DBField.bItemCon_Fld
                                If dr(clsUtilPublic.CommentField.FieldValue).ToString.Trim.Equals(clsUtilPublic.BooleanField.YesValue) Then
                                    sqlbuff.Append("update treasure_location Set KIVItem = " & clsTreasureReport.ConvSqlStr(dr(clsUtilPublic.CommentField.FieldCode).ToString) & "")
                                    sqlbuff.Append(", KIVQty = (select Sum(QtyonHand) from treasure_location where ItemCode = " & clsTreasureReport.ConvSqlStr(dr(clsUtilPublic.CommentField.FieldCode).ToString) & " and CompanyID = " & UpdateInfo.intCompanyID & ")")
                                Else
                                    sqlbuff.Append(dr(clsUtilPublic.CommentField.FieldCode).ToString & "=" & clsTreasureReport.ConvSqlStr(dr(clsUtilPublic.CommentField.FieldValue).ToString) & "")
                                End If
                            Case clsIN.DBField.bSet_Fld, clsIN.DBField.bSalesWas_Fld
                                If dr(clsUtilPublic.CommentField.FieldValue).ToString.Trim = clsUtilPublic.BooleanField.YesValue Then
                                    If String.Compare(dr(clsUtilPublic.CommentField.FieldCode).ToString, clsIN.DBField.bSet_Fld) = 0 Then
                                        sqlbuff.Append(dr(clsUtilPublic.CommentField.FieldCode).ToString & "='1'")
                                    Else
                                        sqlbuff.Append(dr(clsUtilPublic.CommentField.FieldCode).ToString & "='0'")
                                    End If
                                Else
                                    sqlbuff.Append(dr(clsUtilPublic.CommentField.FieldCode).ToString & "=" & AddValueParameter(SQLCmd, dr(clsUtilPublic.CommentField.FieldValue).ToString) & "")
                                End If
                            Case clsItemMasterV1.DBField.sLastModified_Fld
                                If IsDate(dr(clsUtilPublic.CommentField.FieldValue).ToString) Then
                                    sqlbuff.Append(dr(clsUtilPublic.CommentField.FieldCode).ToString & "='" & Format(CDate(dr(clsUtilPublic.CommentField.FieldValue).ToString), clsIN.FormatString.DateTimeFormat) & "'")
                                End If
                        End Select
                    End If
                Next
            End If
            ' The WHERE clause limits the UPDATE to the same serial and company that were read
            ' above.
            sqlbuff.Append(" where SerialNo = " & clsTreasureReport.ConvSqlStr(UpdateInfo.strSerialNo) & " and CompanyID = " & UpdateInfo.intCompanyID & "")
        ElseIf Not oReader.HasRows Then
            oReader.Close()

            '//@ ADDED:to insert record into treasure_location while no record exist in treasure_location
            ts1 = New Text.StringBuilder
            ts2 = New Text.StringBuilder

            ' Unlike the update path, the inserted QtyOnHand is the movement quantity as given,
            ' with no floor at zero. CreatedBy gets the user as text, and LastUpdate gets the same
            ' user as a bound parameter.
            ts1.Append("insert into treasure_location (SerialNo,ItemCode,UOM,QtyOnHand,LocationCode,CreatedBy,LastUpdate,CompanyID")
            ts2.Append(" Values(" & clsTreasureReport.ConvSqlStr(UpdateInfo.strSerialNo) & ", " & clsTreasureReport.ConvSqlStr(UpdateInfo.strItemCode) & ", " & clsTreasureReport.ConvSqlStr(UpdateInfo.strItemUOM) & ", " & UpdateInfo.dblStoreQty & "")
            ts2.Append(", " & clsTreasureReport.ConvSqlStr(UpdateInfo.strLocationCode) & ", " & clsTreasureReport.ConvSqlStr(UpdateInfo.strUser) & ", " & AddValueParameter(SQLCmd, UpdateInfo.strUser) & ", " & UpdateInfo.intCompanyID & "")
            If UpdateInfo.dsAddInfo.Tables.Count > 0 Then
                drExpiryInfo = UpdateInfo.dsAddInfo.Tables(0).Select(clsItemMasterV1.CommentField.Comment_fld & "= '" & DBField.sExpiryinDays_Fld & "'")
                ' The defaults are 100 expiry days and stores-item handling; both are replaced
                ' below by ItemMaster values when present.
                intExpiryDays = 100
                bIsStoresItems = True
                SQLCmd.CommandText = "Select " & clsItemMasterV1.BaseField.sExpiry_Fld & "," & clsItemMasterV1.BaseField.sExpiryDateAsDefault_Fld & " from ItemMaster where " & clsItemMasterV1.BaseField.sItemCode_Fld & " = " & clsTreasureReport.ConvSqlStr(UpdateInfo.strItemCode) & " and CompanyID = " & UpdateInfo.intCompanyID & ""
                oReader = SQLCmd.ExecuteReader
                oReader.Read()
                If oReader.HasRows AndAlso Not oReader.IsDBNull(0) Then
                    ' GetInt32 throws unless the column is a 32-bit integer. A NULL value or a
                    ' missing item keeps the 100-day default.
                    intExpiryDays = oReader.GetInt32(0)
                End If
                If oReader.HasRows And oReader.FieldCount > 1 Then
                    If Not oReader.IsDBNull(1) Then
                        ' When the item's second column holds the yes marker, the item is not
                        ' handled as a stores item. None of the expiry or warning columns are then
                        ' written, and ExpiryDays gets the default number.
                        If oReader.GetString(1).Trim.ToString = DBField.yesString Then
                            bIsStoresItems = False
                        End If
                    End If
                End If


                oReader.Close()
                If bIsStoresItems Then
                    If drExpiryInfo.Length > 0 Then
                        ' A blank expiry-in-days value gives today plus the item's days, e.g. 30
                        ' days from ItemMaster gives today + 30. A date value is used as it
                        ' stands, and any other text is bound as a parameter into the column named
                        ' by the field code.
                        If drExpiryInfo(0).Item(clsUtilPublic.CommentField.FieldValue).ToString.Trim = String.Empty Then
                            dtExpiryDate = DateAdd(DateInterval.Day, intExpiryDays, Today)
                            ts1.Append("," & drExpiryInfo(0).Item(clsUtilPublic.CommentField.FieldCode).ToString)
                            ts2.Append("," & "'" & Format(dtExpiryDate, clsIN.FormatString.DateFormat) & "'")
                        ElseIf IsDate(drExpiryInfo(0).Item(clsUtilPublic.CommentField.FieldValue)) Then
                            dtExpiryDate = CDate(drExpiryInfo(0).Item(clsUtilPublic.CommentField.FieldValue))
                            ts1.Append("," & drExpiryInfo(0).Item(clsUtilPublic.CommentField.FieldCode).ToString)
                            ts2.Append("," & "'" & Format(CDate(drExpiryInfo(0).Item(clsUtilPublic.CommentField.FieldValue)), clsIN.FormatString.DateFormat) & "'")
                        Else
                            ts1.Append("," & drExpiryInfo(0).Item(clsUtilPublic.CommentField.FieldCode).ToString)
                            ts2.Append("," & AddValueParameter(SQLCmd, drExpiryInfo(0).Item(clsUtilPublic.CommentField.FieldValue).ToString))
                        End If
                    Else
                        ' Without an expiry-in-days row, the expiry date is a supplied expiry date
                        ' plus the item's days, or today plus those days when no valid date is
                        ' supplied. It is written to the ItemMaster expiry column.
                        drExpiryInfo = UpdateInfo.dsAddInfo.Tables(0).Select(clsUtilPublic.CommentField.Comment_fld & "= '" & DBField.sExpiry_Fld & "'")
                        If drExpiryInfo.Length > 0 AndAlso IsDate(drExpiryInfo(0).Item(clsUtilPublic.CommentField.FieldValue)) Then
                            dtExpiryDate = DateAdd(DateInterval.Day, intExpiryDays,
                                                   CDate(drExpiryInfo(0).Item(clsUtilPublic.CommentField.FieldValue)))
                        Else
                            dtExpiryDate = DateAdd(DateInterval.Day, intExpiryDays, Today)
                        End If
                        ts1.Append("," & clsItemMasterV1.BaseField.sExpiry_Fld)
                        ts2.Append("," & "'" & Format(dtExpiryDate, clsIN.FormatString.DateFormat) & "'")
                    End If
                    ' The warning date is today when its row is blank or absent. Otherwise it is
                    ' the row's value, which CDate converts and which throws if it is not a date.
                    drExpiryInfo = UpdateInfo.dsAddInfo.Tables(0).Select(clsUtilPublic.CommentField.Comment_fld & "='" & clsItemMasterV1.BaseField.sExpiryDateAsDefault_Fld & "'")
                    If drExpiryInfo.Length > 0 Then
                        If drExpiryInfo(0).Item(clsUtilPublic.CommentField.FieldValue).ToString.Trim = String.Empty Then
                            dtWarningDate = Today
                            ts1.Append("," & drExpiryInfo(0).Item(clsUtilPublic.CommentField.FieldCode).ToString)
                            ts2.Append("," & "'" & Format(Today, clsIN.FormatString.DateFormat) & "'")
                        Else
                            dtWarningDate = CDate(drExpiryInfo(0).Item(clsUtilPublic.CommentField.FieldValue))
                            ts1.Append("," & drExpiryInfo(0).Item(clsUtilPublic.CommentField.FieldCode).ToString)
                            ts2.Append("," & "'" & Format(CDate(drExpiryInfo(0).Item(clsUtilPublic.CommentField.FieldValue)), clsIN.FormatString.DateFormat) & "'")
                        End If
                    Else
                        If dtExpiryDate = DateAdd(DateInterval.Day, intExpiryDays, Today) Then 'equal to default
                            dtWarningDate = Today
                        Else
                            dtWarningDate = Today
                        End If
                        ts1.Append("," & clsItemMasterV1.BaseField.sExpiryDateAsDefault_Fld)
                        ts2.Append("," & "'" & Format(dtWarningDate, clsIN.FormatString.DateFormat) & "'")
                    End If
                    ' Comparing short date strings ignores the time of day. When the warning date
                    ' differs from today, ExpiryDays becomes the day gap up to the expiry date,
                    ' e.g. a warning 10 days out and an expiry 40 days out give 30.
                    If Not dtWarningDate.ToShortDateString = Today.ToShortDateString Then
                        intExpiryDays = DateDiff(DateInterval.Day, dtWarningDate, dtExpiryDate)
                    End If
                End If
                ts1.Append(",ExpiryDays")
                ' Every insert writes ExpiryDays, but only stores items get the computed day
                ' count.
                If bIsStoresItems Then
                    ts2.Append("," & intExpiryDays)
                Else
                    ts2.Append("," & clsStockBalanceReport.DefaultNumber)

                End If
                ' Rows with a non-null ComputedField add extra columns according to their control
                ' type, each adding a column name and its value together.
                For Each drExpiryDateInfo In UpdateInfo.dsAddInfo.Tables(0).Select("ComputedField is not null")
                    Select Case drExpiryDateInfo(clsUtilPublic.CommentField.ControlType).ToString
                        Case clsDataCapturer.CaptureData.Text
                            If drExpiryDateInfo(clsUtilPublic.CommentField.FieldValue).ToString.Trim.Equals(clsUtilPublic.BooleanField.YesValue) Then
                                ts1.Append(",KIVItem")
                                ts2.Append("," & clsTreasureReport.ConvSqlStr(drExpiryDateInfo(clsUtilPublic.CommentField.FieldCode).ToString) & "")
                                ts1.Append(",KIVQty")
                                ts2.Append(",(select Sum(QtyonHand) from treasure_location where ItemCode = " & clsTreasureReport.ConvSqlStr(drExpiryDateInfo(clsUtilPublic.CommentField.FieldCode).ToString) & " and CompanyID = " & UpdateInfo.intCompanyID & ")")
                            Else
                                ts1.Append("," & drExpiryDateInfo(clsUtilPublic.CommentField.FieldCode).ToString)
                                ts2.Append("," & clsTreasureReport.ConvSqlStr(drExpiryDateInfo(clsUtilPublic.CommentField.FieldValue).ToString) & "")
                            End If
                        Case clsDataCapturer.CaptureData.ComboBox
                            ts1.Append("," & drExpiryDateInfo(clsUtilPublic.CommentField.FieldCode).ToString)
                            ' The combo value is upper-cased and compared with the no marker. Only
                            ' that value stores '0'; anything else, including blank, stores '1'.
                            If drExpiryDateInfo(clsUtilPublic.CommentField.FieldValue).ToString.ToUpper = DBField.noString Then
                                ts2.Append(",'0'")
                            Else
                                ts2.Append(",'1'")
                            End If
                        Case clsDataCapturer.CaptureData.CheckBox
                            ts1.Append("," & drExpiryDateInfo(clsUtilPublic.CommentField.FieldCode).ToString)
                            ts2.Append("," & AddValueParameter(SQLCmd, drExpiryDateInfo(clsUtilPublic.CommentField.FieldValue).ToString) & "")
                        Case clsDataCapturer.CaptureData.DateTimePicker
                            ' An invalid date adds neither a column nor a value, which keeps the
                            ' column and value lists aligned.
                            If IsDate(drExpiryDateInfo(clsUtilPublic.CommentField.FieldValue)) Then
                                ts1.Append("," & drExpiryDateInfo(clsUtilPublic.CommentField.FieldCode).ToString)
                                ts2.Append(",'" & Format(CDate(drExpiryDateInfo(clsUtilPublic.CommentField.FieldValue)), clsIN.FormatString.DateTimeFormat) & "'")
                            End If
                    End Select
                Next

            Else
                ' With no add-info tables, Expiry is today and ExpiryDateasDefault is today plus
                ' the item's expiry days, or 100 days when the item or its value is missing.
                ' ExpiryDays then takes the default number.
                ts1.Append(",Expiry")
                ts2.Append("," & "'" & Format(Today, clsIN.FormatString.DateFormat) & "'")

                SQLCmd.CommandText = "select " & clsItemMasterV1.BaseField.sExpiry_Fld & " from ItemMaster where " & clsItemMasterV1.BaseField.sItemCode_Fld & " = " & clsTreasureReport.ConvSqlStr(UpdateInfo.strItemCode) & " and CompanyID = " & UpdateInfo.intCompanyID & ""
                oReader = SQLCmd.ExecuteReader
                oReader.Read()
                If oReader.HasRows AndAlso Not oReader.IsDBNull(0) Then
                    ItemExpiryDate = DateAdd(DateInterval.Day, oReader.GetInt32(0), Today)
                Else
                    ItemExpiryDate = DateAdd(DateInterval.Day, 100, Today)
                End If
                oReader.Close()
                ts1.Append(",ExpiryDateasDefault")
                ts2.Append("," & "'" & Format(ItemExpiryDate, clsIN.FormatString.DateFormat) & "'")
                ts1.Append(",ExpiryDays")
                ts2.Append("," & clsStockBalanceReport.DefaultNumber)
            End If

            ' The scalar subquery copies the item's LastModified and yields NULL when no
            ' ItemMaster row matches.
            ts1.Append(",LastModified)")
            ts2.Append(" ,(select LastModified from ItemMaster where ItemCode = " & clsTreasureReport.ConvSqlStr(UpdateInfo.strItemCode) & " and CompanyID = " & UpdateInfo.intCompanyID & "))")

            sqlbuff.Append(ts1.ToString & ts2.ToString)
        End If


        ' A count of zero, such as an UPDATE or INSERT that touches no rows, still returns 0 here;
        ' only a count that is not reported gives -1.
        If Not sqlbuff.ToString.Trim = String.Empty Then
            SQLCmd.CommandText = sqlbuff.ToString
            intret = SQLCmd.ExecuteNonQuery
            If intret = -1 Then Return -1
        End If

        Return 0
    End Function

End Class

' Queues customer records and their item price rows in memory, then writes them to SQL Server as
' hand-built T-SQL batches. Callers add rows with the Add methods, then call Save for new
' customers, Update for edited ones, or Void to flag one customer by ID. Save and Update each open
' the connection held by the shared DBsetting and issue BEGIN TRAN. They send one batch for all
' queued customer rows, then a second batch for the queued item rows, and end with COMMIT or
' ROLLBACK before closing. The item queue is shared, so whichever of Save or Update runs next with
' customer rows queued consumes it. Results come back as message strings, and a row count of -1 is
' the only case treated as failure.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text
Imports eStockCard.clsAdmin
Imports Microsoft.VisualBasic


Public Class clsCustomer

#Region "       Insert/Edit/Delete/Update Customer Info Class "
    ''' <summary>
    ''' Connection holder supplied by the caller; each DB method opens it at the start and closes it
    ''' on each return path.
    ''' </summary>
    Private myDBSetting As DBsetting
    ''' <summary>
    ''' Pending new customers for Save; Save empties it once its batch text is built, whatever the
    ''' outcome.
    ''' </summary>
    Private al_Insert As ArrayList
    ''' <summary>
    ''' Pending edited customers for Update, emptied the same way by Update.
    ''' </summary>
    Private al_Update As ArrayList

    ''' <summary>
    ''' Pending item price rows, consumed by whichever of Save or Update runs next with customer
    ''' rows queued; left untouched when that customer queue is empty.
    ''' </summary>
    Private al_InsertItem As ArrayList
    ''' <summary>
    ''' Keeps the given DBsetting reference and starts all three queues empty; nothing touches the
    ''' database until Save, Update or Void.
    ''' </summary>
    Sub New(ByRef dbSetting As DBsetting)
        myDBSetting = dbSetting

        al_Insert = New ArrayList
        al_Update = New ArrayList
        al_InsertItem = New ArrayList
    End Sub
#End Region

#Region "       Add Row Item "
    ''' <summary>
    ''' CustomerTable is a class, so the list keeps a reference: changes made to the object after
    ''' this call and before Save still end up in the INSERT.
    ''' </summary>
    Sub AddInsertRow(ByVal AddRow As CustomerTable)

        Me.al_Insert.Add(AddRow)

    End Sub

    ''' <summary>
    ''' CustomerItemTable is a structure, so ArrayList.Add stores a boxed copy and later changes to
    ''' the caller's variable are not saved. Order matters, because only the first queued item gets
    ''' the existence guard in Save and Update.
    ''' </summary>
    Sub AddCustomerItemRow(ByVal AddRow As CustomerItemTable)

        Me.al_InsertItem.Add(AddRow)

    End Sub

    ''' <summary>
    ''' Queued for Update only; the row's intCustID picks the record to change.
    ''' </summary>
    Sub AddUpdateRow(ByVal AddUpdateRow As CustomerTable)

        Me.al_Update.Add(AddUpdateRow)

    End Sub
#End Region

#Region "       Save to DB "
    ''' <summary>
    ''' Returns Done when no customers are queued; otherwise it returns Save Customer Successful,
    ''' Save Customer Fail or Save Customer Item Fail.
    ''' </summary>
    Function Save() As String

        Dim sb As New StringBuilder
        Dim oRow As CustomerTable
        Dim mySCustomerItem As CustomerItemTable
        Me.myDBSetting.OpenDB()

        ' With nothing queued the method only opens and closes the connection and returns Done;
        ' queued items stay for a later call.
        If Me.al_Insert.Count > 0 Then
            Dim da As New SqlClient.SqlDataAdapter
            da.InsertCommand = New SqlClient.SqlCommand
            da.InsertCommand.Connection = Me.myDBSetting.DBConnection
            da.InsertCommand.CommandType = CommandType.Text
            ' The transaction is opened by a plain T-SQL command on the shared connection. The
            ' later batches, the sales person lookups and the final COMMIT or ROLLBACK must
            ' therefore all run on that same open connection.
            da.InsertCommand.CommandText = "BEGIN TRAN"
            da.InsertCommand.ExecuteNonQuery()

            ' Each row appends its statements straight onto one batch with no separator; SQL
            ' Server parses them as consecutive statements, so the whole queue goes out in a
            ' single ExecuteNonQuery.
            For i As Integer = 0 To Me.al_Insert.Count - 1
                oRow = Me.al_Insert(i)
                sb.Append("INSERT INTO CustomerInfo(strCustCode ,strCustName ,strCustGroup , strCustCurr,strStreet1 ,strStreet2 ,strStreet3 ,strStreet4 ,strCity ,strCountry ,strState ,strPhoneNo ,strFaxNo ,strUrl ,strPaymentTerm ,strPostCode ,SalesPerson,intStatusID,intCompanyID,ShipCompany,ShipAddress1,ShipAddress2,ShipAddress3,ShipAddress4,ShipCity,ShipState,ShipCountry,ShipPostCode,ShipPhoneNo,ShipContactPerson,SameAsAddress,strContactPerson,strContactEmail,strContactPosition,StrReserveCol1 ,StrReserveCol2 ,StrReserveCol3 ,StrReserveCol4 ,StrReserveCol5 ,StrReserveCol6 ,StrReserveCol7 ,StrReserveCol8 ,bReserveCol9 ,bReserveCol10 ,dtReserveCol11 ,dtReserveCol12 ,StrReserveCol13 ,StrReserveCol14 ,StrReserveCol15)" _
                            & "VALUES(")
                ' Text values are wrapped in single quotes after FixApostrophes; intStatusID and
                ' intCompanyID are integers and go in unquoted. The value order must match the
                ' column list above.
                sb.Append("'" & FixApostrophes(oRow.strCustCode) & "','" & FixApostrophes(oRow.strCustName) & "','" & FixApostrophes(oRow.strCustGroup) & "','" & FixApostrophes(oRow.strCustCurr) & "','" & FixApostrophes(oRow.strStreet1) & "','" & FixApostrophes(oRow.strStreet2) & "','" & FixApostrophes(oRow.strStreet3) & "','" & FixApostrophes(oRow.strStreet4) & "','" & FixApostrophes(oRow.strCity) & "','" & FixApostrophes(oRow.strCountry) & "','" & FixApostrophes(oRow.strState) & "','" & FixApostrophes(oRow.strPhoneNo) & "','" & FixApostrophes(oRow.strFaxNo) & "','" & FixApostrophes(oRow.strUrl) & "','" & FixApostrophes(oRow.strPaymentTerm) & "','" & FixApostrophes(oRow.strPostCode) & "','" & FixApostrophes(oRow.SalesPerson) & "'," & oRow.intStatusID & "," & oRow.intCompanyID & ",'" & FixApostrophes(oRow.ShipCompany) & "','" & FixApostrophes(oRow.ShipAddress1) & "','" & FixApostrophes(oRow.ShipAddress2) & "','" & FixApostrophes(oRow.ShipAddress3) & "','" & FixApostrophes(oRow.ShipAddress4) & "','" & FixApostrophes(oRow.ShipCity) & "','" & FixApostrophes(oRow.ShipState) & "','" & FixApostrophes(oRow.ShipCountry) & "','" & FixApostrophes(oRow.ShipPostCode) & "','" & FixApostrophes(oRow.ShipPhoneNo) & "','" & FixApostrophes(oRow.ShipContactPerson) & "','" & FixApostrophes(oRow.SameAsAddress) & "',")

                sb.Append("'" & FixApostrophes(oRow.strContactPerson) & "'," & _
                                "'" & FixApostrophes(oRow.strContactEmail) & "','" & FixApostrophes(oRow.strContactPosition) & "',")

                sb.Append("'" & FixApostrophes(oRow.StrReserveCol1) & "','" & FixApostrophes(oRow.StrReserveCol2) & "','" & FixApostrophes(oRow.StrReserveCol3) & "','" & FixApostrophes(oRow.StrReserveCol4) & "','" & FixApostrophes(oRow.StrReserveCol5) & "','" & FixApostrophes(oRow.StrReserveCol6) & "','" & FixApostrophes(oRow.StrReserveCol7) & "','" & FixApostrophes(oRow.StrReserveCol8) & "',")
                ' Booleans become the literals 0 or 1.
                If oRow.bReserveCol9 = False Then
                    sb.Append(0)
                Else
                    sb.Append(1)
                End If
                sb.Append(",")
                If oRow.bReserveCol10 = False Then
                    sb.Append(0)
                Else
                    sb.Append(1)
                End If
                sb.Append(",")
                ' OrElse keeps Trim from being called on Nothing. A blank value, or one that
                ' parses as the date 1/1/1911, is written as NULL; any other text, parsable or
                ' not, is sent quoted as given. IsDate runs first so CDate never sees unparsable
                ' text, and since day and month are both 1 the comparison does not depend on the
                ' culture's date order.
                If oRow.dtReserveCol11 Is Nothing OrElse oRow.dtReserveCol11.Trim = String.Empty Then
                    sb.Append("NULL")
                ElseIf IsDate(oRow.dtReserveCol11) AndAlso CDate(oRow.dtReserveCol11) = CDate("1/1/1911") Then
                    sb.Append("NULL")
                Else
                    sb.Append("'" & FixApostrophes(oRow.dtReserveCol11) & "'")
                End If



                sb.Append(",")
                ' Same NULL rules as dtReserveCol11.
                If oRow.dtReserveCol12 Is Nothing OrElse oRow.dtReserveCol12.Trim = String.Empty Then
                    sb.Append("NULL")
                ElseIf IsDate(oRow.dtReserveCol12) AndAlso CDate(oRow.dtReserveCol12) = CDate("1/1/1911") Then
                    sb.Append("NULL")
                Else
                    sb.Append("'" & FixApostrophes(oRow.dtReserveCol12) & "'")
                End If


                sb.Append(",")
                ' StrReserveCol13 and StrReserveCol14 are Doubles, joined into the text with & and
                ' left unquoted.
                sb.Append("" & oRow.StrReserveCol13 & "")
                sb.Append(",")
                sb.Append("" & oRow.StrReserveCol14 & "")
                sb.Append(",")
                sb.Append("'" & FixApostrophes(oRow.StrReserveCol15) & "'")
                sb.Append(")")
                ' A T-SQL IF governs only the single statement that follows it. This check on
                ' dbo.Customer therefore applies to whatever is appended next: the sales person
                ' INSERT below, or else the next row's INSERT INTO CustomerInfo.
                sb.Append("IF NOT EXISTS(SELECT strCustCode FROM dbo.Customer WHERE strCustCode='" & FixApostrophes(oRow.strCustCode.Trim.ToUpper()) & "' AND  intCompanyID = " & oRow.intCompanyID & ")")

                ' The sales person is checked right away, outside the batch. ExecuteScalar gives 1
                ' when a match exists and Nothing when none does, and CInt(Nothing) is 0, so a
                ' missing name adds an INSERT into dbo.SalesPerson to the batch.
                If oRow.SalesPerson.ToString.Trim <> String.Empty Then
                    da.SelectCommand = New SqlClient.SqlCommand
                    da.SelectCommand.Connection = Me.myDBSetting.DBConnection
                    da.SelectCommand.CommandText = "SELECT 1 FROM dbo.SalesPerson WHERE strSales=N'" & FixApostrophes(oRow.SalesPerson) & "' AND  intCompanyID = " & oRow.intCompanyID & ""
                    Dim ObjCheck As Object = da.SelectCommand.ExecuteScalar()
                    If CInt(ObjCheck) = 0 Then
                        sb.Append("INSERT INTO dbo.SalesPerson(strSales,intCompanyID)")
                        sb.Append("VALUES('" & FixApostrophes(oRow.SalesPerson) & "'")
                        sb.Append(",'" & oRow.intCompanyID.ToString() & "')")
                    End If
                End If

            Next
            ' The queue is cleared before the batch runs, so after a failure the rows are gone and
            ' must be added again.
            Me.al_Insert.Clear()
            da.InsertCommand.CommandText = sb.ToString
            sb = Nothing
            Dim iRowEffect As Integer = da.InsertCommand.ExecuteNonQuery
            ' ExecuteNonQuery returns the summed row count of the batch, and only -1 is taken as
            ' failure; that path rolls back, disposes the adapter, closes the connection and
            ' returns. For example, two customers plus one new sales person would normally give 3.
            If iRowEffect = -1 Then

                da.InsertCommand.CommandText = "ROLLBACK tran"
                da.InsertCommand.ExecuteNonQuery()

                da.Dispose()
                Me.myDBSetting.CloseDB()
                Return "Save Customer Fail"
            End If


            ' Fresh builder for the second batch, which holds only item rows.
            sb = New StringBuilder

            For i As Integer = 0 To Me.al_InsertItem.Count - 1

                mySCustomerItem = Me.al_InsertItem(i)
                ' The first item gets an IF NOT EXISTS guard on CustomerItemInfo by customer code
                ' and company. Because IF covers one statement, it guards only this item's INSERT,
                ' and later items are inserted unconditionally. Example with three items: guarded
                ' INSERT, INSERT, INSERT.
                If i = 0 Then


                    ' And does not short-circuit, so both parts are evaluated. When the only
                    ' queued item has strType CustItem, just the guard is appended and no INSERT
                    ' is built for it.
                    If i = Me.al_InsertItem.Count - 1 And mySCustomerItem.strType = "CustItem" Then
                        sb.Append("IF NOT EXISTS(SELECT 1 FROM CustomerItemInfo WHERE strCustCode='" & FixApostrophes(mySCustomerItem.strCustCode.Trim.ToUpper()) & "' AND  intCompanyID = " & mySCustomerItem.intCompanyID & ")")
                    Else
                        sb.Append("IF NOT EXISTS(SELECT 1 FROM CustomerItemInfo WHERE strCustCode='" & FixApostrophes(mySCustomerItem.strCustCode.Trim.ToUpper()) & "' AND  intCompanyID = " & mySCustomerItem.intCompanyID & ")")
                        sb.Append("INSERT INTO CustomerItemInfo(intItemID,LocalItemPrice,intCompanyID,intCustID,ItemUOM)VALUES(")
                        sb.Append(mySCustomerItem.intItemID)
                        ' The price passes through Common.GetDouble and is written unquoted.
                        sb.Append("," & Common.GetDouble(mySCustomerItem.LocalItemPrice).ToString() & ",")
                        sb.Append(mySCustomerItem.intCompanyID)
                        ' intCustID comes from a subquery on the trimmed, upper-cased customer
                        ' code and company, so it finds a customer inserted by the first batch
                        ' within the same transaction.
                        sb.Append(",(SELECT intCustID FROM CustomerInfo WHERE intCompanyID = ")
                        sb.Append(mySCustomerItem.intCompanyID)
                        sb.Append(" AND strCustCode='" & FixApostrophes(mySCustomerItem.strCustCode.Trim.ToUpper()) & "'")
                        ' ItemUOM is upper-cased and trimmed after FixApostrophes.
                        sb.Append(" AND  intCompanyID = " & mySCustomerItem.intCompanyID & "),'" & FixApostrophes(mySCustomerItem.ItemUOM).ToUpper().Trim() & "')")
                    End If

                Else
                    sb.Append("INSERT INTO CustomerItemInfo(intItemID,LocalItemPrice,intCompanyID,intCustID,ItemUOM)VALUES(")
                    sb.Append(mySCustomerItem.intItemID)
                    sb.Append("," & Common.GetDouble(mySCustomerItem.LocalItemPrice).ToString() & ",")
                    sb.Append(mySCustomerItem.intCompanyID)
                    sb.Append(",(SELECT intCustID FROM CustomerInfo WHERE intCompanyID = ")
                    sb.Append(mySCustomerItem.intCompanyID)
                    sb.Append(" AND strCustCode='" & FixApostrophes(mySCustomerItem.strCustCode.Trim.ToUpper()) & "'")
                    sb.Append(" AND  intCompanyID = " & mySCustomerItem.intCompanyID & "),'" & FixApostrophes(mySCustomerItem.ItemUOM).ToUpper().Trim() & "')")
                End If

            Next
            ' The item queue is emptied here even if its batch later fails.
            Me.al_InsertItem.Clear()
            ' With no items there is no second batch, and the transaction is committed with only
            ' the customer rows.
            If sb.ToString().Trim <> String.Empty Then
                da.InsertCommand.CommandText = sb.ToString
                iRowEffect = da.InsertCommand.ExecuteNonQuery
                ' Same -1 test; a failure here also rolls back the customer inserts, since both
                ' batches share the transaction.
                If iRowEffect = -1 Then

                    da.InsertCommand.CommandText = "ROLLBACK tran"
                    da.InsertCommand.ExecuteNonQuery()

                    da.Dispose()
                    Me.myDBSetting.CloseDB()
                    Return "Save Customer Item Fail"
                End If


                da.InsertCommand.CommandText = "COMMIT tran"
                da.InsertCommand.ExecuteNonQuery()

                da.Dispose()
                Me.myDBSetting.CloseDB()
                Return "Save Customer Successful"
            Else
                da.InsertCommand.CommandText = "COMMIT tran"
                da.InsertCommand.ExecuteNonQuery()

                da.Dispose()
                Me.myDBSetting.CloseDB()
                Return "Save Customer Successful"
            End If
        End If

        Me.myDBSetting.CloseDB()
        Return "Done"
    End Function
#End Region

#Region "       Update to DB "
    ''' <summary>
    ''' Mirrors Save with UPDATE statements keyed on intCustID. The item handling after the customer
    ''' batch matches Save, including the first-item guard and the shared item queue.
    ''' </summary>
    Function Update() As String
        Dim sb As New StringBuilder
        Dim oRow As CustomerTable
        Dim mySCustomerItem As CustomerItemTable
        Me.myDBSetting.OpenDB()

        ' With nothing queued it opens, closes and returns Done, leaving the items queued.
        If Me.al_Update.Count > 0 Then
            Dim da As New SqlClient.SqlDataAdapter
            da.InsertCommand = New SqlClient.SqlCommand
            da.InsertCommand.Connection = Me.myDBSetting.DBConnection
            da.InsertCommand.CommandType = CommandType.Text
            da.InsertCommand.CommandText = "BEGIN TRAN"
            da.InsertCommand.ExecuteNonQuery()

            For i As Integer = 0 To Me.al_Update.Count - 1
                oRow = Me.al_Update(i)
                ' Statements for successive rows are appended with no separator, each ending in
                ' its own WHERE clause.
                sb.Append("UPDATE CustomerInfo SET")
                sb.Append(" strCustCode='" & FixApostrophes(oRow.strCustCode) & "',")
                sb.Append(" strCustName='" & FixApostrophes(oRow.strCustName) & "',")
                sb.Append(" strCustGroup='" & FixApostrophes(oRow.strCustGroup) & "',")
                sb.Append(" strCustCurr='" & FixApostrophes(oRow.strCustCurr) & "',")
                sb.Append(" strStreet1='" & FixApostrophes(oRow.strStreet1) & "',")
                sb.Append(" strStreet2='" & FixApostrophes(oRow.strStreet2) & "',")
                sb.Append(" strStreet3='" & FixApostrophes(oRow.strStreet3) & "',")
                sb.Append(" strStreet4='" & FixApostrophes(oRow.strStreet4) & "',")
                sb.Append(" strCity='" & FixApostrophes(oRow.strCity) & "',")
                sb.Append(" strCountry='" & FixApostrophes(oRow.strCountry) & "',")
                sb.Append(" strState='" & FixApostrophes(oRow.strState) & "',")
                sb.Append(" strPhoneNo='" & FixApostrophes(oRow.strPhoneNo) & "',")
                sb.Append(" strFaxNo='" & FixApostrophes(oRow.strFaxNo) & "',")
                sb.Append(" strUrl='" & FixApostrophes(oRow.strUrl) & "',")
                sb.Append(" strPaymentTerm='" & FixApostrophes(oRow.strPaymentTerm) & "',")
                sb.Append(" strPostCode='" & FixApostrophes(oRow.strPostCode) & "',")
                sb.Append(" SalesPerson='" & FixApostrophes(oRow.SalesPerson) & "',")
                ' intCompanyID is not in the SET list, so an update leaves it unchanged.
                sb.Append(" intStatusID=" & oRow.intStatusID & ",")
                sb.Append("ShipCompany='" & FixApostrophes(oRow.ShipCompany) & "',")
                sb.Append(" ShipAddress1='" & FixApostrophes(oRow.ShipAddress1) & "',")
                sb.Append(" ShipAddress2='" & FixApostrophes(oRow.ShipAddress2) & "',")
                sb.Append(" ShipAddress3='" & FixApostrophes(oRow.ShipAddress3) & "',")
                sb.Append(" ShipAddress4='" & FixApostrophes(oRow.ShipAddress4) & "',")
                sb.Append(" ShipState='" & FixApostrophes(oRow.ShipState) & "',")
                sb.Append(" ShipCity='" & FixApostrophes(oRow.ShipCity) & "',")
                sb.Append(" ShipCountry='" & FixApostrophes(oRow.ShipCountry) & "',")
                sb.Append(" ShipPostCode='" & FixApostrophes(oRow.ShipPostCode) & "',")
                sb.Append(" ShipContactPerson='" & FixApostrophes(oRow.ShipContactPerson) & "',")
                sb.Append(" ShipPhoneNo='" & FixApostrophes(oRow.ShipPhoneNo) & "',")
                sb.Append(" SameAsAddress='" & FixApostrophes(oRow.SameAsAddress) & "',")
                ' Sets intCustID to the same value the WHERE clause matches, so the key stays as
                ' it was.
                sb.Append(" intCustID= " & oRow.intCustID & ",")

                sb.Append(" strContactPerson='" & FixApostrophes(oRow.strContactPerson) & "',")
                sb.Append(" strContactEmail='" & FixApostrophes(oRow.strContactEmail) & "',")
                sb.Append(" strContactPosition='" & FixApostrophes(oRow.strContactPosition) & "',")

                sb.Append("" & _
                          " StrReserveCol1 ='" & FixApostrophes(oRow.StrReserveCol1) & "', " & _
                          " StrReserveCol2 ='" & FixApostrophes(oRow.StrReserveCol2) & "', " & _
                          " StrReserveCol3 ='" & FixApostrophes(oRow.StrReserveCol3) & "', " & _
                          " StrReserveCol4 ='" & FixApostrophes(oRow.StrReserveCol4) & "', " & _
                          " StrReserveCol5 ='" & FixApostrophes(oRow.StrReserveCol5) & "', " & _
                          " StrReserveCol6 ='" & FixApostrophes(oRow.StrReserveCol6) & "', " & _
                          " StrReserveCol7 ='" & FixApostrophes(oRow.StrReserveCol7) & "', " & _
                          " StrReserveCol8 ='" & FixApostrophes(oRow.StrReserveCol8) & "', ")
                If oRow.bReserveCol9 = False Then
                    sb.Append(" bReserveCol9 =" & 0 & ", ")
                Else
                    sb.Append(" bReserveCol9 =" & 1 & ", ")
                End If
                If oRow.bReserveCol10 = False Then
                    sb.Append(" bReserveCol10 =" & 0 & ", ")
                Else
                    sb.Append(" bReserveCol10 =" & 1 & ", ")
                End If
                ' Same NULL rules as in Save: a blank value or the date 1/1/1911 becomes NULL, and
                ' other text is sent quoted.
                If oRow.dtReserveCol11 Is Nothing OrElse oRow.dtReserveCol11.Trim = String.Empty Then
                    sb.Append(" dtReserveCol11 = NULL , ")
                ElseIf IsDate(oRow.dtReserveCol11) AndAlso CDate(oRow.dtReserveCol11) = CDate("1/1/1911") Then
                    sb.Append(" dtReserveCol11 = NULL , ")
                Else
                    sb.Append(" dtReserveCol11 = '" & FixApostrophes(oRow.dtReserveCol11) & "' , ")
                End If

                If oRow.dtReserveCol12 Is Nothing OrElse oRow.dtReserveCol12.Trim = String.Empty Then
                    sb.Append(" dtReserveCol12 = NULL , ")
                ElseIf IsDate(oRow.dtReserveCol12) AndAlso CDate(oRow.dtReserveCol12) = CDate("1/1/1911") Then
                    sb.Append(" dtReserveCol12 = NULL , ")
                Else
                    sb.Append(" dtReserveCol12 = '" & FixApostrophes(oRow.dtReserveCol12) & "' , ")
                End If

                ' The two Double columns are written unquoted.
                sb.Append(" StrReserveCol13 =" & oRow.StrReserveCol13 & ", ")
                sb.Append(" StrReserveCol14 =" & oRow.StrReserveCol14 & ", ")
                sb.Append(" StrReserveCol15 ='" & FixApostrophes(oRow.StrReserveCol15) & "' ")

                ' An intCustID that matches no row updates nothing and adds 0 to the count, which
                ' alone does not reach the -1 failure path.
                sb.Append("WHERE intCustID=" & oRow.intCustID & " ")

                ' Same sales person check as in Save; the edited row's intCompanyID decides which
                ' company's list is checked and filled.
                If oRow.SalesPerson.ToString.Trim <> String.Empty Then
                    da.SelectCommand = New SqlClient.SqlCommand
                    da.SelectCommand.Connection = Me.myDBSetting.DBConnection
                    da.SelectCommand.CommandText = "SELECT 1 FROM dbo.SalesPerson WHERE strSales=N'" & FixApostrophes(oRow.SalesPerson) & "' AND  intCompanyID = " & oRow.intCompanyID & ""
                    Dim ObjCheck As Object = da.SelectCommand.ExecuteScalar()
                    If CInt(ObjCheck) = 0 Then
                        sb.Append("INSERT INTO dbo.SalesPerson(strSales,intCompanyID)")
                        sb.Append("VALUES('" & FixApostrophes(oRow.SalesPerson) & "'")
                        sb.Append(",'" & oRow.intCompanyID.ToString() & "')")
                    End If
                End If

            Next
            ' Cleared before running, as in Save.
            Me.al_Update.Clear()
            da.InsertCommand.CommandText = sb.ToString
            sb = Nothing
            Dim iRowEffect As Integer = da.InsertCommand.ExecuteNonQuery
            If iRowEffect = -1 Then

                da.InsertCommand.CommandText = "ROLLBACK tran"
                da.InsertCommand.ExecuteNonQuery()

                da.Dispose()
                Me.myDBSetting.CloseDB()
                Return "Update Customer Fail"
            End If


            sb = New StringBuilder

            ' Items are inserted here too, looked up by customer code, and the first one again
            ' gets the only existence guard.
            For i As Integer = 0 To Me.al_InsertItem.Count - 1

                mySCustomerItem = Me.al_InsertItem(i)
                If i = 0 Then


                    If i = Me.al_InsertItem.Count - 1 And mySCustomerItem.strType = "CustItem" Then
                        sb.Append("IF NOT EXISTS(SELECT 1 FROM CustomerItemInfo WHERE strCustCode='" & FixApostrophes(mySCustomerItem.strCustCode.Trim.ToUpper()) & "' AND  intCompanyID = " & mySCustomerItem.intCompanyID & ")")
                    Else
                        sb.Append("IF NOT EXISTS(SELECT 1 FROM CustomerItemInfo WHERE strCustCode='" & FixApostrophes(mySCustomerItem.strCustCode.Trim.ToUpper()) & "' AND  intCompanyID = " & mySCustomerItem.intCompanyID & ")")
                        sb.Append("INSERT INTO CustomerItemInfo(intItemID,LocalItemPrice,intCompanyID,intCustID,ItemUOM)VALUES(")
                        sb.Append(mySCustomerItem.intItemID)
                        sb.Append("," & Common.GetDouble(mySCustomerItem.LocalItemPrice).ToString() & ",")
                        sb.Append(mySCustomerItem.intCompanyID)
                        sb.Append(",(SELECT intCustID FROM CustomerInfo WHERE intCompanyID = ")
                        sb.Append(mySCustomerItem.intCompanyID)
                        sb.Append(" AND strCustCode='" & FixApostrophes(mySCustomerItem.strCustCode.Trim.ToUpper()) & "'")
                        sb.Append(" AND  intCompanyID = " & mySCustomerItem.intCompanyID & "),'" & FixApostrophes(mySCustomerItem.ItemUOM).ToUpper().Trim() & "')")
                    End If

                Else
                    sb.Append("INSERT INTO CustomerItemInfo(intItemID,LocalItemPrice,intCompanyID,intCustID,ItemUOM)VALUES(")
                    sb.Append(mySCustomerItem.intItemID)
                    sb.Append("," & Common.GetDouble(mySCustomerItem.LocalItemPrice).ToString() & ",")
                    sb.Append(mySCustomerItem.intCompanyID)
                    sb.Append(",(SELECT intCustID FROM CustomerInfo WHERE intCompanyID = ")
                    sb.Append(mySCustomerItem.intCompanyID)
                    sb.Append(" AND strCustCode='" & FixApostrophes(mySCustomerItem.strCustCode.Trim.ToUpper()) & "'")
                    sb.Append(" AND  intCompanyID = " & mySCustomerItem.intCompanyID & "),'" & FixApostrophes(mySCustomerItem.ItemUOM).ToUpper().Trim() & "')")
                End If

            Next
            Me.al_InsertItem.Clear()
            ' With no items the transaction is committed right away.
            If sb.ToString().Trim <> String.Empty Then
                da.InsertCommand.CommandText = sb.ToString
                iRowEffect = da.InsertCommand.ExecuteNonQuery
                If iRowEffect = -1 Then

                    da.InsertCommand.CommandText = "ROLLBACK tran"
                    da.InsertCommand.ExecuteNonQuery()

                    da.Dispose()
                    Me.myDBSetting.CloseDB()
                    Return "Update Customer Item Fail"
                End If


                da.InsertCommand.CommandText = "COMMIT tran"
                da.InsertCommand.ExecuteNonQuery()

                da.Dispose()
                Me.myDBSetting.CloseDB()
                Return "Update Customer Successful"
            Else
                da.InsertCommand.CommandText = "COMMIT tran"
                da.InsertCommand.ExecuteNonQuery()

                da.Dispose()
                Me.myDBSetting.CloseDB()
                Return "Update Customer Successful"
            End If
        End If

        Me.myDBSetting.CloseDB()
        Return "Done"
    End Function
#End Region

#Region "       Void to DB "
    ''' <summary>
    ''' Sets intStatusID to -10, first on the row with this ID and then on every row sharing its
    ''' strCustCode, in one batch with no transaction. Example: an ID that matches nothing makes the
    ''' subquery NULL, both statements affect 0 rows, the count is 0, and the result is still Void
    ''' Customer Successful.
    ''' </summary>
    Function Void(ByVal CustomerID As Integer) As String
        Dim da As New SqlClient.SqlDataAdapter
        Dim iRowEffect As Integer
        Me.myDBSetting.OpenDB()
        da.InsertCommand = New SqlClient.SqlCommand
        da.InsertCommand.Connection = Me.myDBSetting.DBConnection
        da.InsertCommand.CommandType = CommandType.Text
        ' The second UPDATE has no intCompanyID filter, so rows with the same code in any company
        ' are flagged as well.
        da.InsertCommand.CommandText = "UPDATE CustomerInfo SET intStatusID=-10 WHERE intCustID=" & CustomerID & "  UPDATE CustomerInfo SET intStatusID=-10 WHERE strCustCode=(SELECT strCustCode FROM CustomerInfo WHERE intCustID=" & CustomerID & ")"
        iRowEffect = da.InsertCommand.ExecuteNonQuery
        ' Only -1 is reported as failure; the connection is closed on both paths.
        If iRowEffect = -1 Then
            da.Dispose()
            Me.myDBSetting.CloseDB()
            Return "Void Customer Fail"
        Else
            da.Dispose()
            Me.myDBSetting.CloseDB()
            Return "Void Customer Successful"
        End If
    End Function
#End Region

    ''' <summary>
    ''' Field bag for one customer row; most fields map to the CustomerInfo column of the same name
    ''' in Save and Update.
    ''' </summary>
    Public Class CustomerTable
        ''' <summary>
        ''' Only Update reads it, as the WHERE key; Save does not write it.
        ''' </summary>
        Public intCustID As Integer
        Public strCustCode As String
        Public strCustName As String
        Public strCustGroup As String
        Public strCustCurr As String
        Public strStreet1 As String
        Public strStreet2 As String
        Public strStreet3 As String
        Public strStreet4 As String
        Public strCity As String
        Public strCountry As String
        Public strState As String
        Public strUrl As String
        Public strPhoneNo As String
        Public strPostCode As String
        Public strFaxNo As String
        Public strContactPerson As String
        Public strContactEmail As String
        Public strContactPosition As String
        Public strPaymentTerm As String

        Public SalesPerson As String
        ''' <summary>
        ''' Written unquoted by Save and Update; Void sets the column to -10.
        ''' </summary>
        Public intStatusID As Integer
        ''' <summary>
        ''' Scopes the duplicate-code check and the sales person lookup; Update does not write it.
        ''' </summary>
        Public intCompanyID As Integer
        Public StrReserveCol1 As String
        Public StrReserveCol2 As String
        Public StrReserveCol3 As String
        Public StrReserveCol4 As String
        Public StrReserveCol5 As String
        Public StrReserveCol6 As String
        Public StrReserveCol7 As String
        Public StrReserveCol8 As String
        ''' <summary>
        ''' Sent as 0 or 1.
        ''' </summary>
        Public bReserveCol9 As Boolean
        Public bReserveCol10 As Boolean
        ''' <summary>
        ''' Held as text so a blank can become NULL; see Save for the 1/1/1911 rule.
        ''' </summary>
        Public dtReserveCol11 As String
        Public dtReserveCol12 As String
        ''' <summary>
        ''' Doubles, written without quotes.
        ''' </summary>
        Public StrReserveCol13 As Double
        Public StrReserveCol14 As Double
        Public StrReserveCol15 As String
        Public ShipCompany As String
        Public ShipAddress1 As String
        Public ShipAddress2 As String
        Public ShipAddress3 As String
        Public ShipAddress4 As String
        Public ShipCity As String
        Public ShipState As String
        Public ShipPostCode As String
        Public ShipCountry As String
        Public ShipContactPerson As String
        Public ShipPhoneNo As String
        ''' <summary>
        ''' Stored as text and written quoted by both Save and Update.
        ''' </summary>
        Public SameAsAddress As String
    End Class

    ''' <summary>
    ''' Item price row; Save and Update read every field except intCustID, finding the owning
    ''' customer through strCustCode and intCompanyID instead.
    ''' </summary>
    Public Structure CustomerItemTable
        Public intCustID As Integer
        Public strCustCode As String
        Public intItemID As Integer
        Public ItemUOM As String
        Public LocalItemPrice As Double
        Public intCompanyID As Integer
        ''' <summary>
        ''' Compared with CustItem only for the first item, and only when it is also the last.
        ''' </summary>
        Public strType As String
    End Structure

    ''' <summary>The text with each apostrophe doubled, for a value inside quotes in SQL.</summary>
    Private Shared Function FixApostrophes(ByVal value As Object) As String
        ' Taking Object lets any field be passed straight in; FixQuote does the work.
        Return FixQuote(value)
    End Function

    ''' <summary>The columns of the master list the viewer shows (RUN_NO: the record's ID, which Void takes).</summary>
    Public NotInheritable Class Column
        Public Const RUN_NO As String = "customer_id"
    End Class
End Class

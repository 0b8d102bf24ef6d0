''' <summary>
''' Queues supplier records and their item rows in memory, then writes them to SQL Server as
''' hand-built text batches on the connection held by a DBsetting. Callers add rows first with
''' AddInsertRow, AddUpdateRow and AddSupplierItemRow, then call Save or Update, which open the
''' connection, run one batch for the supplier rows, and then, if item rows are queued, run a second
''' batch for them before committing. Item rows are shared by Save and Update and are sent only by
''' whichever of them runs with supplier rows pending. Void deletes one supplier and its form-59
''' entry in Chronos_AutoNumber. Every public writer returns String.Empty on success and a message
''' string when the batch result is -1.
''' </summary>
Public Class clsSupplier
    ''' <summary>
    ''' One item line of a supplier; Save and Update read only strSuppCode, intItemID, intCompanyID,
    ''' LocalItemPrice, ItemUOM and strType from it. Because it is a Structure, AddSupplierItemRow
    ''' stores a boxed copy, so changing the caller's variable after adding it does not change the
    ''' queued row.
    ''' </summary>
    Public Structure SupplierItemTable
        Dim intSupplierID As Int32
        Dim strSuppCode As String
        Dim intItemID As Int32
        Dim intCompanyID As Int32
        Dim LocalItemPrice As Double
        Dim ItemUOM As String
        ''' <summary>
        ''' Compared with the exact text "Header" (case-sensitive) on the first queued item row
        ''' only; when that row is also the sole row, only the procedure call is written and the
        ''' item fields are skipped.
        ''' </summary>
        Dim strType As String
    End Structure
    ''' <summary>
    ''' Connection holder shared by every method; each of Save, Update and Void calls OpenDB on it
    ''' first and CloseDB before returning normally.
    ''' </summary>
    Private clsDB As DBsetting
    ''' <summary>
    ''' Supplier rows waiting for Save to insert; Save empties it once the batch text is built,
    ''' before the batch runs.
    ''' </summary>
    Private rows As ArrayList
    ''' <summary>
    ''' Supplier rows waiting for Update; emptied the same way before the update batch runs.
    ''' </summary>
    Private Updaterows As ArrayList
    ''' <summary>
    ''' Item rows waiting for either Save or Update; they are consumed only inside the branch that
    ''' has supplier rows pending, so items queued while the matching supplier list is empty stay
    ''' here until a later call with supplier rows.
    ''' </summary>
    Private itemrows As ArrayList
    ''''''''''''''''''''''''''''''''''''''''''
    'typedef
    ''''''''''''''''''''''''''''''''''''''''''
    Public Class SupplierTable
        ''' <summary>
        ''' Not written by Save, whose INSERT omits it; Update and Void use it only to pick the
        ''' target row in their WHERE clauses.
        ''' </summary>
        Public intSupplierID As Int32
        Public strSuppCode As String
        Public strSuppName As String
        Public strSuppGroup As String
        Public strSuppCurr As String
        Public strStreet1 As String
        Public strStreet2 As String
        Public strStreet3 As String
        Public strStreet4 As String
        Public strCity As String
        Public strCountry As String
        Public strState As String
        Public strUrl As String
        Public strPhoneNo As String
        Public strFaxNo As String
        Public strPostCode As String
        Public strPaymentTerm As String
        Public strContactPerson As String
        Public strContactEmail As String
        Public strContactPosition As String
        ''' <summary>
        ''' Written by both Save and Update as a plain number, with no quoting.
        ''' </summary>
        Public intStatusID As Int32
        ''' <summary>
        ''' Save writes it into the supplier row and into the Chronos_AutoNumber row; Update's SET
        ''' list leaves this column unchanged.
        ''' </summary>
        Public intCompanyID As Int32
        Public StrReserveCol1 As String
        Public StrReserveCol2 As String
        Public StrReserveCol3 As String
        Public StrReserveCol4 As String
        Public StrReserveCol5 As String
        Public StrReserveCol6 As String
        Public StrReserveCol7 As String
        Public StrReserveCol8 As String
        ''' <summary>
        ''' Written as the literal 0 for False and 1 for True in both Save and Update.
        ''' </summary>
        Public bReserveCol9 As Boolean
        Public bReserveCol10 As Boolean
        ''' <summary>
        ''' Held as text despite its prefix: Nothing, blank, or a value that converts to midnight of
        ''' the default Date becomes SQL Null, and any other value is passed through Common.parseSQL
        ''' unchanged.
        ''' </summary>
        Public dtReserveCol11 As String
        Public dtReserveCol12 As String
        ''' <summary>
        ''' Typed Double and written with ToString and no quoting, so the number text follows the
        ''' current culture's format.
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
        Public SameasAddress As String

    End Class
    ''''''''''''''''''''''''''''''''''''''''''
    'construtor
    ''''''''''''''''''''''''''''''''''''''''''
    Sub New(ByRef dbSetting As DBsetting)
        ' All three queues start empty, so Save and Update do nothing beyond opening and closing
        ' the connection until rows are added.
        clsDB = dbSetting
        rows = New ArrayList
        Updaterows = New ArrayList
        itemrows = New ArrayList
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''
    'adding new record row
    ''''''''''''''''''''''''''''''''''''''''''
    Public Sub AddInsertRow(ByVal AddRow As SupplierTable)

        ' Queues for Save; nothing reaches the database until Save runs.
        rows.Add(AddRow)

    End Sub
    Public Sub AddSupplierItemRow(ByVal AddRow As SupplierItemTable)

        ' Queues for the next Save or Update that has supplier rows pending; the first row added
        ' supplies the supplier code and company for the procedure call.
        itemrows.Add(AddRow)

    End Sub

    ''''''''''''''''''''''''''''''''''''''''''
    'adding update record row
    ''''''''''''''''''''''''''''''''''''''''''

    Public Sub AddUpdateRow(ByVal AddUpdateRow As SupplierTable)

        ' Queues for Update; the row must carry a valid intSupplierID, since that alone selects
        ' the rows changed.
        Updaterows.Add(AddUpdateRow)

    End Sub
    ''''''''''''''''''''''''''''''''''''''''''
    'save SupplierTable
    ''''''''''''''''''''''''''''''''''''''''''
    Public Function Save() As String
        ' Builds one text batch with an INSERT plus an auto-number insert per pending row, runs
        ' it, then runs a second batch for the item rows and sends COMMIT TRANSACTION. Returns
        ' String.Empty when nothing is pending or all runs report a result other than -1,
        ' otherwise the message for the step whose result was -1.
        Dim strB As New Text.StringBuilder
        Dim da As System.Data.SqlClient.SqlDataAdapter
        Dim row As SupplierTable
        Dim itemrow As SupplierItemTable
        Dim intResult As Int32
        Dim i As Int32

        ' Opened before the pending check, so the final CloseDB at the end also runs when nothing
        ' is queued.
        clsDB.OpenDB()

        'insert updated rows
        If rows.Count > 0 Then

            da = New System.Data.SqlClient.SqlDataAdapter
            da.InsertCommand = New System.Data.SqlClient.SqlCommand
            da.InsertCommand.Connection = clsDB.DBConnection
            da.InsertCommand.CommandType = CommandType.Text

            'wrap the insert data into a single/ multiple SQL insert string statement
            'and let DB to execute as a batch query.
            'need to take care of special chars for string by replacing ' with '' 
            da.InsertCommand.CommandText = "Set ARITHABORT on"
            ' ARITHABORT is a session setting, so running it once here applies to every later
            ' batch sent on this same connection.
            da.InsertCommand.ExecuteNonQuery()

            Dim idx As Integer

            ' Every pending row adds its statements to the single StringBuilder, so the whole list
            ' is sent as one batch.
            For idx = 0 To rows.Count - 1

                row = CType(rows(idx), SupplierTable)
                ' The column list is matched to the VALUES list by position; adding or moving a
                ' column means changing both lists in the same order.
                strB.Append("INSERT INTO Chronos_Supplier ( ")
                strB.Append("strSuppCode, ")
                strB.Append("strSuppName, ")
                strB.Append("strSuppGroup, ")
                strB.Append("strSuppCurr, ")
                strB.Append("strStreet1, ")
                strB.Append("strStreet2, ")
                strB.Append("strStreet3, ")
                strB.Append("strStreet4, ")
                strB.Append("strCity, ")
                strB.Append("strCountry, ")
                strB.Append("strState, ")
                strB.Append("strPhoneNo, ")
                strB.Append("strFaxNo, ")
                strB.Append("strUrl, ")
                strB.Append("strPaymentTerm, ")
                strB.Append("strPostCode, ")
                strB.Append("intStatusID, ")
                strB.Append("intCompanyID, ")

                strB.Append("ShipCompany, ")
                strB.Append("ShipAddress1, ")
                strB.Append("ShipAddress2, ")
                strB.Append("ShipAddress3, ")
                strB.Append("ShipAddress4, ")
                strB.Append("ShipCity, ")
                strB.Append("ShipState, ")
                strB.Append("ShipCountry, ")
                strB.Append("ShipPostCode, ")
                strB.Append("ShipPhoneNo, ")
                strB.Append("ShipContactPerson, ")
                strB.Append("SameasAddress, ")

                strB.Append("strContactPerson, ")
                strB.Append("strContactEmail, ")
                strB.Append("strContactPosition, ")

                strB.Append("StrReserveCol1, ")
                strB.Append("StrReserveCol2, ")
                strB.Append("StrReserveCol3, ")
                strB.Append("StrReserveCol4, ")
                strB.Append("StrReserveCol5, ")
                strB.Append("StrReserveCol6, ")
                strB.Append("StrReserveCol7, ")
                strB.Append("StrReserveCol8, ")
                strB.Append("bReserveCol9, ")
                strB.Append("bReserveCol10, ")
                strB.Append("dtReserveCol11, ")
                strB.Append("dtReserveCol12, ")
                strB.Append("StrReserveCol13, ")
                strB.Append("StrReserveCol14, ")
                strB.Append("StrReserveCol15 ")

                strB.Append(") VALUES ( ")
                ' The text from Common.parseSQL is placed as-is between commas, so it must already
                ' be a complete SQL literal for the statement to parse.
                strB.Append(Common.parseSQL(row.strSuppCode) + ", ")
                strB.Append(Common.parseSQL(row.strSuppName) + ", ")
                strB.Append(Common.parseSQL(row.strSuppGroup) + ", ")
                strB.Append(Common.parseSQL(row.strSuppCurr) + ", ")
                strB.Append(Common.parseSQL(row.strStreet1) + ", ")
                strB.Append(Common.parseSQL(row.strStreet2) + ", ")
                strB.Append(Common.parseSQL(row.strStreet3) + ", ")
                strB.Append(Common.parseSQL(row.strStreet4) + ", ")
                strB.Append(Common.parseSQL(row.strCity) + ", ")
                strB.Append(Common.parseSQL(row.strCountry) + ", ")
                strB.Append(Common.parseSQL(row.strState) + ", ")
                strB.Append(Common.parseSQL(row.strPhoneNo) + ", ")
                strB.Append(Common.parseSQL(row.strFaxNo) + ", ")
                strB.Append(Common.parseSQL(row.strUrl) + ", ")
                strB.Append(Common.parseSQL(row.strPaymentTerm) + ", ")
                strB.Append(Common.parseSQL(row.strPostCode) + ", ")
                ' Integers are joined with & and no quotes, so they go in as numeric literals.
                strB.Append(row.intStatusID & ", ")
                strB.Append(row.intCompanyID & ", ")

                strB.Append(Common.parseSQL(row.ShipCompany) + ", ")
                strB.Append(Common.parseSQL(row.ShipAddress1) + ", ")
                strB.Append(Common.parseSQL(row.ShipAddress2) + ", ")
                strB.Append(Common.parseSQL(row.ShipAddress3) + ", ")
                strB.Append(Common.parseSQL(row.ShipAddress4) + ", ")
                strB.Append(Common.parseSQL(row.ShipCity) + ", ")
                strB.Append(Common.parseSQL(row.ShipState) + ", ")
                strB.Append(Common.parseSQL(row.ShipCountry) + ", ")
                strB.Append(Common.parseSQL(row.ShipPostCode) + ", ")
                strB.Append(Common.parseSQL(row.ShipPhoneNo) + ", ")
                strB.Append(Common.parseSQL(row.ShipContactPerson) + ", ")
                strB.Append(Common.parseSQL(row.SameasAddress) + ", ")

                strB.Append(Common.parseSQL(row.strContactPerson) + ", ")
                strB.Append(Common.parseSQL(row.strContactEmail) + ", ")
                strB.Append(Common.parseSQL(row.strContactPosition) + ", ")

                strB.Append(Common.parseSQL(row.StrReserveCol1) + ", ")
                strB.Append(Common.parseSQL(row.StrReserveCol2) + ", ")
                strB.Append(Common.parseSQL(row.StrReserveCol3) + ", ")
                strB.Append(Common.parseSQL(row.StrReserveCol4) + ", ")
                strB.Append(Common.parseSQL(row.StrReserveCol5) + ", ")
                strB.Append(Common.parseSQL(row.StrReserveCol6) + ", ")
                strB.Append(Common.parseSQL(row.StrReserveCol7) + ", ")
                strB.Append(Common.parseSQL(row.StrReserveCol8) + ", ")
                ' A Boolean has no direct SQL text here, so it is mapped to 0 or 1 for the
                ' bit-style column.
                If row.bReserveCol9 = False Then
                    strB.Append("0, ")
                Else
                    strB.Append("1, ")
                End If

                If row.bReserveCol10 = False Then
                    strB.Append("0, ")
                Else
                    strB.Append("1, ")
                End If

                ' OrElse stops at the first true test, so Trim is never called on Nothing and
                ' IsDate is checked before CDate can throw; for example "" and "   " both give
                ' Null.
                If row.dtReserveCol11 Is Nothing OrElse row.dtReserveCol11.Trim = String.Empty OrElse (IsDate(row.dtReserveCol11) AndAlso CDate(row.dtReserveCol11) = "#12:00:00 AM#") Then
                    strB.Append("Null" & " ,")
                Else
                    strB.Append(Common.parseSQL(row.dtReserveCol11))
                    strB.Append(", ")
                End If

                If row.dtReserveCol12 Is Nothing OrElse row.dtReserveCol12.Trim = String.Empty OrElse (IsDate(row.dtReserveCol12) AndAlso CDate(row.dtReserveCol12) = "#12:00:00 AM#") Then
                    strB.Append("Null" & " ,")
                Else
                    strB.Append(Common.parseSQL(row.dtReserveCol12))
                    strB.Append(", ")
                End If

                ' Doubles have no null case here; 0 is written as 0.
                strB.Append(row.StrReserveCol13.ToString & ", ")
                strB.Append(row.StrReserveCol14.ToString & ", ")
                strB.Append(Common.parseSQL(row.StrReserveCol15))
                ' The semicolon and line break end this row's INSERT so the auto-number statements
                ' start cleanly after it.
                strB.Append(");")


                strB.Append(vbCrLf)

                ' After the insert, the new supplier's ID is found again by its trimmed,
                ' upper-cased code and stored as strKey in a Chronos_AutoNumber row with form 59
                ' and year 0; Void removes that row by the same form number and key, so the two
                ' must stay in step.
                strB.Append("SELECT  @@IDENTITY" & _
                            " DECLARE @Record_ID INT " & _
                            "SELECT @Record_ID = intSupplierID FROM Chronos_Supplier where strSuppCode=" & Common.parseSQL(row.strSuppCode.Trim.ToUpper()) & _
                            " INSERT INTO Chronos_AutoNumber" & _
                            "(intFormID, intYear, intCompanyID, strKey ) VALUES " & _
                            "(59, 0, " & row.intCompanyID & ", @Record_ID)" & _
                            " IF @@ERROR <> 0 " & _
                            " BEGIN " & _
                            "     ROLLBACK TRAN " & _
                            "     RAISERROR ('Insert Chronos_AutoNumber Error', 16,1) " & _
                            "     RETURN " & _
                            " END")

            Next
            ' Cleared before execution, so a failed batch does not leave these rows queued; a
            ' retry must add them again.
            rows.Clear()

            da.InsertCommand.CommandText = strB.ToString
            strB = Nothing

            ' The batch result is the only outcome tested below.
            intResult = da.InsertCommand.ExecuteNonQuery()

            ' A result of -1 is treated as failure: a rollback is sent, the adapter disposed, the
            ' connection closed and the message returned without touching the item rows.
            If intResult = -1 Then '' execute batch query failed
                da.InsertCommand.CommandText = "Rollback TRAN"
                da.InsertCommand.ExecuteNonQuery()

                da.Dispose()
                clsDB.CloseDB()

                Return ("Insert Commission Table Error")

            Else

                ' Reuses the cleared builder variable for the item batch; if itemrows is empty the
                ' loop does nothing and the builder stays empty.
                strB = New Text.StringBuilder

                For i = 0 To itemrows.Count - 1
                    itemrow = CType(itemrows(i), SupplierItemTable)
                    ' Only row 0 starts the addSAPsupItem call, using its own supplier code and
                    ' company, so the row that identifies the supplier must be queued first.
                    If i = 0 Then
                        ' Header-only case: a single queued row of type "Header" writes just the
                        ' procedure call with code and company.
                        If i = itemrows.Count - 1 And itemrow.strType = "Header" Then
                            strB.Append("exec addSAPsupItem " & _
                            Common.parseSQL(itemrow.strSuppCode.Trim.ToUpper()) & "," & itemrow.intCompanyID & "")
                        Else
                            strB.Append("exec addSAPsupItem " & _
                            Common.parseSQL(itemrow.strSuppCode.Trim.ToUpper()) & "," & itemrow.intCompanyID & "")

                            ' When row 0 carries an item, its ID, price and company follow, with 1
                            ' as the last value; later rows pass 0 there, so only the first item
                            ' is marked this way.
                            strB.Append("," & itemrow.intItemID & "," + Common.GetDouble(itemrow.LocalItemPrice).ToString + "," & itemrow.intCompanyID & ",1')")
                            strB.Append(" INSERT INTO ChronosAdditionalPriceList (intItemID, fAmount, strSuppCode, iCurrencyID,strItemUOM,intCompanyID,IsMain)VALUES(" & itemrow.intCompanyID & ",1,'" & Common.parseSQL(itemrow.strSuppCode.Trim.ToUpper()) & "'," & itemrow.intCompanyID & ",N'" & Common.parseSQL(itemrow.ItemUOM).ToUpper.Trim & "',1')")

                        End If
                    Else

                        ' Each later row appends its item ID, price and company with 0 in the last
                        ' position, plus its own price-list INSERT, to the same batch.
                        strB.Append("," & itemrow.intItemID & "," + Common.GetDouble(itemrow.LocalItemPrice).ToString + "," & itemrow.intCompanyID & ",0')")
                        strB.Append(" INSERT INTO ChronosAdditionalPriceList (intItemID, fAmount, strSuppCode,intCompanyID,strItemUOM,IsMain)VALUES(" & itemrow.intCompanyID & ",1,'" & Common.parseSQL(itemrow.strSuppCode.Trim.ToUpper()) & "'," & itemrow.intCompanyID & ",N'" & Common.parseSQL(itemrow.ItemUOM).ToUpper.Trim & "',1')")
                    End If
                Next

                ' Cleared whatever the outcome of the next step, as with the supplier rows.
                itemrows.Clear()
                ' With no item rows the builder is empty, so only COMMIT TRANSACTION is sent and
                ' String.Empty returned.
                If Not strB.ToString.Trim = String.Empty Then
                    da.InsertCommand.CommandText = strB.ToString

                    intResult = da.InsertCommand.ExecuteNonQuery()

                    If intResult = -1 Then '' execute batch query failed
                        da.InsertCommand.CommandText = "Rollback TRAN"
                        da.InsertCommand.ExecuteNonQuery()

                        da.Dispose()
                        clsDB.CloseDB()

                        Return ("Insert Commission Item Table Error")


                    Else

                        ' Commit is sent as its own command only after both batches gave a result
                        ' other than -1.
                        da.InsertCommand.CommandText = "COMMIT TRANSACTION"
                        da.InsertCommand.ExecuteNonQuery()

                        da.Dispose()
                        clsDB.CloseDB()

                        Return (String.Empty)


                    End If

                Else

                    da.InsertCommand.CommandText = "COMMIT TRANSACTION"
                    da.InsertCommand.ExecuteNonQuery()
                    da.Dispose()
                    clsDB.CloseDB()

                    Return (String.Empty)
                End If


            End If

        End If

        ' Reached only when no supplier rows were pending; queued item rows are left untouched.
        clsDB.CloseDB()
        Return (String.Empty)

    End Function
    ''''''''''''''''''''''''''''''''''''''''''
    'update SupplierTable
    ''''''''''''''''''''''''''''''''''''''''''
    Public Function Update() As String
        ' Same shape as Save but for Updaterows: one UPDATE on Chronos_Supplier and one on
        ' Chronos_Contact per row, then the shared item-row batch and the commit; returns
        ' String.Empty or the message for the step whose result was -1.
        Dim strB As New Text.StringBuilder
        Dim da As System.Data.SqlClient.SqlDataAdapter
        Dim row As SupplierTable
        Dim itemrow As SupplierItemTable
        Dim intResult As Int32
        Dim i As Int32

        clsDB.OpenDB()

        'insert updated rows
        If Updaterows.Count > 0 Then

            da = New System.Data.SqlClient.SqlDataAdapter
            da.InsertCommand = New System.Data.SqlClient.SqlCommand
            da.InsertCommand.Connection = clsDB.DBConnection
            da.InsertCommand.CommandType = CommandType.Text

            'wrap the insert data into a single/ multiple SQL insert string statement
            'and let DB to execute as a batch query.
            'need to take care of special chars for string by replacing ' with '' 
            da.InsertCommand.CommandText = "Set ARITHABORT on"
            da.InsertCommand.ExecuteNonQuery()


            Dim idx As Integer

            ' All pending updates go into one batch, two statements per row.
            For idx = 0 To Updaterows.Count - 1

                row = CType(Updaterows(idx), SupplierTable)
                strB.Append("Update  Chronos_Supplier SET ")
                ' The supplier code itself is overwritten, so changing it here also changes the
                ' code the item batch and Save's auto-number lookup match on.
                strB.Append("strSuppCode = " & Common.parseSQL(row.strSuppCode) & ", ")
                strB.Append("strSuppName = " & Common.parseSQL(row.strSuppName) & ", ")
                strB.Append("strSuppGroup = " & Common.parseSQL(row.strSuppGroup) & ", ")
                strB.Append("strSuppCurr = " & Common.parseSQL(row.strSuppCurr) & ", ")
                strB.Append("strStreet1 = " & Common.parseSQL(row.strStreet1) & ", ")
                strB.Append("strStreet2 = " & Common.parseSQL(row.strStreet2) & ", ")
                strB.Append("strStreet3 = " & Common.parseSQL(row.strStreet3) & ", ")
                strB.Append("strStreet4 = " & Common.parseSQL(row.strStreet4) & ", ")
                strB.Append("strCity = " & Common.parseSQL(row.strCity) & ", ")
                strB.Append("strCountry = " & Common.parseSQL(row.strCountry) & ", ")
                strB.Append("strState = " & Common.parseSQL(row.strState) & ", ")
                strB.Append("strPhoneNo = " & Common.parseSQL(row.strPhoneNo) & ", ")
                strB.Append("strFaxNo = " & Common.parseSQL(row.strFaxNo) & ", ")
                strB.Append("strUrl = " & Common.parseSQL(row.strUrl) & ", ")
                strB.Append("strPaymentTerm = " & Common.parseSQL(row.strPaymentTerm) & ", ")
                strB.Append("strPostCode = " & Common.parseSQL(row.strPostCode) & ", ")
                ' The company column is not in this SET list, so a supplier keeps the company it
                ' was inserted with.
                strB.Append("intStatusID = " & row.intStatusID & ", ")

                strB.Append("ShipCompany =" & Common.parseSQL(row.ShipCompany) & ", ")
                strB.Append("ShipAddress1 =" & Common.parseSQL(row.ShipAddress1) & ", ")
                strB.Append("ShipAddress2 =" & Common.parseSQL(row.ShipAddress2) & ", ")
                strB.Append("ShipAddress3 =" & Common.parseSQL(row.ShipAddress3) & ", ")
                strB.Append("ShipAddress4=" & Common.parseSQL(row.ShipAddress4) & ", ")
                strB.Append("ShipState=" & Common.parseSQL(row.ShipState) & ", ")
                strB.Append("ShipCity=" & Common.parseSQL(row.ShipCity) & ", ")
                strB.Append("ShipCountry=" & Common.parseSQL(row.ShipCountry) & ", ")
                strB.Append("ShipPostCode=" & Common.parseSQL(row.ShipPostCode) & ", ")
                strB.Append("ShipContactPerson=" & Common.parseSQL(row.ShipContactPerson) & ", ")
                strB.Append("ShipPhoneNo=" & Common.parseSQL(row.ShipPhoneNo) & ", ")
                strB.Append("SameasAddress=" & Common.parseSQL(row.SameasAddress) & " ")
                ' The WHERE clause uses intSupplierID alone; a row whose ID matches nothing
                ' updates no rows.
                strB.Append(" WHERE intSupplierID = " & CStr(row.intSupplierID) & ";" & vbNewLine)

                ' Contact and reserve fields are written to Chronos_Contact here, unlike Save,
                ' which puts them in Chronos_Supplier; both statements use the same intSupplierID.
                strB.Append("UPDATE Chronos_Contact SET ")
                strB.Append("strContactPerson = " & Common.parseSQL(row.strContactPerson) & ", ")
                strB.Append("strContactEmail = " & Common.parseSQL(row.strContactEmail) & ", ")
                strB.Append("strContactPosition = " & Common.parseSQL(row.strContactPosition) & ", ")
                strB.Append("StrReserveCol1 = " & Common.parseSQL(row.StrReserveCol1) & ", ")
                strB.Append("StrReserveCol2 = " & Common.parseSQL(row.StrReserveCol2) & ", ")
                strB.Append("StrReserveCol3 = " & Common.parseSQL(row.StrReserveCol3) & ", ")
                strB.Append("StrReserveCol4 = " & Common.parseSQL(row.StrReserveCol4) & ", ")
                strB.Append("StrReserveCol5 = " & Common.parseSQL(row.StrReserveCol5) & ", ")
                strB.Append("StrReserveCol6 = " & Common.parseSQL(row.StrReserveCol6) & ", ")
                strB.Append("StrReserveCol7 = " & Common.parseSQL(row.StrReserveCol7) & ", ")
                strB.Append("StrReserveCol8 = " & Common.parseSQL(row.StrReserveCol8) & ", ")
                If row.bReserveCol9 = False Then
                    strB.Append("bReserveCol9=0, ")
                Else
                    strB.Append("bReserveCol9=1, ")
                End If

                If row.bReserveCol10 = False Then
                    strB.Append("bReserveCol10=0, ")
                Else
                    strB.Append("bReserveCol10=1, ")
                End If

                ' Same null rule as in Save: Nothing, blank, or the default Date value becomes
                ' Null.
                If row.dtReserveCol11 Is Nothing OrElse row.dtReserveCol11.Trim = String.Empty OrElse (IsDate(row.dtReserveCol11) AndAlso CDate(row.dtReserveCol11) = "#12:00:00 AM#") Then
                    strB.Append("dtReserveCol11=Null" & " ,")
                Else
                    strB.Append("dtReserveCol11=")
                    strB.Append(Common.parseSQL(row.dtReserveCol11))
                    strB.Append(", ")
                End If

                If row.dtReserveCol12 Is Nothing OrElse row.dtReserveCol12.Trim = String.Empty OrElse (IsDate(row.dtReserveCol12) AndAlso CDate(row.dtReserveCol12) = "#12:00:00 AM#") Then
                    strB.Append("dtReserveCol12=Null" & " ,")
                Else
                    strB.Append("dtReserveCol12=")
                    strB.Append(Common.parseSQL(row.dtReserveCol12))
                    strB.Append(", ")
                End If

                strB.Append("StrReserveCol13 = " & row.StrReserveCol13.ToString & ", ")
                strB.Append("StrReserveCol14 = " & row.StrReserveCol14.ToString & ", ")
                strB.Append("StrReserveCol15 = " & Common.parseSQL(row.StrReserveCol15))
                ' Ends the contact update for the same supplier ID; the line break separates it
                ' from the next row's statements.
                strB.Append(" WHERE intSupplierID = " & CStr(row.intSupplierID) & ";" & vbNewLine)

            Next

            ' Emptied before execution, so a failed batch drops these rows too.
            Updaterows.Clear()

            da.InsertCommand.CommandText = strB.ToString
            strB = Nothing

            intResult = da.InsertCommand.ExecuteNonQuery

            ' Same -1 handling as Save: rollback, dispose, close, return the message, and item
            ' rows stay queued.
            If intResult = -1 Then '' execute batch query failed
                da.InsertCommand.CommandText = "Rollback TRAN"
                da.InsertCommand.ExecuteNonQuery()

                da.Dispose()
                clsDB.CloseDB()

                Return ("Update Commission Table Error")

            Else

                ' Item-row handling is the same as in Save, so the same first-row rule and
                ' Header-only case apply.
                strB = New Text.StringBuilder

                For i = 0 To itemrows.Count - 1
                    itemrow = CType(itemrows(i), SupplierItemTable)
                    If i = 0 Then
                        If i = itemrows.Count - 1 And itemrow.strType = "Header" Then
                            strB.Append("exec addSAPsupItem " & _
                            Common.parseSQL(itemrow.strSuppCode.Trim.ToUpper()) & "," & itemrow.intCompanyID & "")
                        Else ' first record without item supplier 
                            strB.Append("exec addSAPsupItem " & _
                            Common.parseSQL(itemrow.strSuppCode.Trim.ToUpper()) & "," & itemrow.intCompanyID & "")

                            strB.Append("," & itemrow.intItemID & "," + Common.GetDouble(itemrow.LocalItemPrice).ToString + "," & itemrow.intCompanyID & ",1')")
                            strB.Append(" INSERT INTO ChronosAdditionalPriceList (intItemID, fAmount, strSuppCode, iCurrencyID,strItemUOM,intCompanyID,IsMain)VALUES(" & itemrow.intCompanyID & ",1,'" & Common.parseSQL(itemrow.strSuppCode.Trim.ToUpper()) & "'," & itemrow.intCompanyID & ",N'" & Common.parseSQL(itemrow.ItemUOM).ToUpper.Trim & "',1')")

                        End If
                    Else

                        strB.Append("," & itemrow.intItemID & "," + Common.GetDouble(itemrow.LocalItemPrice).ToString + "," & itemrow.intCompanyID & ",0')")
                        strB.Append(" INSERT INTO ChronosAdditionalPriceList (intItemID, fAmount, strSuppCode,intCompanyID,strItemUOM,IsMain)VALUES(" & itemrow.intCompanyID & ",1,'" & Common.parseSQL(itemrow.strSuppCode.Trim.ToUpper()) & "'," & itemrow.intCompanyID & ",N'" & Common.parseSQL(itemrow.ItemUOM).ToUpper.Trim & "',1')")
                    End If
                Next

                itemrows.Clear()
                ' With no item rows only the commit is sent.
                If Not strB.ToString.Trim = String.Empty Then
                    da.InsertCommand.CommandText = strB.ToString

                    intResult = da.InsertCommand.ExecuteNonQuery()

                    If intResult = -1 Then '' execute batch query failed
                        da.InsertCommand.CommandText = "Rollback TRAN"
                        da.InsertCommand.ExecuteNonQuery()

                        da.Dispose()
                        clsDB.CloseDB()

                        Return ("Insert Commission Item Table Error")


                    Else

                        da.InsertCommand.CommandText = "COMMIT TRANSACTION"
                        da.InsertCommand.ExecuteNonQuery()

                        da.Dispose()
                        clsDB.CloseDB()

                        Return (String.Empty)


                    End If
                Else
                    da.InsertCommand.CommandText = "COMMIT TRANSACTION"
                    da.InsertCommand.ExecuteNonQuery()

                    da.Dispose()
                    clsDB.CloseDB()

                    Return (String.Empty)
                End If
            End If

        End If

        ' Reached only when Updaterows was empty.
        clsDB.CloseDB()
        Return (String.Empty)

    End Function

    ''' <summary>
    ''' Deletes one supplier by ID in a single batch, together with its Chronos_AutoNumber row of
    ''' form 59; returns String.Empty unless the batch result is -1.
    ''' </summary>
    Public Function Void(ByVal SupplierID As Integer) As String

        Dim da As New System.Data.SqlClient.SqlDataAdapter
        Dim intResult As Int32

        clsDB.OpenDB()

        da.InsertCommand = New System.Data.SqlClient.SqlCommand
        da.InsertCommand.Connection = clsDB.DBConnection
        da.InsertCommand.CommandType = CommandType.Text
        ' The supplier ID is joined into the text as a number and reused as strKey in the
        ' auto-number lookup, matching how Save stored it; if no auto-number row matches,
        ' @Record_ID stays NULL and the second delete removes nothing.
        da.InsertCommand.CommandText = "Delete from Chronos_Supplier where intSupplierID =" & SupplierID & "; " & _
        " DECLARE @Record_ID INT " & _
        "SELECT @Record_ID = intAutoID FROM Chronos_AutoNumber where intFormID =59 and strKey = " & SupplierID & _
        " Delete from Chronos_AutoNumber where intAutoID=@Record_ID" & _
        ""

        intResult = da.InsertCommand.ExecuteNonQuery

        ' Unlike Save and Update, no rollback or commit is sent here; the adapter is disposed and
        ' the connection closed on both paths.
        If intResult = -1 Then '' execute batch query failed

            da.Dispose()
            clsDB.CloseDB()

            Return ("Void Cost Centre Table Error")
        Else
            da.Dispose()
            clsDB.CloseDB()

            Return (String.Empty)
        End If

    End Function


    ''' <summary>The columns of the master list the viewer shows (RUN_NO: the record's ID, which Void takes).</summary>
    Public NotInheritable Class Column
        Public Const RUN_NO As String = "intSupplierID"
    End Class

    ' The supplier table, its custom-field table and the supplier's item table, with the columns
    ' the supplier form reads and writes.
    Public Const Supplier_const_Table_name As String = "Chronos_Supplier"
    Public Const SupplierCustomInfo_const_Table_name As String = "SUPPLIER_SETUP"
    Public Const SupplierItem_const_Table_name As String = "SupplierItem"
    Public Const SupplierItem_Col_ItemID As String = "intItemID"
    Public Const SupplierItem_Col_ItemPrice As String = "LocalItemPrice"
    Public Const SupplierItem_Col_UOM As String = "uom"
    ''' <summary>
    ''' Same text as Column.RUN_NO, so either one names the key column that Update's WHERE clauses
    ''' and Void select on.
    ''' </summary>
    Public Const Supplier_Col_SuppID As String = "intSupplierID"
    Public Const Supplier_Col_CompanyID As String = "intCompanyID"
    Public Const Supplier_Col_suppName As String = "strSuppName"
    Public Const Supplier_Col_suppGroup As String = "strSuppGroup"
    Public Const Supplier_Col_PaymentTerm As String = "strPaymentTerm"
    Public Const Supplier_Col_SuppCurr As String = "strSuppCurr"
    Public Const Supplier_Col_Address1 As String = "strStreet1"
    Public Const Supplier_Col_Address2 As String = "strStreet2"
    Public Const Supplier_Col_Address3 As String = "strStreet3"
    Public Const Supplier_Col_Address4 As String = "strStreet4"
    Public Const Supplier_Col_City As String = "strCity"
    Public Const Supplier_Col_Country As String = "strCountry"
    Public Const Supplier_Col_State As String = "strState"
    Public Const Supplier_Col_PhoneNo As String = "strPhoneNo"
    Public Const Supplier_Col_FaxNo As String = "strFaxNo"
    Public Const Supplier_Col_ContactPerson As String = "strContactPerson"
    Public Const Supplier_Col_ContactEmail As String = "strContactEmail"
    Public Const Supplier_Col_ContactPosition As String = "strContactPosition"
    Public Const Supplier_Col_PostCode As String = "strPostCode"
End Class

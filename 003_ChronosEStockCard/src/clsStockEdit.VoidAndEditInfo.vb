' Records edits to stock in the SCG_Stock_Edit_Audit table and reads them back by transaction
' number. Void takes the first queued EditAuditTable in al_Sale and inserts it as one audit row.
' The three Get methods each run a SELECT keyed on the trimmed transaction number and fill a new
' DataSet. All four methods share DA_Edit_Info, DS_Edit_Audit and sqlStmt. Each method opens the
' connection through dbconn before it runs its command and closes it afterwards. Errors are shown
' in a message box and not rethrown, so callers see them only as a False or an unfilled DataSet.
Imports System.Data.SqlClient
Imports System.Text
Imports DevExpress.XtraEditors

Partial Public Class clsStockEdit

#Region "Class Variables DO NOT INITIALIZE VARIABLE HERE"
    'You must Declare the variable here but without a declaration of a new instance
    'e.g Private sampleValue As String
    'You can access these variables from any method within this class
    Private DS_Edit_Audit As DataSet
    ''' <summary>
    ''' Void builds its InsertCommand on whatever adapter this field holds when it is called. Each
    ''' Get method replaces it with a new adapter, and every method disposes the adapter before it
    ''' returns.
    ''' </summary>
    Private DA_Edit_Info As New SqlDataAdapter

    'Use a StringBuilder instance to construct sql statements
    Dim sqlStmt As StringBuilder

#End Region

    '================================================================================
    'Insert an edit audit record for the first queued entry
    '================================================================================
    Public Function Void(ByRef dbconn As DBsetting) As Boolean
        ' When al_Sale is empty the If block is skipped and no Return runs, so the Function
        ' returns the Boolean default, False, without touching the database.
        Try
            'Initialize the StringBuilder object
            sqlStmt = New StringBuilder

            'Check For Audit info
            If al_Sale.Count <> 0 Then
                '' Initialize the StringBuilder object
                sqlStmt = New StringBuilder

                ' Only the first queued entry is read here; nothing in this method removes it from
                ' al_Sale or reads later entries.
                With CType(al_Sale(0), EditAuditTable)

                    ' The column list and the VALUES list are built in the same order, 18 entries
                    ' each. Adding, removing or moving a column means changing both lists in step,
                    ' or values land in the wrong columns.
                    sqlStmt.Append("( ")
                    sqlStmt.Append("  CompanyID,  ")
                    sqlStmt.Append("  Remark,  ")
                    sqlStmt.Append("  ReserveCol1,  ")
                    sqlStmt.Append("  ReserveCol2,  ")
                    sqlStmt.Append("  ReserveCol3,  ")
                    sqlStmt.Append("  ReserveCol4,  ")
                    sqlStmt.Append("  ReserveCol5,  ")
                    sqlStmt.Append("  ReserveCol6,  ")
                    sqlStmt.Append("  ReserveCol7,  ")
                    sqlStmt.Append("  ReserveCol8,  ")
                    sqlStmt.Append("  ReserveCol9,  ")
                    sqlStmt.Append("  ReserveCol10,  ")
                    sqlStmt.Append("  ReserveCol11,  ")
                    sqlStmt.Append("  ReserveCol12,  ")
                    sqlStmt.Append("  ReserveCol13,  ")
                    sqlStmt.Append("  ReserveCol14,  ")
                    sqlStmt.Append("  ReserveCol15,  ")
                    sqlStmt.Append("  TXN_No ")
                    sqlStmt.Append(") VALUES ( ")
                    ' CompanyID is appended without quotes, so it goes into the SQL text as a bare
                    ' number.
                    sqlStmt.Append(.CompanyID)
                    sqlStmt.Append(", ")

                    ' A Remark that is Nothing or only whitespace is stored as SQL NULL, not as an
                    ' empty string. For example, "   " becomes NULL, while "  ok  " is trimmed and
                    ' passed through SafeSQL before it is wrapped in single quotes.
                    If .Remark Is Nothing OrElse .Remark.ToString.Trim = String.Empty Then
                        sqlStmt.Append("NULL")
                    Else
                        sqlStmt.Append("'")
                        sqlStmt.Append(SafeSQL(.Remark.Trim))
                        sqlStmt.Append("'")
                    End If
                    sqlStmt.Append(", ")

                    ' ReserveCol1 to ReserveCol8 all follow the Remark rule: NULL when Nothing or
                    ' blank after Trim, otherwise the trimmed text passed through SafeSQL and
                    ' quoted.
                    If .ReserveCol1 Is Nothing OrElse .ReserveCol1.ToString.Trim = String.Empty Then
                        sqlStmt.Append("NULL")
                    Else
                        sqlStmt.Append("'")
                        sqlStmt.Append(SafeSQL(.ReserveCol1.Trim))
                        sqlStmt.Append("'")
                    End If
                    sqlStmt.Append(", ")

                    If .ReserveCol2 Is Nothing OrElse .ReserveCol2.ToString.Trim = String.Empty Then
                        sqlStmt.Append("NULL")
                    Else
                        sqlStmt.Append("'")
                        sqlStmt.Append(SafeSQL(.ReserveCol2.Trim))
                        sqlStmt.Append("'")
                    End If
                    sqlStmt.Append(", ")

                    If .ReserveCol3 Is Nothing OrElse .ReserveCol3.ToString.Trim = String.Empty Then
                        sqlStmt.Append("NULL")
                    Else
                        sqlStmt.Append("'")
                        sqlStmt.Append(SafeSQL(.ReserveCol3.Trim))
                        sqlStmt.Append("'")
                    End If
                    sqlStmt.Append(", ")

                    If .ReserveCol4 Is Nothing OrElse .ReserveCol4.ToString.Trim = String.Empty Then
                        sqlStmt.Append("NULL")
                    Else
                        sqlStmt.Append("'")
                        sqlStmt.Append(SafeSQL(.ReserveCol4.Trim))
                        sqlStmt.Append("'")
                    End If
                    sqlStmt.Append(", ")

                    If .ReserveCol5 Is Nothing OrElse .ReserveCol5.ToString.Trim = String.Empty Then
                        sqlStmt.Append("NULL")
                    Else
                        sqlStmt.Append("'")
                        sqlStmt.Append(SafeSQL(.ReserveCol5.Trim))
                        sqlStmt.Append("'")
                    End If
                    sqlStmt.Append(", ")

                    If .ReserveCol6 Is Nothing OrElse .ReserveCol6.ToString.Trim = String.Empty Then
                        sqlStmt.Append("NULL")
                    Else
                        sqlStmt.Append("'")
                        sqlStmt.Append(SafeSQL(.ReserveCol6.Trim))
                        sqlStmt.Append("'")
                    End If
                    sqlStmt.Append(", ")

                    If .ReserveCol7 Is Nothing OrElse .ReserveCol7.ToString.Trim = String.Empty Then
                        sqlStmt.Append("NULL")
                    Else
                        sqlStmt.Append("'")
                        sqlStmt.Append(SafeSQL(.ReserveCol7.Trim))
                        sqlStmt.Append("'")
                    End If
                    sqlStmt.Append(", ")

                    If .ReserveCol8 Is Nothing OrElse .ReserveCol8.ToString.Trim = String.Empty Then
                        sqlStmt.Append("NULL")
                    Else
                        sqlStmt.Append("'")
                        sqlStmt.Append(SafeSQL(.ReserveCol8.Trim))
                        sqlStmt.Append("'")
                    End If
                    sqlStmt.Append(", ")

                    ' ReserveCol9 to ReserveCol12 are not written into the text. These are named
                    ' placeholders whose values are bound as command parameters further down, once
                    ' the command object exists.
                    sqlStmt.Append("@ReserveCol9")
                    sqlStmt.Append(", ")
                    sqlStmt.Append("@ReserveCol10")
                    sqlStmt.Append(", ")
                    sqlStmt.Append("@ReserveCol11")
                    sqlStmt.Append(", ")
                    sqlStmt.Append("@ReserveCol12")
                    sqlStmt.Append(", ")
                    ' ReserveCol13 is compared with "= Nothing" rather than "Is Nothing", and VB
                    ' compares that against the default value of the member's type. A non-empty
                    ' value is formatted with gc_DateFormat, then passed through SafeSQL and
                    ' quoted.
                    If .ReserveCol13 = Nothing OrElse .ReserveCol13.ToString() = String.Empty Then
                        sqlStmt.Append("NULL")
                    Else
                        sqlStmt.Append("'")
                        sqlStmt.Append(SafeSQL(Format(.ReserveCol13, gc_DateFormat)))
                        sqlStmt.Append("'")
                    End If
                    sqlStmt.Append(", ")
                    ' ReserveCol14 gets the same treatment as ReserveCol13: NULL when it equals
                    ' Nothing or its text is empty, otherwise a quoted string formatted with
                    ' gc_DateFormat.
                    If .ReserveCol14 = Nothing OrElse .ReserveCol14.ToString() = String.Empty Then
                        sqlStmt.Append("NULL")
                    Else
                        sqlStmt.Append("'")
                        sqlStmt.Append(SafeSQL(Format(.ReserveCol14, gc_DateFormat)))
                        sqlStmt.Append("'")
                    End If
                    sqlStmt.Append(", ")
                    ' ReserveCol15 is checked only for an empty ToString and is not trimmed,
                    ' unlike ReserveCol1 to ReserveCol8. A value of only spaces is therefore
                    ' stored as is rather than as NULL.
                    If .ReserveCol15 Is Nothing OrElse .ReserveCol15.ToString() = String.Empty Then
                        sqlStmt.Append("NULL")
                    Else
                        sqlStmt.Append("'")
                        sqlStmt.Append(SafeSQL(.ReserveCol15))
                        sqlStmt.Append("'")
                    End If
                    ' TXN_No is the last column and is never NULL. Its text is trimmed and each
                    ' single quote is doubled, so "A'1" becomes 'A''1' in the statement.
                    sqlStmt.Append(", '")
                    sqlStmt.Append(.TxnNo.ToString.Trim.Replace("'", "''"))
                    sqlStmt.Append("' )")


                    ' Open The Conection
                    dbconn.OpenDB()

                    '# Create a command object
                    Me.DA_Edit_Info.InsertCommand = New SqlCommand

                    '# Add the connection object to the insert command object
                    Me.DA_Edit_Info.InsertCommand.Connection = dbconn.DBConnection

                    ' The four placeholders get values here. The If() maps an empty ToString to
                    ' DBNull.Value. CObj is applied to both branches so that If() yields Object,
                    ' and AddWithValue then infers each parameter's SQL type from the runtime type
                    ' of the value.
                    Me.DA_Edit_Info.InsertCommand.Parameters.AddWithValue("@ReserveCol9", If(.ReserveCol9.ToString() = String.Empty, CObj(DBNull.Value), CObj(.ReserveCol9)))
                    Me.DA_Edit_Info.InsertCommand.Parameters.AddWithValue("@ReserveCol10", If(.ReserveCol10.ToString() = String.Empty, CObj(DBNull.Value), CObj(.ReserveCol10)))
                    Me.DA_Edit_Info.InsertCommand.Parameters.AddWithValue("@ReserveCol11", If(.ReserveCol11.ToString() = String.Empty, CObj(DBNull.Value), CObj(.ReserveCol11)))
                    Me.DA_Edit_Info.InsertCommand.Parameters.AddWithValue("@ReserveCol12", If(.ReserveCol12.ToString() = String.Empty, CObj(DBNull.Value), CObj(.ReserveCol12)))

                    '# Set a few properties for the InsertCommand object
                    With Me.DA_Edit_Info.InsertCommand
                        ' The command text is the fixed prefix "INSERT INTO SCG_Stock_Edit_Audit "
                        ' followed by the built "( columns ) VALUES ( values )" text.
                        .CommandType = CommandType.Text

                        'Assign The SQL to the CommandText Property
                        .CommandText = "INSERT INTO SCG_Stock_Edit_Audit " & sqlStmt.ToString()
                    End With

                    ' ExecuteNonQuery returns the number of rows affected. One inserted row gives
                    ' 1, and that leads to True.
                    Dim int_op As Integer = Me.DA_Edit_Info.InsertCommand.ExecuteNonQuery()

                    ' Both branches dispose the adapter and close the connection the same way;
                    ' they differ only in the Boolean they return.
                    If int_op > 0 Then
                        Me.DA_Edit_Info.InsertCommand.CommandText = "SELECT @@identity"
                        Me.DA_Edit_Info.InsertCommand.ExecuteNonQuery()

                        '4. Dispose the insert object
                        Me.DA_Edit_Info.Dispose()

                        '5.Close the database
                        dbconn.CloseDB()

                        Return True
                    Else
                        Me.DA_Edit_Info.InsertCommand.CommandText = "SELECT @@identity"
                        Me.DA_Edit_Info.InsertCommand.ExecuteNonQuery()

                        '4. Dispose the insert object
                        Me.DA_Edit_Info.Dispose()

                        '5.Close the database
                        dbconn.CloseDB()

                        Return False
                    End If


                End With

            End If

        Catch ex As Exception
            ' Any failure while building or executing the insert closes the connection, shows the
            ' message in a plain MsgBox and reports False. The exception is not passed to the
            ' caller.
            dbconn.CloseDB()
            MsgBox(ex.Message)
            Return False
        End Try


    End Function

    '================================================================================
    '8.3 Get Edit Audit dataset by Txn No
    '================================================================================
    '
    Public Function GetEditAudit_Info(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal strTxnNo As String) As DataSet
        ' A new adapter and a new DataSet replace the shared fields on every call. The DataSet
        ' returned is the object held in DS_Edit_Audit until the next Get call replaces it.
        Try
            '1. Create command
            Me.DA_Edit_Info = New SqlDataAdapter
            ' The DataSet is created before any database work, so even when an exception is caught
            ' the method returns this object rather than Nothing. Callers should check that the
            ' named table exists before reading it.
            Me.DS_Edit_Audit = New DataSet

            '2.Initialize the StringBuilder object
            Me.sqlStmt = New StringBuilder

            '3. Assign SQL string to the String Builder
            sqlStmt.Append("SELECT * FROM SCG_Stock_Edit_Audit ")
            ' The audit rows are filtered by both company and transaction number. With company_id
            ' 5 and strTxnNo " T01 ", the WHERE clause becomes CompanyID = 5 AND TXN_No = 'T01'.
            sqlStmt.Append("WHERE CompanyID = ")
            sqlStmt.Append(company_id)
            sqlStmt.Append(" AND TXN_No = '")
            ' The transaction number is trimmed and its single quotes are doubled, the same as on
            ' insert, so a value saved by Void matches here.
            sqlStmt.Append(strTxnNo.Trim.Replace("'", "''"))
            sqlStmt.Append("'")

            'Open The Conection
            dbconn.OpenDB()

            '# Create a command object
            Me.DA_Edit_Info.SelectCommand = New SqlCommand

            '# Add the connection object to the select command object
            Me.DA_Edit_Info.SelectCommand.Connection = dbconn.DBConnection

            '# Set a few properties for the SelectCommand object
            With Me.DA_Edit_Info.SelectCommand
                '#Assign the SQL to the command text
                .CommandText = sqlStmt.ToString()

            End With

            '#Fill the dataset
            Me.DA_Edit_Info.Fill(Me.DS_Edit_Audit, "SCG_Stock_Edit_Audit")
            ' Fill has already copied the rows into the DataSet, so the adapter can be disposed
            ' and the connection closed while the returned DataSet stays readable.
            Me.DA_Edit_Info.Dispose()

            '8.Close the database
            dbconn.CloseDB()

            'Put this line here so that the garbage collector will destroy it properly
            sqlStmt = Nothing

        Catch ex As Exception
            ' Errors are shown in a DevExpress message box with the error title from resources and
            ' are not rethrown. The adapter is disposed and the connection closed on this path
            ' too.
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.DA_Edit_Info.Dispose()
            dbconn.CloseDB()
            sqlStmt = Nothing
        End Try

        ' Callers read the result from the table named "SCG_Stock_Edit_Audit", the name passed to
        ' Fill above.
        Return Me.DS_Edit_Audit

    End Function

    '================================================================================
    '8.3 Get edited Stock dataset by Txn No
    '================================================================================
    '
    Public Function GetEditStock_Info(ByRef dbconn As DBsetting, ByVal strTxnNo As String) As DataSet
        ' Unlike GetEditAudit_Info, this query filters on the transaction number only, with no
        ' company condition.
        Try
            '1. Create command
            Me.DA_Edit_Info = New SqlDataAdapter
            ' As in GetEditAudit_Info, a new adapter and a new DataSet replace the shared fields,
            ' and the DataSet is returned even after a caught error.
            Me.DS_Edit_Audit = New DataSet

            '2.Initialize the StringBuilder object
            Me.sqlStmt = New StringBuilder

            '3. Assign SQL string to the String Builder
            sqlStmt.Append("SELECT ")
            ' Columns ending in _O are read straight from Stock. The column of the same name
            ' without the suffix is a CASE over the matching audit column, with the Stock column
            ' as its other branch. This places both sets of values side by side in one row.
            sqlStmt.Append("   Stock.stock_id AS stock_id_O,")
            ' Stock_id in the audit table is also the join key below, so the row taken from Stock
            ' is always the one whose stock_id equals the audit row's Stock_id.
            sqlStmt.Append("   CASE SCG_Stock_Edit_Audit.Stock_id WHEN NULL THEN Stock.stock_id ELSE  SCG_Stock_Edit_Audit.Stock_id END AS stock_id,")
            sqlStmt.Append("   Stock.stock_code AS stock_code_O,")
            sqlStmt.Append("   CASE SCG_Stock_Edit_Audit.StockCode WHEN NULL THEN Stock.stock_code ELSE  SCG_Stock_Edit_Audit.StockCode END AS stock_code,")
            sqlStmt.Append("   Stock.c_product_id AS c_product_id_O,")
            sqlStmt.Append("   CASE SCG_Stock_Edit_Audit.StockCode WHEN NULL THEN Stock.c_product_id ELSE  SCG_Stock_Edit_Audit.c_product_id END AS c_product_id,")
            sqlStmt.Append("   Stock.ct_product_id AS ct_product_id_O,")
            sqlStmt.Append("   CASE SCG_Stock_Edit_Audit.ct_product_id WHEN NULL THEN Stock.ct_product_id ELSE  SCG_Stock_Edit_Audit.ct_product_id END AS ct_product_id,")
            ' The audit column Deleted is paired with Stock.IsDeleted, and the result column is
            ' named Deleted.
            sqlStmt.Append("   CASE SCG_Stock_Edit_Audit.Deleted WHEN NULL THEN Stock.IsDeleted ELSE  SCG_Stock_Edit_Audit.Deleted END AS Deleted,")
            sqlStmt.Append("   CASE SCG_Stock_Edit_Audit.status WHEN NULL THEN Stock.status ELSE  SCG_Stock_Edit_Audit.status END AS status,")
            sqlStmt.Append("   CASE SCG_Stock_Edit_Audit.retail_price WHEN NULL THEN Stock.retail_price ELSE SCG_Stock_Edit_Audit.retail_price END AS retail_price,")
            sqlStmt.Append("   CASE SCG_Stock_Edit_Audit.stock_date WHEN NULL THEN Stock.stock_date ELSE  SCG_Stock_Edit_Audit.stock_date END AS stock_date,")
            ' purchase_price is taken from the audit row alone, with no Stock branch and no _O
            ' column.
            sqlStmt.Append("   SCG_Stock_Edit_Audit.purchase_price AS purchase_price,")
            sqlStmt.Append("   CASE SCG_Stock_Edit_Audit.supplier_id WHEN NULL THEN Stock.supplier_id ELSE  SCG_Stock_Edit_Audit.supplier_id END AS supplier_id,")
            ' Both branches cast IsLock to int, so the result column is an integer rather than a
            ' bit.
            sqlStmt.Append("   CASE SCG_Stock_Edit_Audit.IsLock WHEN NULL THEN CAST(Stock.IsLock as int) ELSE  CAST(SCG_Stock_Edit_Audit.IsLock as int) END AS IsLock,")
            sqlStmt.Append("   CASE SCG_Stock_Edit_Audit.users WHEN NULL THEN Stock.users ELSE  SCG_Stock_Edit_Audit.users END AS users,")
            sqlStmt.Append("   CASE SCG_Stock_Edit_Audit.Remark WHEN NULL THEN Stock.Remark ELSE  SCG_Stock_Edit_Audit.Remark END AS Remark,")
            sqlStmt.Append("   CASE SCG_Stock_Edit_Audit.ReserveCol1 WHEN NULL THEN Stock.ReserveCol1 ELSE  SCG_Stock_Edit_Audit.ReserveCol1 END AS ReserveCol1,")
            sqlStmt.Append("   CASE SCG_Stock_Edit_Audit.ReserveCol2 WHEN NULL THEN Stock.ReserveCol2 ELSE  SCG_Stock_Edit_Audit.ReserveCol2 END AS ReserveCol2 ,")
            sqlStmt.Append("   CASE SCG_Stock_Edit_Audit.ReserveCol3 WHEN NULL THEN Stock.ReserveCol3 ELSE  SCG_Stock_Edit_Audit.ReserveCol3 END AS ReserveCol3,")
            sqlStmt.Append("   CASE SCG_Stock_Edit_Audit.ReserveCol4 WHEN NULL THEN Stock.ReserveCol4 ELSE  SCG_Stock_Edit_Audit.ReserveCol4 END AS ReserveCol4,")
            sqlStmt.Append("   CASE SCG_Stock_Edit_Audit.ReserveCol5 WHEN NULL THEN Stock.ReserveCol5 ELSE  SCG_Stock_Edit_Audit.ReserveCol5 END AS ReserveCol5,")
            sqlStmt.Append("   CASE SCG_Stock_Edit_Audit.ReserveCol6 WHEN NULL THEN Stock.ReserveCol6 ELSE  SCG_Stock_Edit_Audit.ReserveCol6 END AS ReserveCol6,	")
            sqlStmt.Append("   CASE SCG_Stock_Edit_Audit.ReserveCol7 WHEN NULL THEN Stock.ReserveCol7 ELSE  SCG_Stock_Edit_Audit.ReserveCol7 END AS ReserveCol7,")
            sqlStmt.Append("   CASE SCG_Stock_Edit_Audit.ReserveCol8 WHEN NULL THEN Stock.ReserveCol8 ELSE  SCG_Stock_Edit_Audit.ReserveCol8 END AS ReserveCol8,")
            sqlStmt.Append("   CASE SCG_Stock_Edit_Audit.ReserveCol9 WHEN NULL THEN Stock.ReserveCol9 ELSE  SCG_Stock_Edit_Audit.ReserveCol9 END AS ReserveCol9,")
            sqlStmt.Append("   CASE SCG_Stock_Edit_Audit.ReserveCol10 WHEN NULL THEN Stock.ReserveCol10 ELSE  SCG_Stock_Edit_Audit.ReserveCol10 END AS ReserveCol10,")
            sqlStmt.Append("   CASE SCG_Stock_Edit_Audit.ReserveCol11 WHEN NULL THEN Stock.ReserveCol11 ELSE  SCG_Stock_Edit_Audit.ReserveCol11 END AS ReserveCol11,")
            sqlStmt.Append("   CASE SCG_Stock_Edit_Audit.ReserveCol12 WHEN NULL THEN Stock.ReserveCol12 ELSE  SCG_Stock_Edit_Audit.ReserveCol12 END AS ReserveCol12,")
            sqlStmt.Append("   CASE SCG_Stock_Edit_Audit.ReserveCol13 WHEN NULL THEN Stock.ReserveCol13 ELSE  SCG_Stock_Edit_Audit.ReserveCol13 END AS ReserveCol13,")
            sqlStmt.Append("   CASE SCG_Stock_Edit_Audit.ReserveCol14 WHEN NULL THEN Stock.ReserveCol14 ELSE  SCG_Stock_Edit_Audit.ReserveCol14 END AS ReserveCol14,")
            sqlStmt.Append("   CASE SCG_Stock_Edit_Audit.ReserveCol15 WHEN NULL THEN Stock.ReserveCol15 ELSE  SCG_Stock_Edit_Audit.ReserveCol15 END AS ReserveCol15,")
            ' Allow is a constant bit 1 on every row; it comes from no table column.
            sqlStmt.Append("   CAST(1 As BIT) AS Allow,")
            sqlStmt.Append("   SCG_Stock_Edit_Audit.TXN_No")
            sqlStmt.Append(" FROM ")
            ' The INNER JOIN drops any audit row whose Stock_id has no matching Stock row, so such
            ' edits do not appear in the result.
            sqlStmt.Append("   (SCG_Stock_Edit_Audit")
            sqlStmt.Append("     INNER JOIN Stock")
            sqlStmt.Append("       ON Stock.Stock_Id = SCG_Stock_Edit_Audit.Stock_id)")
            ' Every audit row with this transaction number is returned, one row for each joined
            ' stock item.
            sqlStmt.Append(" WHERE SCG_Stock_Edit_Audit.txn_no = '")
            sqlStmt.Append(strTxnNo.Trim.Replace("'", "''"))
            sqlStmt.Append("'")

            'Open The Conection
            dbconn.OpenDB()

            '# Create a command object
            Me.DA_Edit_Info.SelectCommand = New SqlCommand

            '# Add the connection object to the select command object
            Me.DA_Edit_Info.SelectCommand.Connection = dbconn.DBConnection

            '# Set a few properties for the SelectCommand object
            With Me.DA_Edit_Info.SelectCommand
                '#Assign the SQL to the command text
                .CommandText = sqlStmt.ToString()

            End With

            '#Fill the dataset
            Me.DA_Edit_Info.Fill(Me.DS_Edit_Audit, "Stock")
            ' The filled table is named "Stock", even though the rows combine audit and stock
            ' columns, and callers must read it under that name.
            Me.DA_Edit_Info.Dispose()

            '8.Close the database
            dbconn.CloseDB()

            'Put this line here so that the garbage collector will destroy it properly
            sqlStmt = Nothing

        Catch ex As Exception
            ' On error the message is shown, the adapter is disposed and the connection closed.
            ' The DataSet created at the start is still returned.
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.DA_Edit_Info.Dispose()
            dbconn.CloseDB()
            sqlStmt = Nothing
        End Try

        ' The result is the shared DS_Edit_Audit, replaced again by the next Get call on this
        ' instance.
        Return Me.DS_Edit_Audit

    End Function

    '================================================================================
    '8.3 Get edited Stock movement dataset by Txn No
    '================================================================================
    '
    Public Function GetEditSRMovement_Info(ByRef dbconn As DBsetting, ByVal strTxnNo As String) As DataSet
        ' This method builds the same join and the same transaction filter as GetEditStock_Info.
        ' The columns are the same set, but each unsuffixed column comes before its _O column
        ' here.
        Try
            '1. Create command
            Me.DA_Edit_Info = New SqlDataAdapter
            ' A new adapter and a new DataSet are created per call, so results from an earlier Get
            ' call are not mixed into this one.
            Me.DS_Edit_Audit = New DataSet

            '2.Initialize the StringBuilder object
            Me.sqlStmt = New StringBuilder

            '3. Assign SQL string to the String Builder
            sqlStmt.Append("SELECT ")

            'Field:  stock_id
            sqlStmt.Append("CASE SCG_Stock_Edit_Audit.Stock_id  WHEN NULL THEN ")
            ' Here the CASE column for stock_id comes first and the plain Stock column follows.
            ' Code that reads columns by position gets a different layout than from
            ' GetEditStock_Info.
            sqlStmt.Append("   Stock.stock_id ELSE  SCG_Stock_Edit_Audit.Stock_id  END AS stock_id , ")
            ' The _O columns hold the values currently on the Stock row, kept next to the
            ' audit-based column of the same base name.
            sqlStmt.Append("Stock.stock_id as stock_id_O, ")

            'Field:  stock_code
            sqlStmt.Append("CASE SCG_Stock_Edit_Audit.StockCode WHEN NULL THEN Stock.stock_code ELSE  SCG_Stock_Edit_Audit.StockCode END AS stock_code, ")
            ' stock_code_O holds the current Stock.stock_code, placed after the stock_code CASE
            ' column.
            sqlStmt.Append("Stock.stock_code as stock_code_O,")

            'Field:  c_product_id
            sqlStmt.Append("   CASE SCG_Stock_Edit_Audit.c_product_id  WHEN NULL THEN Stock.c_product_id ELSE  SCG_Stock_Edit_Audit.c_product_id  END AS c_product_id, ")
            ' Each of the two pairs that follow has the same layout: the CASE column first, then
            ' the raw Stock column with the _O suffix.
            sqlStmt.Append("Stock.c_product_id AS c_product_id_O, ")

            'Field:  ct_product_id
            sqlStmt.Append("CASE SCG_Stock_Edit_Audit.ct_product_id  WHEN NULL THEN Stock.ct_product_id ELSE  SCG_Stock_Edit_Audit.ct_product_id  END AS ct_product_id, ")
            sqlStmt.Append("Stock.ct_product_id AS ct_product_id_O, ")

            'Field:  Deleted
            sqlStmt.Append("CASE SCG_Stock_Edit_Audit.Deleted   WHEN NULL THEN Stock.IsDeleted ELSE  SCG_Stock_Edit_Audit.Deleted   END AS Deleted, ")

            'Field:  status
            sqlStmt.Append("CASE SCG_Stock_Edit_Audit.status    WHEN NULL THEN Stock.status ELSE  SCG_Stock_Edit_Audit.status    END AS status,")

            'Field:  retail_price
            sqlStmt.Append("CASE SCG_Stock_Edit_Audit.retail_price      WHEN NULL THEN Stock.retail_price ELSE SCG_Stock_Edit_Audit.retail_price      END AS retail_price , ")

            'Field:  stock_date
            sqlStmt.Append("CASE SCG_Stock_Edit_Audit.stock_date       WHEN NULL THEN Stock.stock_date ELSE  SCG_Stock_Edit_Audit.stock_date       END as stock_date, ")

            'Field:  purchase_price
            sqlStmt.Append("SCG_Stock_Edit_Audit.purchase_price AS purchase_price, ")

            'Field:  supplier_id
            sqlStmt.Append("CASE SCG_Stock_Edit_Audit.supplier_id     WHEN NULL THEN Stock.supplier_id ELSE  SCG_Stock_Edit_Audit.supplier_id     END AS supplier_id,")

            'Field:  IsLock
            sqlStmt.Append("CASE SCG_Stock_Edit_Audit.IsLock        WHEN NULL THEN CAST(Stock.IsLock as int) ELSE  CAST(SCG_Stock_Edit_Audit.IsLock as int) END AS IsLock,")

            'Field:  users
            sqlStmt.Append("	CASE SCG_Stock_Edit_Audit.users      WHEN NULL THEN Stock.users ELSE  SCG_Stock_Edit_Audit.users      END AS users,")

            'Field:  Remark
            sqlStmt.Append("CASE SCG_Stock_Edit_Audit.Remark WHEN NULL THEN Stock.Remark ELSE  SCG_Stock_Edit_Audit.Remark      END AS Remark,")

            'Field:  ReserveCol1
            sqlStmt.Append("CASE SCG_Stock_Edit_Audit.ReserveCol1 WHEN NULL THEN Stock.ReserveCol1 ELSE  SCG_Stock_Edit_Audit.ReserveCol1 END AS ReserveCol1,")

            'Field:  ReserveCol2
            sqlStmt.Append("CASE SCG_Stock_Edit_Audit.ReserveCol2 WHEN NULL THEN Stock.ReserveCol2 ELSE  SCG_Stock_Edit_Audit.ReserveCol2 END AS ReserveCol2 ,")

            'Field:  ReserveCol3
            sqlStmt.Append("CASE SCG_Stock_Edit_Audit.ReserveCol3 WHEN NULL THEN Stock.ReserveCol3 ELSE  SCG_Stock_Edit_Audit.ReserveCol3 END AS ReserveCol3,")

            'Field:  ReserveCol4
            sqlStmt.Append("CASE SCG_Stock_Edit_Audit.ReserveCol4 WHEN NULL THEN Stock.ReserveCol4 ELSE  SCG_Stock_Edit_Audit.ReserveCol4 END AS ReserveCol4,")

            'Field:  ReserveCol5
            sqlStmt.Append("CASE SCG_Stock_Edit_Audit.ReserveCol5 WHEN NULL THEN Stock.ReserveCol5 ELSE  SCG_Stock_Edit_Audit.ReserveCol5 END AS ReserveCol5,")

            'Field:  ReserveCol6
            sqlStmt.Append("CASE SCG_Stock_Edit_Audit.ReserveCol6 WHEN NULL THEN Stock.ReserveCol6 ELSE  SCG_Stock_Edit_Audit.ReserveCol6 END AS ReserveCol6,	")

            'Field:  ReserveCol7
            sqlStmt.Append("CASE SCG_Stock_Edit_Audit.ReserveCol7 WHEN NULL THEN Stock.ReserveCol7 ELSE  SCG_Stock_Edit_Audit.ReserveCol7 END AS ReserveCol7, ")

            'Field:  ReserveCol8
            sqlStmt.Append("CASE SCG_Stock_Edit_Audit.ReserveCol8 WHEN NULL THEN Stock.ReserveCol8 ELSE  SCG_Stock_Edit_Audit.ReserveCol8 END AS ReserveCol8,")

            'Field:  ReserveCol9
            sqlStmt.Append("CASE SCG_Stock_Edit_Audit.ReserveCol9 WHEN NULL THEN Stock.ReserveCol9 ELSE  SCG_Stock_Edit_Audit.ReserveCol9 END AS ReserveCol9,")

            'Field:  ReserveCol10
            sqlStmt.Append("CASE SCG_Stock_Edit_Audit.ReserveCol10 WHEN NULL THEN Stock.ReserveCol10 ELSE  SCG_Stock_Edit_Audit.ReserveCol10 END AS ReserveCol10,")

            'Field:  ReserveCol11
            sqlStmt.Append("CASE SCG_Stock_Edit_Audit.ReserveCol11 WHEN NULL THEN Stock.ReserveCol11 ELSE  SCG_Stock_Edit_Audit.ReserveCol11 END AS ReserveCol11,")

            'Field:  ReserveCol12
            sqlStmt.Append("CASE SCG_Stock_Edit_Audit.ReserveCol12 WHEN NULL THEN Stock.ReserveCol12 ELSE  SCG_Stock_Edit_Audit.ReserveCol12 END AS ReserveCol12,")

            'Field:  ReserveCol13
            sqlStmt.Append("CASE SCG_Stock_Edit_Audit.ReserveCol13 WHEN NULL THEN Stock.ReserveCol13 ELSE  SCG_Stock_Edit_Audit.ReserveCol13 END AS ReserveCol13,")

            'Field:  ReserveCol14
            sqlStmt.Append("CASE SCG_Stock_Edit_Audit.ReserveCol14 WHEN NULL THEN Stock.ReserveCol14 ELSE  SCG_Stock_Edit_Audit.ReserveCol14 END AS ReserveCol14,")

            'Field:  ReserveCol15
            sqlStmt.Append("CASE SCG_Stock_Edit_Audit.ReserveCol15 WHEN NULL THEN Stock.ReserveCol15 ELSE  SCG_Stock_Edit_Audit.ReserveCol15 END AS ReserveCol15,")

            ' Allow is the same constant bit 1 as in GetEditStock_Info, and TXN_No comes from the
            ' audit row.
            sqlStmt.Append("   CAST(1 As BIT) AS Allow,")
            sqlStmt.Append("   SCG_Stock_Edit_Audit.TXN_No")
            sqlStmt.Append(" FROM ")
            sqlStmt.Append("   (SCG_Stock_Edit_Audit")
            sqlStmt.Append("     INNER JOIN Stock")
            ' The INNER JOIN on Stock_id means that only edits whose stock item still exists in
            ' Stock are returned.
            sqlStmt.Append("       ON Stock.Stock_Id = SCG_Stock_Edit_Audit.Stock_id)")
            ' The filter is on the transaction number only, trimmed and with its quotes doubled as
            ' in the other methods.
            sqlStmt.Append(" WHERE SCG_Stock_Edit_Audit.txn_no = '")
            sqlStmt.Append(strTxnNo.Trim.Replace("'", "''"))
            sqlStmt.Append("'")


            'Open The Conection
            dbconn.OpenDB()

            '# Create a command object
            Me.DA_Edit_Info.SelectCommand = New SqlCommand

            '# Add the connection object to the select command object
            Me.DA_Edit_Info.SelectCommand.Connection = dbconn.DBConnection

            '# Set a few properties for the SelectCommand object
            With Me.DA_Edit_Info.SelectCommand
                '#Assign the SQL to the command text
                .CommandText = sqlStmt.ToString()

            End With

            '#Fill the dataset
            Me.DA_Edit_Info.Fill(Me.DS_Edit_Audit, "Stock")
            ' The rows go into a table named "Stock", the same name used by GetEditStock_Info. The
            ' adapter is disposed once Fill has finished.
            Me.DA_Edit_Info.Dispose()

            '8.Close the database
            dbconn.CloseDB()

            'Put this line here so that the garbage collector will destroy it properly
            sqlStmt = Nothing

        Catch ex As Exception
            ' Failures are shown to the user and then swallowed. The adapter is disposed and the
            ' connection closed before the method falls through to the Return.
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.DA_Edit_Info.Dispose()
            dbconn.CloseDB()
            sqlStmt = Nothing
        End Try

        ' The DataSet is returned whether Fill succeeded or not, so an empty DataSet with no
        ' "Stock" table signals a failed query.
        Return Me.DS_Edit_Audit


    End Function

End Class

' Turns the rows held in ImportRows, together with the field mapping in GridViewImport, into SQL
' command text for the table picked in lstboxTable, then runs that text against the database. The
' Product, Customer and Supplier branches share one pattern. A mapping pass splits the mapped
' fields into a column list and a value list, and checks that the key code is present and not
' repeated. A row pass then builds batched master inserts, skips rows with missing or existing
' codes, and respects the edition limit. Further passes build the transaction and stock-update
' statements. Any other table is imported as stock. All statements run in a fixed order on one
' command, between the creation and the drop of a transaction table, and the counts go back
' through ByRef parameters.
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports System.Data.SqlClient
Imports System.Text
Imports Chronos.EStockCard.Common


Partial Public Class XtraFrmImport
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Method"


    ''' <summary>
    ''' Returns True only when every statement has run. On a validation failure, strErrMsg is set
    ''' and False is returned. On an exception, a message box is shown instead and strErrMsg is left
    ''' untouched. RowImportedCount and RowInvalidCount are written only after a complete run, and
    ''' RowDuplicateCount only when chkErrorFile is checked, so the caller should initialise all
    ''' three before calling.
    ''' </summary>
    Private Function ImportData(ByVal DBSession As DBsetting, ByRef RowInvalidCount As Integer, ByRef RowImportedCount As Integer, ByRef RowDuplicateCount As Integer, ByRef strErrMsg As String) As Boolean

        Try
            ' ShowProgress opens ProgressForm, which the steps below advance from 10 up to 100.
            ' EndProgress is called before the early returns and on the way out.
            ShowProgress()
            ProgressForm.SetProgressValue(10)

            ' Da is only used as the holder of the InsertCommand that runs every statement at the
            ' end. It is disposed after the final drop, or in the Finally of the error path.
            Dim Da As New SqlClient.SqlDataAdapter
            ' MasterTable gets the header text, and MasterRows holds the current batch of row
            ' inserts. TransMonthly and TransDaily receive the transaction statements, and the
            ' three UpdateStock builders receive the follow-up update statements.
            Dim QueryInsertMasterTable As StringBuilder = Nothing
            Dim QueryInsertMasterRows As StringBuilder = Nothing
            Dim QueryInsertTransMonthly As StringBuilder = Nothing
            Dim QueryInsertTransDaily As StringBuilder = Nothing
            Dim QueryUpdateStock As StringBuilder = Nothing
            Dim QueryUpdateStockField As StringBuilder = Nothing
            Dim QueryUpdateStockValue As StringBuilder = Nothing
            ' QueryInsertMasterTableField collects the mapped fields that CheckFieldWildCard
            ' accepts, and QueryInsertMasterTableValue collects the rejected ones plus
            ' cSQLGetDate. The same two strings are spliced into several later statements.
            Dim QueryInsertMasterTableField As StringBuilder = Nothing
            Dim QueryInsertMasterTableValue As StringBuilder
            ' These receive the daily and monthly import table names only when a transaction-code
            ' column is mapped. The per-row stock updates then read them.
            Dim QueryTransMonthlyName As StringBuilder
            Dim QueryTransDailyName As StringBuilder

            ' cmtaslist holds the batches of master-row inserts and cmtddlist holds the batches of
            ' daily transaction statements. Each entry later runs as one ExecuteNonQuery.
            Dim cmtaslist As New ArrayList
            Dim cmtddlist As New ArrayList

            ' The value -1 means no column mapped to the transaction code or to the balance
            ' quantity was found. The per-row stock-update pass is skipped while
            ' iTransactionDefaultCode stays -1.
            Dim iTransactionDefaultCode As Integer = -1
            Dim iBalanceqtyCode As Integer = -1
            ' Each of these holds the index of the grid row mapped to the key code field. Grid row
            ' n describes column n of every import row array, so the same number is also the
            ' column index into ImportRows. It is set by the mapping pass, and the branch returns
            ' before using it if no mapping is found.
            Dim iProductCode As Integer
            Dim iCustomerCode As Integer
            Dim iSupplierCode As Integer

            Da = New SqlClient.SqlDataAdapter
            QueryInsertMasterTable = New StringBuilder
            QueryInsertMasterRows = New StringBuilder
            QueryInsertTransMonthly = New StringBuilder
            QueryInsertTransDaily = New StringBuilder
            QueryUpdateStock = New StringBuilder
            QueryUpdateStockField = New StringBuilder
            QueryUpdateStockValue = New StringBuilder
            QueryInsertMasterTableField = New StringBuilder
            QueryInsertMasterTableValue = New StringBuilder
            QueryTransMonthlyName = New StringBuilder
            QueryTransDailyName = New StringBuilder

            ' The selected table name is lowercased and trimmed before it is compared with the
            ' LookupTable values. A name matching none of Product, Customer or Supplier falls
            ' through to the final Else, which builds a stock import.
            If Me.ImportTableList(lstboxTable.SelectedIndex).ToString.ToLower.Trim = Me.LookupTable(LutTableCode.Product) Then

                ' Here QueryInsertMasterTable gets only the product table-name text and " ( ". It
                ' is executed as its own command before the row batches.
                QueryInsertMasterTable.Append(EStockCardQueries.GetProductTableName)

                QueryInsertMasterTable.Append(" ( ")

                ' bcolcheck stays True until one field passes CheckFieldWildCard, and bfieldisnull
                ' stays True until one field fails it. Together they place the " , " separators so
                ' neither list starts with a comma. itemcodefound records whether any grid row
                ' maps the item-code field.
                Dim bcolcheck As Boolean = True
                Dim bfieldisnull As Boolean = True
                Dim itemcodefound As Boolean = False

                ' Mapping pass. Item(1) of each grid row is the target field chosen for one import
                ' column, and rows whose target is blank are left out of both lists.
                For cmtaf As Integer = 0 To Me.GridViewImport.RowCount - 1

                    If Me.GridViewImport.GetDataRow(cmtaf).Item(1).ToString.Trim <> String.Empty Then

                        ' Only the first grid row mapped to the item-code field is kept in
                        ' iProductCode. Later rows with the same mapping are ignored.
                        If itemcodefound = False Then
                            If Me.GridViewImport.GetDataRow(cmtaf).Item(1).ToString.ToLower.Trim = Me.LookupField(LutFieldCode.PRODUCT_ITEMCODE) Then
                                itemcodefound = True
                                iProductCode = cmtaf
                            End If
                        End If

                        ' Accepted fields form the column list of the master inserts, and rejected
                        ' ones go to the value list. For example, if the columns mapped to F1 and
                        ' F3 pass and F2 fails, the field list becomes "F1 , F3" and the value
                        ' list becomes "F2".
                        If CheckFieldWildCard(DBSession, Me.GridViewImport.GetDataRow(cmtaf).Item(1).ToString.Trim, "PRODUCT") Then

                            If bcolcheck = False Then
                                QueryInsertMasterTableField.Append(" , ")
                            End If

                            QueryInsertMasterTableField.Append(Me.GridViewImport.GetDataRow(cmtaf).Item(1).ToString.Trim)

                            bcolcheck = False

                        Else

                            If bfieldisnull = False Then
                                QueryInsertMasterTableValue.Append(" , ")
                            End If

                            QueryInsertMasterTableValue.Append(Me.GridViewImport.GetDataRow(cmtaf).Item(1).ToString.Trim)

                            bfieldisnull = False

                        End If

                    End If

                    ' These checks sit outside the blank test and run for every grid row. A match
                    ' on the transaction code stores its index and appends both import table
                    ' names. A second match overwrites the index and appends the names again.
                    If Me.GridViewImport.GetDataRow(cmtaf).Item(1).ToString.ToLower.Trim = Me.LookupField(LutFieldCode.PRODUCT_TRANSACTIONCODE) Then
                        iTransactionDefaultCode = cmtaf
                        QueryTransMonthlyName.Append(EStockCardQueries.GetTBTransactionMonthlyImportName)
                        QueryTransDailyName.Append(EStockCardQueries.GetTBTransactionDailyImportName)
                    End If

                    ' iBalanceqtyCode is read later only by the Warehouse Express check.
                    If Me.GridViewImport.GetDataRow(cmtaf).Item(1).ToString.ToLower.Trim = Me.LookupField(LutFieldCode.PRODUCT_BALANCEQTY) Then
                        iBalanceqtyCode = cmtaf
                    End If

                Next

                ' If no field is accepted for PRODUCT, there is no column list to insert, so the
                ' import stops with the no-mapping message. In this branch that check comes before
                ' the missing item-code check.
                If bcolcheck = True Then
                    strErrMsg = My.Resources.Msg_TOOLS_IMPORT_ERROR_NO_MAP
                    ' EndProgress closes the progress form opened at the top before each early
                    ' return.
                    Me.EndProgress()
                    Return False
                End If

                If itemcodefound = False Then
                    strErrMsg = My.Resources.Msg_TOOLS_IMPORT_ERROR_NO_ITEMCODE
                    Me.EndProgress()
                    Return False
                End If

                ' The QuotationMark that ends the field list is appended only after validation has
                ' passed. Every later use of QueryInsertMasterTableField therefore includes it.
                QueryInsertMasterTableField.Append(Me.QuotationMark.ToString)

                ' cSQLGetDate always ends the value list, with " , " in front of it only when
                ' rejected fields exist. For example, the list reads "F2 , " followed by
                ' cSQLGetDate, or just cSQLGetDate.
                If bfieldisnull = False Then
                    QueryInsertMasterTableValue.Append(" , ")
                End If

                QueryInsertMasterTableValue.Append(Me.cSQLGetDate)

                ' LineDupercheck is given the item-code column index. A non-empty result aborts
                ' the import before any database work, with the duplicate-data message followed by
                ' that text.
                Dim tCriteriaField As String = LineDupercheck(iProductCode)

                If tCriteriaField <> String.Empty Then
                    strErrMsg = My.Resources.Msg_TOOLS_IMPORT_ERROR_DUPLICATE_DATA & vbNewLine & vbNewLine & "Product code : " & tCriteriaField.Trim
                    Me.EndProgress()
                    Return False
                End If

                ProgressForm.SetProgressValue(20)


                ' llimit is the number of products already stored, fetched once before the row
                ' passes. tProdCount counts the rows queued in this run, so llimit + tProdCount is
                ' the total the inserts would reach.
                Dim llimit As Integer = Session.MainForm.EditionLimit.GetInitialProductCountFromDB(Session.MainForm.CurrentDBSetting)

                Dim tProdCount As Integer = 0
                Dim oMigrateProduct As New ArrayList

                ' When the NoRuleOnly lock is active, any row carrying a nonzero balance quantity
                ' stops the whole import in the pass below.
                Dim isWarehouseExpress As Boolean = Session.MainForm.EditionLimit.IsEditionLockFeatures(ProductEditionLimitControl.LockFeatures.NoRuleOnly)

                ' Insert pass. It builds one parenthesised value group for each import row whose
                ' item code is non-blank and not already stored. The other rows are collected in
                ' oMigrateProduct.
                For i As Integer = 0 To Me.ImportRows.Count - 1

                    ' Queueing stops once stored plus queued products reach ProductLimit. For
                    ' example, with ProductLimit 100 and llimit 98, rows are queued while 98 +
                    ' tProdCount stays at most 99, so two products are queued and the loop exits
                    ' on the next row. Rows after that point remain in ImportRows.
                    If Session.MainForm.IsEditionLimited AndAlso (llimit + tProdCount > Session.MainForm.EditionLimit.ProductLimit - 1) Then
                        Exit For
                    End If

                    ' A batch is flushed before the current row is appended. The first batch holds
                    ' rows 0 to 498 (499 rows), then 499 to 998, then 999 to 1498, 500 rows each.
                    ' The boundary follows the row index, so skipped rows still count toward it.
                    If i Mod 500 = 499 Then
                        cmtaslist.Add(QueryInsertMasterRows.ToString)
                        QueryInsertMasterRows = New StringBuilder
                    End If

                    ' isitem puts " , " before every value except the first. isrowhead writes the
                    ' column header once per row, and IsProductCodeExist marks a row that gets no
                    ' insert.
                    Dim isitem As Boolean = True
                    Dim IsProductCodeExist As Boolean = False
                    Dim isrowhead As Boolean = False

                    ' Walks every import column. Because grid row n maps import column n, one
                    ' index addresses both GridViewImport and the row's string array.
                    For cmtaf As Integer = 0 To Me.ImportColumnCount - 1
                        Try

                            If Me.GridViewImport.GetDataRow(cmtaf).Item(1).ToString.Trim <> String.Empty Then

                                ' Only columns that pass CheckFieldWildCard contribute values.
                                ' This matches the field list built in the mapping pass, so values
                                ' and columns line up one for one.
                                If CheckFieldWildCard(DBSession, Me.GridViewImport.GetDataRow(cmtaf).Item(1).ToString.Trim, "PRODUCT") = True Then

                                    'Check Duplicate
                                    If CType(Me.ImportRows(i), String())(iProductCode).Trim <> String.Empty Then

                                        ' The code check repeats for every accepted column of the
                                        ' row. A code that IsItemCodeDuplicate reports for the
                                        ' current user sends the row to oMigrateProduct and leaves
                                        ' the column loop. On the first accepted column this
                                        ' happens before anything is appended, so the row adds no
                                        ' text.
                                        If Common.IsItemCodeDuplicate(Session.MainForm.CurrentDBSetting, CType(Me.ImportRows(i), String())(iProductCode).Trim, Session.MainForm.UserID) Then
                                            IsProductCodeExist = True
                                            oMigrateProduct.Add(Me.ImportRows(i))

                                            Exit For
                                        Else
                                            IsProductCodeExist = False
                                        End If

                                    Else
                                        ' A blank item code is treated like an existing one: the
                                        ' row is queued for removal and gets no insert.
                                        IsProductCodeExist = True
                                        oMigrateProduct.Add(Me.ImportRows(i))

                                        Exit For
                                    End If


                                    ' A blank value or the exact text "0.00" passes. Any other
                                    ' balance text, such as "5" or "0", shows the Warehouse
                                    ' Express message and returns False. AndAlso means
                                    ' iBalanceqtyCode is only used as an index when
                                    ' isWarehouseExpress is True.
                                    If isWarehouseExpress AndAlso CType(Me.ImportRows(i), String())(iBalanceqtyCode).Trim <> String.Empty AndAlso CType(Me.ImportRows(i), String())(iBalanceqtyCode).Trim.ToUpper <> "0.00" Then
                                        DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_Exceed_WarehouseExpress, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

                                        Return False
                                    End If

                                    ' The header is written once, on the row's first accepted
                                    ' column. It consists of " ( ", the selected table name,
                                    ' Separator, the field list and ") VALUES ( ", so every row
                                    ' insert carries its own column list.
                                    If isrowhead = False Then
                                        QueryInsertMasterRows.Append(" ( ")
                                        QueryInsertMasterRows.Append(Me.ImportTableList(lstboxTable.SelectedIndex).ToString.Trim)
                                        QueryInsertMasterRows.Append(Me.Separator.ToString)
                                        QueryInsertMasterRows.Append(QueryInsertMasterTableField.ToString)
                                        QueryInsertMasterRows.Append(") VALUES ( ")

                                        isrowhead = True
                                    End If

                                    If isitem = False Then
                                        QueryInsertMasterRows.Append(" , ")
                                    End If

                                    ' An empty result from GetValue is written as DBNullString.
                                    ' Any other value goes either into the Parenthesis and "left"
                                    ' form with a column length, or between QuotationMarks when
                                    ' GetFieldLen does not report the column.
                                    If Session.MainForm.GetValue(CType(Me.ImportRows(i), String())(cmtaf)) = String.Empty Then
                                        QueryInsertMasterRows.Append(Me.DBNullString)
                                    Else

                                        Dim itemlen As Integer = 0

                                        ' GetFieldLen fills itemlen for the column in the selected
                                        ' table and returns True when it finds the column. A
                                        ' length of 50 is written as 50, and a reported length of
                                        ' 0 is written as 2000.
                                        If GetFieldLen(Session.MainForm.CurrentDBSetting, Me.ImportTableList(lstboxTable.SelectedIndex).ToString.Trim, Me.GridViewImport.GetDataRow(cmtaf).Item(1).ToString.Trim, itemlen) Then

                                            QueryInsertMasterRows.Append(Me.Parenthesis.OpeningParenthesis.ToString)
                                            QueryInsertMasterRows.Append(Session.MainForm.GetValue(CType(Me.ImportRows(i), String())(cmtaf)))
                                            QueryInsertMasterRows.Append(Me.Parenthesis.ClosingParenthesis.ToString & "left" & Me.Parenthesis.OpeningParenthesis.ToString)

                                            If itemlen = 0 Then
                                                QueryInsertMasterRows.Append(2000)
                                            Else
                                                QueryInsertMasterRows.Append(itemlen)
                                            End If

                                            QueryInsertMasterRows.Append(Me.Parenthesis.ClosingParenthesis.ToString)
                                        Else
                                            QueryInsertMasterRows.Append(Me.QuotationMark.ToString)
                                            QueryInsertMasterRows.Append(Session.MainForm.GetValue(CType(Me.ImportRows(i), String())(cmtaf)))
                                            QueryInsertMasterRows.Append(Me.QuotationMark.ToString)
                                        End If

                                    End If

                                    isitem = False

                                End If
                            End If
                        Catch ex As Exception
                            ' An exception while handling a column writes DBNullString for that
                            ' column's value, and the loop continues with the next column. An
                            ' example is an import row with fewer entries than ImportColumnCount.
                            QueryInsertMasterRows.Append(Me.DBNullString)
                        End Try
                    Next

                    ' Only rows that were not skipped are closed. One more marker follows the
                    ' mapped values, chosen by the same limit test as the loop head, then " ) ".
                    ' Finally, tProdCount counts the row toward the limit.
                    If IsProductCodeExist = False Then

                        If Session.MainForm.IsEditionLimited AndAlso (llimit + tProdCount > Session.MainForm.EditionLimit.ProductLimit - 1) Then
                            QueryInsertMasterRows.Append(Me.DBNullStringFail.ToString)
                        Else
                            QueryInsertMasterRows.Append(Me.DBNullString.ToString)
                        End If

                        QueryInsertMasterRows.Append(" ) ")

                        tProdCount += 1


                    End If

                Next

                ' The last, possibly partial batch is added after the loop. An empty batch string
                ' is skipped when the commands run.
                cmtaslist.Add(QueryInsertMasterRows.ToString)

                ' Skipped rows are removed from ImportRows before the transaction passes, so those
                ' passes see only queued rows plus any left unreached by the limit. Remove is
                ' given the same array objects that were collected.
                If oMigrateProduct.Count > 0 Then
                    'Remove Product Error on Recon
                    Dim tMigPro As Object
                    For Each tMigPro In oMigrateProduct
                        Me.ImportRows.Remove(tMigPro)
                    Next
                End If
                ProgressForm.SetProgressValue(30)

                ' One monthly-transaction statement covers the whole import, since it uses no row
                ' values. It is built from the Product column-import text, the table name twice,
                ' the field list twice, the value-import text, the table name twice, the WHERE
                ' text and UserID in quotation marks.
                QueryInsertTransMonthly.Append(EStockCardQueries.GettbTransactionMonthlyColumnImportString(LookupTable(LutTableCode.Product)))
                QueryInsertTransMonthly.Append(Me.ImportTableList(lstboxTable.SelectedIndex).ToString.Trim)
                QueryInsertTransMonthly.Append(Me.Separator.ToString)
                QueryInsertTransMonthly.Append(Me.ImportTableList(lstboxTable.SelectedIndex).ToString.Trim)
                QueryInsertTransMonthly.Append(Me.ClosingParenthesis.ToString)
                QueryInsertTransMonthly.Append(Me.QuotationMark.ToString)
                QueryInsertTransMonthly.Append(Me.ImportTableList(lstboxTable.SelectedIndex).ToString.Trim)
                QueryInsertTransMonthly.Append(Me.QuotationMark.ToString)
                QueryInsertTransMonthly.Append(QueryInsertMasterTableField.ToString)
                QueryInsertTransMonthly.Append(Me.Separator.ToString)
                QueryInsertTransMonthly.Append(QueryInsertMasterTableField.ToString)
                QueryInsertTransMonthly.Append(EStockCardQueries.GettbTransactionMonthlyValueImportString(LookupTable(LutTableCode.Product)))
                QueryInsertTransMonthly.Append(Me.ImportTableList(lstboxTable.SelectedIndex).ToString.Trim)
                QueryInsertTransMonthly.Append(Me.Separator.ToString)
                QueryInsertTransMonthly.Append(Me.ImportTableList(lstboxTable.SelectedIndex).ToString.Trim)
                QueryInsertTransMonthly.Append(EStockCardQueries.GettbTransactionMonthlyWhereString())
                QueryInsertTransMonthly.Append(Session.MainForm.UserID)
                QueryInsertTransMonthly.Append(Me.QuotationMark.ToString)

                ProgressForm.SetProgressValue(40)
                ' Daily pass over the remaining rows. Here the limit uses llimit + r plus an
                ' IsProductLimit test. With ProductLimit 100 and llimit 98, only rows 0 and 1 get
                ' daily statements.
                For r As Integer = 0 To Me.ImportRows.Count - 1

                    If Session.MainForm.IsEditionLimited AndAlso Session.MainForm.EditionLimit.IsProductLimit AndAlso (llimit + r > Session.MainForm.EditionLimit.ProductLimit - 1) Then
                        Exit For
                    End If

                    ' Batches are flushed like the master batches, but every 100 rows. Rows 0 to
                    ' 98 form the first string, then 99 to 198, and so on.
                    If r Mod 100 = 99 Then
                        cmtddlist.Add(QueryInsertTransDaily.ToString)
                        QueryInsertTransDaily = New StringBuilder
                    End If

                    ' Each row's statement starts with the daily import prefix, then the value
                    ' list (rejected fields plus cSQLGetDate), then " ( ", followed by the row's
                    ' accepted values.
                    QueryInsertTransDaily.Append(EStockCardQueries.GetTBTransactionDailyImportString)

                    QueryInsertTransDaily.Append(QueryInsertMasterTableValue.ToString)

                    QueryInsertTransDaily.Append(" ( ")

                    Dim isitem As Boolean = True

                    For cmtaf As Integer = 0 To Me.ImportColumnCount - 1
                        Try
                            If Me.GridViewImport.GetDataRow(cmtaf).Item(1).ToString.Trim <> String.Empty Then

                                If CheckFieldWildCard(DBSession, Me.GridViewImport.GetDataRow(cmtaf).Item(1).ToString.Trim, "PRODUCT") = True Then

                                    ' Prints the row index to the console for each accepted
                                    ' column. This is output only and does not change the
                                    ' statement.
                                    System.Console.WriteLine(r)

                                    If isitem = False Then
                                        QueryInsertTransDaily.Append(Me.Separator.ToString)
                                    End If

                                    ' Here the GetValue result is trimmed before the empty test,
                                    ' so whitespace-only results become DBNullString. The
                                    ' master-row pass compares the result untrimmed.
                                    If Session.MainForm.GetValue(CType(Me.ImportRows(r), String())(cmtaf)).Trim = String.Empty Then
                                        QueryInsertTransDaily.Append(Me.DBNullString)
                                    Else

                                        Dim itemlen2 As Integer = 0

                                        ' The length here comes from the transaction table rather
                                        ' than the selected table. The number written can
                                        ' therefore differ from the one used for the same column
                                        ' in the master insert.
                                        If GetFieldLen(Session.MainForm.CurrentDBSetting, Me.LookupTable(LutTableCode.Transaction), Me.GridViewImport.GetDataRow(cmtaf).Item(1).ToString.Trim, itemlen2) Then

                                            QueryInsertTransDaily.Append(Me.Parenthesis.OpeningParenthesis.ToString)
                                            QueryInsertTransDaily.Append(Session.MainForm.GetValue(CType(Me.ImportRows(r), String())(cmtaf)))
                                            QueryInsertTransDaily.Append(Me.Parenthesis.ClosingParenthesis.ToString & "left" & Me.Parenthesis.OpeningParenthesis.ToString)

                                            If itemlen2 = 0 Then
                                                QueryInsertTransDaily.Append(2000)
                                            Else
                                                QueryInsertTransDaily.Append(itemlen2)
                                            End If

                                            QueryInsertTransDaily.Append(Me.Parenthesis.ClosingParenthesis.ToString)

                                        Else
                                            QueryInsertTransDaily.Append(Me.QuotationMark.ToString)
                                            QueryInsertTransDaily.Append(Session.MainForm.GetValue(CType(Me.ImportRows(r), String())(cmtaf)))
                                            QueryInsertTransDaily.Append(Me.QuotationMark.ToString)
                                        End If

                                    End If

                                    isitem = False

                                End If
                            End If
                        Catch ex As Exception
                            QueryInsertTransDaily.Append(Me.DBNullString)
                        End Try
                    Next

                    ' The statement is closed by a Separator, the row's item code in
                    ' QuotationMarks, the CUSTOMER_TRANSACTIONCODE length in the transaction
                    ' table, and UserID twice. The GetFieldLen result is not checked, so itemlen3
                    ' keeps its initial 0 unless GetFieldLen sets it.
                    If isitem = False Then
                        QueryInsertTransDaily.Append(Me.Separator.ToString)
                    End If

                    QueryInsertTransDaily.Append(Me.QuotationMark)
                    QueryInsertTransDaily.Append(Session.MainForm.GetValue(CType(Me.ImportRows(r), String())(iProductCode)))
                    QueryInsertTransDaily.Append(Me.QuotationMark)

                    Dim itemlen3 As Integer = 0

                    GetFieldLen(Session.MainForm.CurrentDBSetting, Me.LookupTable(LutTableCode.Transaction), Me.LookupField(LutFieldCode.CUSTOMER_TRANSACTIONCODE), itemlen3)

                    QueryInsertTransDaily.Append(itemlen3)
                    QueryInsertTransDaily.Append(Me.Separator.ToString)
                    QueryInsertTransDaily.Append(Session.MainForm.UserID)
                    QueryInsertTransDaily.Append(Me.Separator.ToString)
                    QueryInsertTransDaily.Append(Session.MainForm.UserID)
                    QueryInsertTransDaily.Append(Me.ClosingParenthesis.ToString)

                Next

                ' Adds the last daily batch, which holds the rows left after the final 100-row
                ' flush.
                cmtddlist.Add(QueryInsertTransDaily.ToString)


                ' QueryUpdateStock is a single statement with no per-row parts. It joins the
                ' select text, the value list, the from text, the value list again and the where
                ' text.
                QueryUpdateStock.Append(EStockCardQueries.GettbTransactionMonthlySelectString)

                QueryUpdateStock.Append(QueryInsertMasterTableValue.ToString)

                QueryUpdateStock.Append(EStockCardQueries.GettbTransactionMonthlySelectStringFrom)

                QueryUpdateStock.Append(QueryInsertMasterTableValue.ToString)

                QueryUpdateStock.Append(EStockCardQueries.GettbTransactionMonthlySelectStringWhere)

                ' Per-row stock updates are built only when a transaction-code column was mapped.
                If iTransactionDefaultCode >= 0 Then

                    For t As Integer = 0 To Me.ImportRows.Count - 1

                        ' Uses the same llimit + index formula as the daily pass, but without the
                        ' IsProductLimit test.
                        If Session.MainForm.IsEditionLimited AndAlso (llimit + t > Session.MainForm.EditionLimit.ProductLimit - 1) Then
                            Exit For
                        End If

                        ' For each row, the eleven GetTransactionDailyImportPart fragments are
                        ' joined around the daily import table name. They also take the row's
                        ' transaction code three times, UserID four times, the item code once and
                        ' the transaction-code column length.
                        QueryUpdateStockValue.Append(EStockCardQueries.GetTransactionDailyImportPart(1))
                        QueryUpdateStockValue.Append(QueryTransDailyName.ToString)
                        QueryUpdateStockValue.Append(EStockCardQueries.GetTransactionDailyImportPart(2))
                        QueryUpdateStockValue.Append(Session.MainForm.GetValue(CType(Me.ImportRows(t), String())(iTransactionDefaultCode)))
                        QueryUpdateStockValue.Append(EStockCardQueries.GetTransactionDailyImportPart(3) & Session.MainForm.UserID & EStockCardQueries.GetTransactionDailyImportPart(4))
                        QueryUpdateStockValue.Append(Session.MainForm.GetValue(CType(Me.ImportRows(t), String())(iTransactionDefaultCode)))
                        QueryUpdateStockValue.Append(EStockCardQueries.GetTransactionDailyImportPart(5))
                        QueryUpdateStockValue.Append(Session.MainForm.UserID)
                        QueryUpdateStockValue.Append(EStockCardQueries.GetTransactionDailyImportPart(6))
                        QueryUpdateStockValue.Append(Session.MainForm.GetValue(CType(Me.ImportRows(t), String())(iProductCode)))
                        QueryUpdateStockValue.Append(EStockCardQueries.GetTransactionDailyImportPart(7))

                        Dim itemlen4 As Integer = 0

                        GetFieldLen(Session.MainForm.CurrentDBSetting, Me.LookupTable(LutTableCode.Transaction), Me.LookupField(LutFieldCode.CUSTOMER_TRANSACTIONCODE), itemlen4)

                        QueryUpdateStockValue.Append(itemlen4)
                        QueryUpdateStockValue.Append(EStockCardQueries.GetTransactionDailyImportPart(8))
                        QueryUpdateStockValue.Append(Session.MainForm.UserID)
                        QueryUpdateStockValue.Append(EStockCardQueries.GetTransactionDailyImportPart(9))
                        QueryUpdateStockValue.Append(Session.MainForm.GetValue(CType(Me.ImportRows(t), String())(iTransactionDefaultCode)))
                        QueryUpdateStockValue.Append(EStockCardQueries.GetTransactionDailyImportPart(10) & Session.MainForm.UserID & EStockCardQueries.GetTransactionDailyImportPart(11))

                        ' The monthly part is added only for rows whose transaction code reads
                        ' non-empty through GetValue. It is built from fourteen
                        ' GetTransactionMonthlyImportPart fragments, the monthly table name, the
                        ' code four times, the item code twice, the length twice and UserID four
                        ' times. Rows without a code still get the daily part above.
                        If Session.MainForm.GetValue(CType(Me.ImportRows(t), String())(iTransactionDefaultCode)) <> String.Empty Then

                            QueryUpdateStockField.Append(EStockCardQueries.GetTransactionMonthlyImportPart(1))
                            QueryUpdateStockField.Append(QueryTransMonthlyName.ToString)
                            QueryUpdateStockField.Append(EStockCardQueries.GetTransactionMonthlyImportPart(2))
                            QueryUpdateStockField.Append(Session.MainForm.GetValue(CType(Me.ImportRows(t), String())(iTransactionDefaultCode)))
                            QueryUpdateStockField.Append(EStockCardQueries.GetTransactionMonthlyImportPart(3))
                            QueryUpdateStockField.Append(Session.MainForm.GetValue(CType(Me.ImportRows(t), String())(iTransactionDefaultCode)))
                            QueryUpdateStockField.Append(EStockCardQueries.GetTransactionMonthlyImportPart(4))
                            QueryUpdateStockField.Append(Session.MainForm.UserID)
                            QueryUpdateStockField.Append(EStockCardQueries.GetTransactionMonthlyImportPart(5))
                            QueryUpdateStockField.Append(Session.MainForm.GetValue(CType(Me.ImportRows(t), String())(iProductCode)))
                            QueryUpdateStockField.Append(EStockCardQueries.GetTransactionMonthlyImportPart(6))

                            Dim itemlen5 As Integer = 0

                            GetFieldLen(Session.MainForm.CurrentDBSetting, Me.LookupTable(LutTableCode.Transaction), Me.LookupField(LutFieldCode.CUSTOMER_TRANSACTIONCODE), itemlen5)

                            QueryUpdateStockField.Append(itemlen5)
                            QueryUpdateStockField.Append(EStockCardQueries.GetTransactionMonthlyImportPart(7))
                            QueryUpdateStockField.Append(Session.MainForm.UserID)
                            QueryUpdateStockField.Append(EStockCardQueries.GetTransactionMonthlyImportPart(8))
                            QueryUpdateStockField.Append(Session.MainForm.GetValue(CType(Me.ImportRows(t), String())(iProductCode)))
                            QueryUpdateStockField.Append(EStockCardQueries.GetTransactionMonthlyImportPart(9))
                            QueryUpdateStockField.Append(itemlen5)
                            QueryUpdateStockField.Append(EStockCardQueries.GetTransactionMonthlyImportPart(10))
                            QueryUpdateStockField.Append(Session.MainForm.UserID)
                            QueryUpdateStockField.Append(EStockCardQueries.GetTransactionMonthlyImportPart(11))
                            QueryUpdateStockField.Append(Session.MainForm.GetValue(CType(Me.ImportRows(t), String())(iTransactionDefaultCode)))
                            QueryUpdateStockField.Append(EStockCardQueries.GetTransactionMonthlyImportPart(12))
                            QueryUpdateStockField.Append(Session.MainForm.GetValue(CType(Me.ImportRows(t), String())(iTransactionDefaultCode)))
                            QueryUpdateStockField.Append(EStockCardQueries.GetTransactionMonthlyImportPart(13))
                            QueryUpdateStockField.Append(Session.MainForm.UserID)
                            QueryUpdateStockField.Append(EStockCardQueries.GetTransactionMonthlyImportPart(14))

                        End If

                    Next

                End If

                ' The update, min and max select, and price texts are appended even when
                ' iTransactionDefaultCode is -1. The closing parenthesis follows them, so in the
                ' product branch this builder always ends with the same tail.
                QueryUpdateStockValue.Append(EStockCardQueries.GettbTransactionMonthlyUpdateString)

                QueryUpdateStockValue.Append(EStockCardQueries.GettbTransactionMonthlyUpdateSelectStringMin)

                QueryUpdateStockValue.Append(EStockCardQueries.GettbTransactionMonthlyUpdateSelectStringMax)

                QueryUpdateStockValue.Append(EStockCardQueries.GettbTransactionMonthlyUpdatePrice)

                QueryUpdateStockValue.Append(EStockCardQueries.GettbTransactionMonthlyUpdatePriceMin)

                QueryUpdateStockValue.Append(EStockCardQueries.GettbTransactionMonthlyUpdatePriceMax)

                QueryUpdateStockValue.Append(Me.ClosingParenthesis.ToString)
                ' The product branch ends at 55. The customer and supplier branches stop at 50
                ' before the commands run.
                ProgressForm.SetProgressValue(55)

            ElseIf Me.ImportTableList(lstboxTable.SelectedIndex).ToString.ToLower.Trim = Me.LookupTable(LutTableCode.Customer) Then

                ' The customer import follows the product pattern, using CUSTOMER field checks,
                ' the customer code column and CustomerLimit. Differences are noted below.
                QueryInsertMasterTable.Append(EStockCardQueries.GetCustomerTableName)

                QueryInsertMasterTable.Append(" ( ")

                Dim bcolcheck As Boolean = True
                Dim bfieldisnull As Boolean = True
                Dim itemcodefound As Boolean = False

                For cmtaf As Integer = 0 To Me.GridViewImport.RowCount - 1

                    If Me.GridViewImport.GetDataRow(cmtaf).Item(1).ToString.Trim <> String.Empty Then

                        If itemcodefound = False Then
                            ' Only the first grid row mapped to the customer-code field sets
                            ' iCustomerCode.
                            If Me.GridViewImport.GetDataRow(cmtaf).Item(1).ToString.ToLower.Trim = Me.LookupField(LutFieldCode.CUSTOMER_CUSTOMERCODE) Then
                                itemcodefound = True
                                iCustomerCode = cmtaf
                            End If
                        End If

                        ' Uses the same split as for products. Accepted CUSTOMER fields build the
                        ' column list, and the rest build the value list that later ends with
                        ' cSQLGetDate.
                        If CheckFieldWildCard(DBSession, Me.GridViewImport.GetDataRow(cmtaf).Item(1).ToString.Trim, "CUSTOMER") Then

                            If bcolcheck = False Then
                                QueryInsertMasterTableField.Append(" , ")
                            End If

                            QueryInsertMasterTableField.Append(Me.GridViewImport.GetDataRow(cmtaf).Item(1).ToString.Trim)

                            bcolcheck = False

                        Else

                            If bfieldisnull = False Then
                                QueryInsertMasterTableValue.Append(" , ")
                            End If

                            QueryInsertMasterTableValue.Append(Me.GridViewImport.GetDataRow(cmtaf).Item(1).ToString.Trim)

                            bfieldisnull = False

                        End If

                    End If
                Next

                ' Unlike the product branch, a missing customer code is reported before a missing
                ' field mapping.
                If itemcodefound = False Then
                    strErrMsg = My.Resources.Msg_TOOLS_IMPORT_ERROR_NO_CUSTCODE
                    Me.EndProgress()
                    Return False
                End If

                If bcolcheck = True Then
                    strErrMsg = My.Resources.Msg_TOOLS_IMPORT_ERROR_NO_MAP
                    Me.EndProgress()
                    Return False
                End If

                ' Closes the field list with QuotationMark only after both checks have passed.
                QueryInsertMasterTableField.Append(Me.QuotationMark.ToString)

                If bfieldisnull = False Then
                    QueryInsertMasterTableValue.Append(" , ")
                End If

                QueryInsertMasterTableValue.Append(Me.cSQLGetDate)
                ' LineDupercheck checks the customer-code column. A non-empty result stops the
                ' import before any database work and is shown after "Duplicate Customer code : ".
                Dim tCriteriaField As String = LineDupercheck(iCustomerCode)

                If tCriteriaField <> String.Empty Then
                    strErrMsg = My.Resources.Msg_TOOLS_IMPORT_ERROR_DUPLICATE_DATA & vbNewLine & vbNewLine & "Duplicate Customer code : " & tCriteriaField.Trim
                    Me.EndProgress()
                    Return False
                End If


                ProgressForm.SetProgressValue(20)

                ' ldup counts the customers queued in this run. For example, with CustomerLimit 50
                ' and llimit 49, one customer is queued and the loop exits on the following row,
                ' because 49 + 1 > 49.
                Dim llimit As Integer = Session.MainForm.EditionLimit.GetInitialCustomerCountFromDB(Session.MainForm.CurrentDBSetting)
                Dim ldup As Integer = 0
                Dim oMigrateCustomer As New ArrayList

                For cmtaf As Integer = 0 To Me.ImportRows.Count - 1

                    If Session.MainForm.IsEditionLimited AndAlso (llimit + ldup > Session.MainForm.EditionLimit.CustomerLimit - 1) Then
                        Exit For
                    End If

                    ' Flushes at the same row indexes as the product batches: 499 rows first, then
                    ' 500 per batch.
                    If cmtaf Mod 500 = 499 Then
                        cmtaslist.Add(QueryInsertMasterRows.ToString)
                        QueryInsertMasterRows = New StringBuilder
                    End If

                    Dim isitem As Boolean = True
                    Dim IsCustomerCodeExist As Boolean = False
                    Dim headadd As Boolean = False

                    For cmtaaf As Integer = 0 To Me.ImportColumnCount - 1
                        Try

                            If Me.GridViewImport.GetDataRow(cmtaaf).Item(1).ToString.Trim <> String.Empty Then
                                If CheckFieldWildCard(DBSession, Me.GridViewImport.GetDataRow(cmtaaf).Item(1).ToString.Trim, "CUSTOMER") = True Then

                                    ' The " , " is written before the code check, but isitem is
                                    ' still True on the first accepted column. A row skipped there
                                    ' therefore writes nothing.
                                    If isitem = False Then
                                        QueryInsertMasterRows.Append(" , ")
                                    End If

                                    ' Customer rows are checked only for a blank code. No database
                                    ' lookup for existing codes is made here, unlike for products.
                                    If CType(Me.ImportRows(cmtaf), String())(iCustomerCode).Trim <> String.Empty Then
                                        IsCustomerCodeExist = False
                                    Else
                                        IsCustomerCodeExist = True

                                        oMigrateCustomer.Add(Me.ImportRows(cmtaf))

                                        Exit For
                                    End If

                                    ' The header is written once per row, on its first accepted
                                    ' column, just as for products.
                                    If headadd = False Then
                                        QueryInsertMasterRows.Append(" ( ")
                                        QueryInsertMasterRows.Append(Me.ImportTableList(lstboxTable.SelectedIndex).ToString.Trim)
                                        QueryInsertMasterRows.Append(Me.Separator.ToString)
                                        QueryInsertMasterRows.Append(QueryInsertMasterTableField.ToString)
                                        QueryInsertMasterRows.Append(") VALUES ( ")


                                        headadd = True
                                    End If

                                    ' Uses the same value forms as the product rows: DBNullString
                                    ' for empty values, the length form when GetFieldLen finds the
                                    ' column (0 becomes 2000), and QuotationMarks otherwise.
                                    If Session.MainForm.GetValue(CType(Me.ImportRows(cmtaf), String())(cmtaaf)) = String.Empty Then
                                        QueryInsertMasterRows.Append(Me.DBNullString)
                                    Else
                                        Dim itemlen As Integer = 0
                                        If GetFieldLen(Session.MainForm.CurrentDBSetting, Me.ImportTableList(lstboxTable.SelectedIndex).ToString.Trim, Me.GridViewImport.GetDataRow(cmtaaf).Item(1).ToString.Trim, itemlen) Then

                                            QueryInsertMasterRows.Append(Me.Parenthesis.OpeningParenthesis.ToString)
                                            QueryInsertMasterRows.Append(Session.MainForm.GetValue(CType(Me.ImportRows(cmtaf), String())(cmtaaf)))
                                            QueryInsertMasterRows.Append(Me.Parenthesis.ClosingParenthesis.ToString & "left" & Me.Parenthesis.OpeningParenthesis.ToString)

                                            If itemlen = 0 Then
                                                QueryInsertMasterRows.Append(2000)
                                            Else
                                                QueryInsertMasterRows.Append(itemlen)
                                            End If

                                            QueryInsertMasterRows.Append(Me.Parenthesis.ClosingParenthesis.ToString)

                                        Else

                                            QueryInsertMasterRows.Append(Me.QuotationMark.ToString)
                                            QueryInsertMasterRows.Append(Session.MainForm.GetValue(CType(Me.ImportRows(cmtaf), String())(cmtaaf)))
                                            QueryInsertMasterRows.Append(Me.QuotationMark.ToString)

                                        End If


                                    End If
                                    isitem = False
                                End If
                            End If


                        Catch ex As Exception
                            ' An exception in a column writes DBNullString for it, and the
                            ' remaining columns are still processed.
                            QueryInsertMasterRows.Append(Me.DBNullString)
                        End Try
                    Next

                    ' Rows that were queued get the trailing marker from the limit test and " ) ",
                    ' and ldup counts them. Skipped rows do not move ldup.
                    If IsCustomerCodeExist = False Then

                        If Session.MainForm.IsEditionLimited AndAlso (llimit + ldup > Session.MainForm.EditionLimit.CustomerLimit - 1) Then
                            QueryInsertMasterRows.Append(Me.DBNullStringFail.ToString)
                        Else
                            QueryInsertMasterRows.Append(Me.DBNullString.ToString)
                        End If

                        QueryInsertMasterRows.Append(" ) ")

                        ldup = ldup + 1


                    End If

                Next
                cmtaslist.Add(QueryInsertMasterRows.ToString)

                ' Rows with blank customer codes are removed from ImportRows, so the daily pass
                ' below never sees them.
                If oMigrateCustomer.Count > 0 Then
                    Dim tMigCust As Object
                    For Each tMigCust In oMigrateCustomer
                        Me.ImportRows.Remove(tMigCust)
                    Next
                End If
                ProgressForm.SetProgressValue(30)

                ' The monthly statement has the same layout as the product one but uses the
                ' Customer column-import and value-import texts.
                QueryInsertTransMonthly.Append(EStockCardQueries.GettbTransactionMonthlyColumnImportString(LookupTable(LutTableCode.Customer)))
                QueryInsertTransMonthly.Append(Me.ImportTableList(lstboxTable.SelectedIndex).ToString.Trim)
                QueryInsertTransMonthly.Append(Me.Separator.ToString)
                QueryInsertTransMonthly.Append(Me.ImportTableList(lstboxTable.SelectedIndex).ToString.Trim)
                QueryInsertTransMonthly.Append(Me.ClosingParenthesis.ToString)
                QueryInsertTransMonthly.Append(Me.QuotationMark.ToString)
                QueryInsertTransMonthly.Append(Me.ImportTableList(lstboxTable.SelectedIndex).ToString.Trim)
                QueryInsertTransMonthly.Append(Me.QuotationMark.ToString)
                QueryInsertTransMonthly.Append(QueryInsertMasterTableField.ToString)
                QueryInsertTransMonthly.Append(Me.Separator.ToString)
                QueryInsertTransMonthly.Append(QueryInsertMasterTableField.ToString)
                QueryInsertTransMonthly.Append(EStockCardQueries.GettbTransactionMonthlyValueImportString(LookupTable(LutTableCode.Customer)))
                QueryInsertTransMonthly.Append(Me.ImportTableList(lstboxTable.SelectedIndex).ToString.Trim)
                QueryInsertTransMonthly.Append(Me.Separator.ToString)
                QueryInsertTransMonthly.Append(Me.ImportTableList(lstboxTable.SelectedIndex).ToString.Trim)
                QueryInsertTransMonthly.Append(EStockCardQueries.GettbTransactionMonthlyWhereString())
                QueryInsertTransMonthly.Append(Session.MainForm.UserID)
                QueryInsertTransMonthly.Append(Me.QuotationMark.ToString)

                ProgressForm.SetProgressValue(40)

                ' This limit test uses ldup, which no longer changes in this loop. It gives the
                ' same answer for every row, so either the loop exits at once or every remaining
                ' row is processed.
                For cmtaf As Integer = 0 To Me.ImportRows.Count - 1

                    If Session.MainForm.IsEditionLimited AndAlso (llimit + ldup > Session.MainForm.EditionLimit.CustomerLimit - 1) Then
                        Exit For
                    End If

                    ' Daily batches flush every 100 rows: 99 rows first, then 100 per string.
                    If cmtaf Mod 100 = 99 Then
                        cmtddlist.Add(QueryInsertTransDaily.ToString)
                        QueryInsertTransDaily = New StringBuilder
                    End If

                    ' Customer statements start with LookupString ImportValues and end the value
                    ' list with ImportFields. These take the place of the daily import prefix and
                    ' the " ( " used for products.
                    QueryInsertTransDaily.Append(Me.LookupString(LutStringCode.ImportValues))
                    QueryInsertTransDaily.Append(QueryInsertMasterTableValue.ToString)
                    QueryInsertTransDaily.Append(Me.LookupString(LutStringCode.ImportFields))

                    Dim isitem As Boolean = True

                    For cmtaaf As Integer = 0 To Me.ImportColumnCount - 1
                        Try
                            If Me.GridViewImport.GetDataRow(cmtaaf).Item(1).ToString.Trim <> String.Empty Then
                                If CheckFieldWildCard(DBSession, Me.GridViewImport.GetDataRow(cmtaaf).Item(1).ToString.Trim, "CUSTOMER") = True Then

                                    If isitem = False Then
                                        QueryInsertTransDaily.Append(Me.Separator.ToString)
                                    End If

                                    If Session.MainForm.GetValue(CType(Me.ImportRows(cmtaf), String())(cmtaaf)) = String.Empty Then
                                        QueryInsertTransDaily.Append(Me.DBNullString)
                                    Else
                                        Dim itemlen As Integer = 0
                                        ' Lengths come from the transaction table. A length of 0
                                        ' is written as 2000, and a column that GetFieldLen does
                                        ' not find gets QuotationMarks instead.
                                        If GetFieldLen(Session.MainForm.CurrentDBSetting, Me.LookupTable(LutTableCode.Transaction), Me.GridViewImport.GetDataRow(cmtaaf).Item(1).ToString.Trim, itemlen) Then

                                            QueryInsertTransDaily.Append(Me.Parenthesis.OpeningParenthesis.ToString)
                                            QueryInsertTransDaily.Append(Session.MainForm.GetValue(CType(Me.ImportRows(cmtaf), String())(cmtaaf)))
                                            QueryInsertTransDaily.Append(Me.Parenthesis.ClosingParenthesis.ToString & "left" & Me.Parenthesis.OpeningParenthesis.ToString)


                                            If itemlen = 0 Then
                                                QueryInsertTransDaily.Append(2000)
                                            Else
                                                QueryInsertTransDaily.Append(itemlen)
                                            End If

                                            QueryInsertTransDaily.Append(Me.Parenthesis.ClosingParenthesis.ToString)
                                        Else

                                            QueryInsertTransDaily.Append(Me.QuotationMark.ToString)
                                            QueryInsertTransDaily.Append(Session.MainForm.GetValue(CType(Me.ImportRows(cmtaf), String())(cmtaaf)))
                                            QueryInsertTransDaily.Append(Me.QuotationMark.ToString)
                                        End If

                                    End If

                                    isitem = False
                                End If
                            End If
                        Catch ex As Exception
                            QueryInsertTransDaily.Append(Me.DBNullString)
                        End Try
                    Next

                    If isitem = False Then
                        QueryInsertTransDaily.Append(Me.Separator.ToString)
                    End If

                    ' The customer code is quoted in the position where the product branch writes
                    ' the item code.
                    QueryInsertTransDaily.Append(Me.QuotationMark)
                    QueryInsertTransDaily.Append(Session.MainForm.GetValue(CType(Me.ImportRows(cmtaf), String())(iCustomerCode)))
                    QueryInsertTransDaily.Append(Me.QuotationMark)

                    Dim itemlen3 As Integer = 0

                    ' The CUSTOMER_TRANSACTIONCODE length is written without checking the
                    ' GetFieldLen result, so itemlen3 stays 0 unless it is set.
                    GetFieldLen(Session.MainForm.CurrentDBSetting, Me.LookupTable(LutTableCode.Transaction), Me.LookupField(LutFieldCode.CUSTOMER_TRANSACTIONCODE), itemlen3)

                    QueryInsertTransDaily.Append(itemlen3)
                    QueryInsertTransDaily.Append(Me.Separator.ToString)
                    QueryInsertTransDaily.Append(Session.MainForm.UserID)
                    QueryInsertTransDaily.Append(Me.Separator.ToString)
                    QueryInsertTransDaily.Append(Session.MainForm.UserID)
                    QueryInsertTransDaily.Append(Me.ClosingParenthesis.ToString)

                Next

                cmtddlist.Add(QueryInsertTransDaily.ToString)
                ProgressForm.SetProgressValue(50)
                ' The customer and supplier branches build only QueryUpdateStock.
                ' QueryUpdateStockField and QueryUpdateStockValue stay empty and are skipped when
                ' the commands run.
                QueryUpdateStock.Append(EStockCardQueries.GettbTransactionMonthlySelectString)

                QueryUpdateStock.Append(QueryInsertMasterTableValue.ToString)

                QueryUpdateStock.Append(EStockCardQueries.GettbTransactionMonthlySelectStringFrom)

                QueryUpdateStock.Append(QueryInsertMasterTableValue.ToString)

                QueryUpdateStock.Append(EStockCardQueries.GettbTransactionMonthlySelectStringWhere)

            ElseIf Me.ImportTableList(lstboxTable.SelectedIndex).ToString.ToLower.Trim = Me.LookupTable(LutTableCode.Supplier) Then
                ' The supplier import mirrors the customer branch, using SUPPLIER field checks,
                ' the supplier code column and SupplierLimit.
                QueryInsertMasterTable.Append(EStockCardQueries.GetSupplierTableName)

                QueryInsertMasterTable.Append(" ( ")

                Dim bcolcheck As Boolean = True
                Dim bfieldisnull As Boolean = True
                Dim itemcodefound As Boolean = False

                For cmtaf As Integer = 0 To Me.GridViewImport.RowCount - 1

                    If Me.GridViewImport.GetDataRow(cmtaf).Item(1).ToString.Trim <> String.Empty Then

                        If itemcodefound = False Then
                            ' Only the first grid row mapped to the supplier-code field sets
                            ' iSupplierCode.
                            If Me.GridViewImport.GetDataRow(cmtaf).Item(1).ToString.ToLower.Trim = Me.LookupField(LutFieldCode.SUPPLIER_SUPPLIERCODE) Then
                                itemcodefound = True
                                iSupplierCode = cmtaf
                            End If
                        End If

                        ' Accepted SUPPLIER fields form the column list, and the rest join the
                        ' value list.
                        If CheckFieldWildCard(DBSession, Me.GridViewImport.GetDataRow(cmtaf).Item(1).ToString.Trim, "SUPPLIER") Then

                            If bcolcheck = False Then
                                QueryInsertMasterTableField.Append(" , ")
                            End If

                            QueryInsertMasterTableField.Append(Me.GridViewImport.GetDataRow(cmtaf).Item(1).ToString.Trim)

                            bcolcheck = False

                        Else

                            If bfieldisnull = False Then
                                QueryInsertMasterTableValue.Append(" , ")
                            End If

                            QueryInsertMasterTableValue.Append(Me.GridViewImport.GetDataRow(cmtaf).Item(1).ToString.Trim)

                            bfieldisnull = False

                        End If

                    End If
                Next

                ' As in the customer branch, a missing supplier code is reported before a missing
                ' field mapping.
                If itemcodefound = False Then
                    strErrMsg = My.Resources.Msg_TOOLS_IMPORT_ERROR_NO_SUPPCODE
                    Me.EndProgress()
                    Return False
                End If

                If bcolcheck = True Then
                    strErrMsg = My.Resources.Msg_TOOLS_IMPORT_ERROR_NO_MAP
                    Me.EndProgress()
                    Return False
                End If

                QueryInsertMasterTableField.Append(Me.QuotationMark.ToString)

                If bfieldisnull = False Then
                    QueryInsertMasterTableValue.Append(" , ")
                End If

                QueryInsertMasterTableValue.Append(Me.cSQLGetDate)

                ' LineDupercheck is run on the supplier-code column. A non-empty result aborts the
                ' import with that text after "Supplier code : ".
                Dim tCriteriaField As String = LineDupercheck(iSupplierCode)

                If tCriteriaField <> String.Empty Then
                    strErrMsg = My.Resources.Msg_TOOLS_IMPORT_ERROR_DUPLICATE_DATA & vbNewLine & vbNewLine & "Supplier code : " & tCriteriaField.Trim
                    Me.EndProgress()
                    Return False
                End If

                ProgressForm.SetProgressValue(20)

                ' ldup counts suppliers queued in this run. Once llimit + ldup reaches
                ' SupplierLimit, queueing stops. For example, with a limit of 10 and 8 stored, two
                ' suppliers are queued.
                Dim llimit As Integer = Session.MainForm.EditionLimit.GetInitialSupplierCountFromDB(Session.MainForm.CurrentDBSetting)
                Dim ldup As Integer = 0
                Dim oMigrateSupplier As New ArrayList

                For cmtaf As Integer = 0 To Me.ImportRows.Count - 1

                    If Session.MainForm.IsEditionLimited AndAlso (llimit + ldup > Session.MainForm.EditionLimit.SupplierLimit - 1) Then
                        Exit For
                    End If

                    ' Batch flushes here follow the product rhythm: 499 rows first, then 500.
                    If cmtaf Mod 500 = 499 Then
                        cmtaslist.Add(QueryInsertMasterRows.ToString)
                        QueryInsertMasterRows = New StringBuilder
                    End If

                    Dim isitem As Boolean = True
                    Dim IsSupplierCodeExist As Boolean = False
                    Dim headadd As Boolean = False

                    For cmtaaf As Integer = 0 To Me.ImportColumnCount - 1
                        Try
                            If Me.GridViewImport.GetDataRow(cmtaaf).Item(1).ToString.Trim <> String.Empty Then
                                If CheckFieldWildCard(DBSession, Me.GridViewImport.GetDataRow(cmtaaf).Item(1).ToString.Trim, "SUPPLIER") = True Then

                                    ' The separator comes first, but it cannot appear on the first
                                    ' accepted column, so a row skipped because of a blank
                                    ' supplier code leaves no text.
                                    If isitem = False Then
                                        QueryInsertMasterRows.Append(" , ")
                                    End If

                                    ' Only blank supplier codes are skipped. No lookup for codes
                                    ' already stored is made here.
                                    If CType(Me.ImportRows(cmtaf), String())(iSupplierCode).Trim <> String.Empty Then
                                        IsSupplierCodeExist = False
                                    Else
                                        IsSupplierCodeExist = True

                                        oMigrateSupplier.Add(Me.ImportRows(cmtaf))

                                        Exit For
                                    End If

                                    If headadd = False Then
                                        QueryInsertMasterRows.Append(" ( ")
                                        QueryInsertMasterRows.Append(Me.ImportTableList(lstboxTable.SelectedIndex).ToString.Trim)
                                        QueryInsertMasterRows.Append(Me.Separator.ToString)
                                        QueryInsertMasterRows.Append(QueryInsertMasterTableField.ToString)
                                        QueryInsertMasterRows.Append(") VALUES ( ")

                                        headadd = True

                                    End If

                                    ' Empty values become DBNullString. Other values take the
                                    ' length form when GetFieldLen finds the column in the
                                    ' selected table, otherwise QuotationMarks.
                                    If Session.MainForm.GetValue(CType(Me.ImportRows(cmtaf), String())(cmtaaf)) = String.Empty Then
                                        QueryInsertMasterRows.Append(Me.DBNullString)
                                    Else

                                        Dim itemlen As Integer = 0

                                        If GetFieldLen(Session.MainForm.CurrentDBSetting, Me.ImportTableList(lstboxTable.SelectedIndex).ToString.Trim, Me.GridViewImport.GetDataRow(cmtaaf).Item(1).ToString.Trim, itemlen) Then

                                            QueryInsertMasterRows.Append(Me.Parenthesis.OpeningParenthesis.ToString)
                                            QueryInsertMasterRows.Append(Session.MainForm.GetValue(CType(Me.ImportRows(cmtaf), String())(cmtaaf)))
                                            QueryInsertMasterRows.Append(Me.Parenthesis.ClosingParenthesis.ToString & "left" & Me.Parenthesis.OpeningParenthesis.ToString)

                                            If itemlen = 0 Then
                                                QueryInsertMasterRows.Append(2000)
                                            Else
                                                QueryInsertMasterRows.Append(itemlen)
                                            End If

                                            QueryInsertMasterRows.Append(Me.Parenthesis.ClosingParenthesis.ToString)
                                        Else

                                            QueryInsertMasterRows.Append(Me.QuotationMark.ToString)
                                            QueryInsertMasterRows.Append(Session.MainForm.GetValue(CType(Me.ImportRows(cmtaf), String())(cmtaaf)))
                                            QueryInsertMasterRows.Append(Me.QuotationMark.ToString)

                                        End If

                                    End If
                                    isitem = False
                                End If
                            End If
                        Catch ex As Exception
                            QueryInsertMasterRows.Append(Me.DBNullString)
                        End Try
                    Next


                    ' A queued row is closed with the limit-dependent marker and " ) ", and then
                    ' counted in ldup.
                    If IsSupplierCodeExist = False Then

                        If Session.MainForm.IsEditionLimited AndAlso (llimit + ldup > Session.MainForm.EditionLimit.SupplierLimit - 1) Then
                            QueryInsertMasterRows.Append(Me.DBNullStringFail.ToString)
                        Else
                            QueryInsertMasterRows.Append(Me.DBNullString.ToString)
                        End If

                        QueryInsertMasterRows.Append(" ) ")

                        ldup = ldup + 1

                    End If

                Next

                cmtaslist.Add(QueryInsertMasterRows.ToString)

                ' Removes the rows with blank supplier codes from ImportRows before the
                ' transaction passes.
                If oMigrateSupplier.Count > 0 Then
                    Dim tMigSupp As Object
                    For Each tMigSupp In oMigrateSupplier
                        Me.ImportRows.Remove(tMigSupp)
                    Next
                End If
                ProgressForm.SetProgressValue(30)
                ' The monthly statement is built like the customer one, with the Supplier
                ' column-import and value-import texts.
                QueryInsertTransMonthly.Append(EStockCardQueries.GettbTransactionMonthlyColumnImportString(LookupTable(LutTableCode.Supplier)))
                QueryInsertTransMonthly.Append(Me.ImportTableList(lstboxTable.SelectedIndex).ToString.Trim)
                QueryInsertTransMonthly.Append(Me.Separator.ToString)
                QueryInsertTransMonthly.Append(Me.ImportTableList(lstboxTable.SelectedIndex).ToString.Trim)
                QueryInsertTransMonthly.Append(Me.ClosingParenthesis.ToString)
                QueryInsertTransMonthly.Append(Me.QuotationMark.ToString)
                QueryInsertTransMonthly.Append(Me.ImportTableList(lstboxTable.SelectedIndex).ToString.Trim)
                QueryInsertTransMonthly.Append(Me.QuotationMark.ToString)
                QueryInsertTransMonthly.Append(QueryInsertMasterTableField.ToString)
                QueryInsertTransMonthly.Append(Me.Separator.ToString)
                QueryInsertTransMonthly.Append(QueryInsertMasterTableField.ToString)
                QueryInsertTransMonthly.Append(EStockCardQueries.GettbTransactionMonthlyValueImportString(LookupTable(LutTableCode.Supplier)))
                QueryInsertTransMonthly.Append(Me.ImportTableList(lstboxTable.SelectedIndex).ToString.Trim)
                QueryInsertTransMonthly.Append(Me.Separator.ToString)
                QueryInsertTransMonthly.Append(Me.ImportTableList(lstboxTable.SelectedIndex).ToString.Trim)
                QueryInsertTransMonthly.Append(EStockCardQueries.GettbTransactionMonthlyWhereString())
                QueryInsertTransMonthly.Append(Session.MainForm.UserID)
                QueryInsertTransMonthly.Append(Me.QuotationMark.ToString)
                ProgressForm.SetProgressValue(40)

                ' The limit test reads ldup, which is fixed after the insert pass, so it gives one
                ' answer for the whole loop.
                For cmtaf As Integer = 0 To Me.ImportRows.Count - 1

                    If Session.MainForm.IsEditionLimited AndAlso (llimit + ldup > Session.MainForm.EditionLimit.SupplierLimit - 1) Then
                        Exit For
                    End If

                    If cmtaf Mod 100 = 99 Then
                        cmtddlist.Add(QueryInsertTransDaily.ToString)
                        QueryInsertTransDaily = New StringBuilder
                    End If

                    ' Supplier daily statements use the same ImportValues and ImportFields framing
                    ' as the customer ones.
                    QueryInsertTransDaily.Append(Me.LookupString(LutStringCode.ImportValues))
                    QueryInsertTransDaily.Append(QueryInsertMasterTableValue.ToString)
                    QueryInsertTransDaily.Append(Me.LookupString(LutStringCode.ImportFields))

                    Dim isitem As Boolean = True

                    For cmtaaf As Integer = 0 To Me.ImportColumnCount - 1
                        Try
                            If Me.GridViewImport.GetDataRow(cmtaaf).Item(1).ToString.Trim <> String.Empty Then
                                If CheckFieldWildCard(DBSession, Me.GridViewImport.GetDataRow(cmtaaf).Item(1).ToString.Trim, "SUPPLIER") = True Then

                                    If isitem = False Then
                                        QueryInsertTransDaily.Append(Me.Separator.ToString)
                                    End If

                                    If Session.MainForm.GetValue(CType(Me.ImportRows(cmtaf), String())(cmtaaf)) = String.Empty Then
                                        QueryInsertTransDaily.Append(Me.DBNullString)
                                    Else
                                        Dim itemlen As Integer = 0

                                        ' Lengths come from the transaction table. A length of 0
                                        ' becomes 2000, and a missing column falls back to
                                        ' QuotationMarks.
                                        If GetFieldLen(Session.MainForm.CurrentDBSetting, Me.LookupTable(LutTableCode.Transaction), Me.GridViewImport.GetDataRow(cmtaaf).Item(1).ToString.Trim, itemlen) Then

                                            QueryInsertTransDaily.Append(Me.Parenthesis.OpeningParenthesis.ToString)
                                            QueryInsertTransDaily.Append(Session.MainForm.GetValue(CType(Me.ImportRows(cmtaf), String())(cmtaaf)))
                                            QueryInsertTransDaily.Append(Me.Parenthesis.ClosingParenthesis.ToString & "left" & Me.Parenthesis.OpeningParenthesis.ToString)


                                            If itemlen = 0 Then
                                                QueryInsertTransDaily.Append(2000)
                                            Else
                                                QueryInsertTransDaily.Append(itemlen)
                                            End If

                                            QueryInsertTransDaily.Append(Me.Parenthesis.ClosingParenthesis.ToString)
                                        Else

                                            QueryInsertTransDaily.Append(Me.QuotationMark.ToString)
                                            QueryInsertTransDaily.Append(Session.MainForm.GetValue(CType(Me.ImportRows(cmtaf), String())(cmtaaf)))
                                            QueryInsertTransDaily.Append(Me.QuotationMark.ToString)

                                        End If

                                    End If
                                    isitem = False
                                End If
                            End If
                        Catch ex As Exception
                            QueryInsertTransDaily.Append(Me.DBNullString)
                        End Try
                    Next

                    If isitem = False Then
                        QueryInsertTransDaily.Append(Me.Separator.ToString)
                    End If

                    QueryInsertTransDaily.Append(Me.QuotationMark)
                    ' The supplier code is quoted where the other branches write their key code.
                    QueryInsertTransDaily.Append(Session.MainForm.GetValue(CType(Me.ImportRows(cmtaf), String())(iSupplierCode)))
                    QueryInsertTransDaily.Append(Me.QuotationMark)

                    Dim itemlen3 As Integer = 0

                    ' The CUSTOMER_TRANSACTIONCODE length is written here as in the other
                    ' branches. It stays 0 unless GetFieldLen sets it.
                    GetFieldLen(Session.MainForm.CurrentDBSetting, Me.LookupTable(LutTableCode.Transaction), Me.LookupField(LutFieldCode.CUSTOMER_TRANSACTIONCODE), itemlen3)

                    QueryInsertTransDaily.Append(itemlen3)
                    QueryInsertTransDaily.Append(Me.Separator.ToString)
                    QueryInsertTransDaily.Append(Session.MainForm.UserID)
                    QueryInsertTransDaily.Append(Me.Separator.ToString)
                    QueryInsertTransDaily.Append(Session.MainForm.UserID)
                    QueryInsertTransDaily.Append(Me.ClosingParenthesis.ToString)

                Next

                cmtddlist.Add(QueryInsertTransDaily.ToString)
                ProgressForm.SetProgressValue(50)
                ' Only QueryUpdateStock is built for suppliers, from the select, from and where
                ' texts around the value list.
                QueryUpdateStock.Append(EStockCardQueries.GettbTransactionMonthlySelectString)

                QueryUpdateStock.Append(QueryInsertMasterTableValue.ToString)

                QueryUpdateStock.Append(EStockCardQueries.GettbTransactionMonthlySelectStringFrom)

                QueryUpdateStock.Append(QueryInsertMasterTableValue.ToString)

                QueryUpdateStock.Append(EStockCardQueries.GettbTransactionMonthlySelectStringWhere)

            Else

                ' Any other selected table is imported as stock. The master header is the Stock
                ' column-import text plus the table name twice, ended by LineFeed.
                QueryInsertMasterTable.Append(EStockCardQueries.GettbTransactionMonthlyColumnImportString(LookupTable(LutTableCode.Stock)))
                QueryInsertMasterTable.Append(Me.ImportTableList(lstboxTable.SelectedIndex).ToString.Trim)
                QueryInsertMasterTable.Append(Me.Separator.ToString)
                QueryInsertMasterTable.Append(Me.ImportTableList(lstboxTable.SelectedIndex).ToString.Trim)
                QueryInsertMasterTable.Append(Me.LineFeed)

                ' Every non-blank mapping joins the field list, separated by Separator. This
                ' branch uses no CheckFieldWildCard split, no key-code or duplicate check and no
                ' edition limit.
                Dim bcolcheck As Boolean = True

                For cmtaf As Integer = 0 To Me.GridViewImport.RowCount - 1

                    If Me.GridViewImport.GetDataRow(cmtaf).Item(1).ToString.Trim <> String.Empty Then

                        If bcolcheck = False Then
                            QueryInsertMasterTableField.Append(Me.Separator.ToString)
                        End If

                        QueryInsertMasterTableField.Append(Me.GridViewImport.GetDataRow(cmtaf).Item(1).ToString.Trim)

                        bcolcheck = False

                    End If

                Next

                ' Without any mapped field there is nothing to insert, so the import stops with
                ' the no-mapping message.
                If bcolcheck = True Then
                    strErrMsg = My.Resources.Msg_TOOLS_IMPORT_ERROR_NO_MAP
                    Me.EndProgress()
                    Return False
                End If

                QueryInsertMasterTableField.Append(Me.QuotationMark.ToString)

                ProgressForm.SetProgressValue(20)
                ' Each row becomes its own statement. Batches flush on the same 499-then-500
                ' rhythm as the other branches.
                For cmtaf As Integer = 0 To Me.ImportRows.Count - 1

                    If cmtaf Mod 500 = 499 Then
                        cmtaslist.Add(QueryInsertMasterRows.ToString)
                        QueryInsertMasterRows = New StringBuilder
                    End If

                    ' Each statement starts with the Stock value-import prefix, the table name,
                    ' Separator, the field list and LineFeed, followed by the row's values.
                    QueryInsertMasterRows.Append(EStockCardQueries.GettbTransactionMonthlyValueImportString(LookupTable(LutTableCode.Stock)))
                    QueryInsertMasterRows.Append(Me.ImportTableList(lstboxTable.SelectedIndex).ToString.Trim)
                    QueryInsertMasterRows.Append(Me.Separator.ToString)
                    QueryInsertMasterRows.Append(QueryInsertMasterTableField.ToString)
                    QueryInsertMasterRows.Append(Me.LineFeed)
                    Dim isitem As Boolean = True

                    For cmtaaf As Integer = 0 To Me.ImportColumnCount - 1
                        Try
                            If Me.GridViewImport.GetDataRow(cmtaaf).Item(1).ToString.Trim <> String.Empty Then

                                If isitem = False Then
                                    QueryInsertMasterRows.Append(Me.Separator.ToString)
                                End If

                                ' Every mapped column writes a value, since nothing is filtered.
                                ' Rows are never removed from ImportRows in this branch.
                                If Session.MainForm.GetValue(CType(Me.ImportRows(cmtaf), String())(cmtaaf)) = String.Empty Then
                                    QueryInsertMasterRows.Append(Me.DBNullString)
                                Else
                                    Dim itemlen As Integer = 0
                                    ' Uses the same length form as the other branches, based on
                                    ' the selected table. A length of 0 becomes 2000, and a column
                                    ' GetFieldLen does not report gets QuotationMarks.
                                    If GetFieldLen(Session.MainForm.CurrentDBSetting, Me.ImportTableList(lstboxTable.SelectedIndex).ToString.Trim, Me.GridViewImport.GetDataRow(cmtaaf).Item(1).ToString.Trim, itemlen) Then

                                        QueryInsertMasterRows.Append(Me.Parenthesis.OpeningParenthesis.ToString)
                                        QueryInsertMasterRows.Append(Session.MainForm.GetValue(CType(Me.ImportRows(cmtaf), String())(cmtaaf)))
                                        QueryInsertMasterRows.Append(Me.Parenthesis.ClosingParenthesis.ToString & "left" & Me.Parenthesis.OpeningParenthesis.ToString)

                                        If itemlen = 0 Then
                                            QueryInsertMasterRows.Append(2000)
                                        Else
                                            QueryInsertMasterRows.Append(itemlen)
                                        End If

                                        QueryInsertMasterRows.Append(Me.Parenthesis.ClosingParenthesis.ToString)

                                    Else

                                        QueryInsertMasterRows.Append(Me.QuotationMark.ToString)
                                        QueryInsertMasterRows.Append(Session.MainForm.GetValue(CType(Me.ImportRows(cmtaf), String())(cmtaaf)))
                                        QueryInsertMasterRows.Append(Me.QuotationMark.ToString)

                                    End If

                                End If

                                isitem = False

                            End If
                        Catch ex As Exception
                            ' An exception in a column writes DBNullString for it, and the row
                            ' continues.
                            QueryInsertMasterRows.Append(Me.DBNullString)
                        End Try
                    Next
                    ' Each stock row ends with DBNullString and a LineFeed. The statements in one
                    ' batch string therefore follow each other line by line.
                    QueryInsertMasterRows.Append(Me.DBNullString.ToString)
                    QueryInsertMasterRows.Append(Me.LineFeed)

                Next

                cmtaslist.Add(QueryInsertMasterRows.ToString)
                ProgressForm.SetProgressValue(30)
                ' For stock, the second statement is the monthly update text around the table name
                ' and the Stock value-import text.
                QueryInsertTransMonthly.Append(EStockCardQueries.GettbTransactionMonthlyUpdateString)
                QueryInsertTransMonthly.Append(Me.ImportTableList(lstboxTable.SelectedIndex).ToString.Trim)
                QueryInsertTransMonthly.Append(EStockCardQueries.GettbTransactionMonthlyValueImportString(LookupTable(LutTableCode.Stock)))
                QueryInsertTransMonthly.Append(Me.ImportTableList(lstboxTable.SelectedIndex).ToString.Trim)
                QueryInsertTransMonthly.Append(Me.LineFeed)
                ProgressForm.SetProgressValue(40)
                ' For stock, a single daily statement is built from the table name, the field list
                ' twice and the WHERE text with UserID, with no per-row part. QueryUpdateStock and
                ' the other update builders stay empty.
                QueryInsertTransDaily.Append(EStockCardQueries.GetTBTransactionDailyImportString)
                QueryInsertTransDaily.Append(Me.ImportTableList(lstboxTable.SelectedIndex).ToString.Trim)
                QueryInsertTransDaily.Append(Me.LookupString(LutStringCode.ImportValues))
                QueryInsertTransDaily.Append(QueryInsertMasterTableField.ToString)
                QueryInsertTransDaily.Append(Me.Separator.ToString)
                QueryInsertTransDaily.Append(QueryInsertMasterTableField.ToString)
                QueryInsertTransDaily.Append(Me.LookupString(LutStringCode.ImportFields))
                QueryInsertTransDaily.Append(Me.ImportTableList(lstboxTable.SelectedIndex).ToString.Trim)
                QueryInsertTransDaily.Append(Me.Separator.ToString)
                QueryInsertTransDaily.Append(Me.ImportTableList(lstboxTable.SelectedIndex).ToString.Trim)
                QueryInsertTransDaily.Append(EStockCardQueries.GettbTransactionMonthlyWhereString())
                QueryInsertTransDaily.Append(Session.MainForm.UserID)
                QueryInsertTransDaily.Append(Me.ClosingParenthesis.ToString)

                cmtddlist.Add(QueryInsertTransDaily.ToString)

            End If

            Dim iMasterTableCount As Integer
            Dim tmpMovingCount As Integer
            Dim tmpMasterCount As Integer
            Dim tmpNormalTranCount As Integer
            Dim tmp7Day As Integer
            Dim tmp30day As Integer
            Dim tmp31day As Integer

            ' All statements share one connection and one SqlCommand. CommandText is replaced
            ' before each ExecuteNonQuery, and ImportTimeOut applies to each call separately.
            DBSession.OpenDB()

            Da.InsertCommand = New SqlClient.SqlCommand

            With Da.InsertCommand

                .Connection = DBSession.DBConnection
                .CommandType = CommandType.Text
                .CommandTimeout = Session.MainForm.ImportTimeOut

                Try

                    ' The table from GetTransactionMonthlyCreateTableQueryString is created before
                    ' any insert and dropped after the last update. The inner Catch below tries to
                    ' drop it as well.
                    .CommandText = EStockCardQueries.GetTransactionMonthlyCreateTableQueryString(DBSession, LutTableCode.Stock)
                    .ExecuteNonQuery()

                    ' QueryInsertMasterTable is non-empty in every branch, so it runs right after
                    ' the create.
                    If QueryInsertMasterTable.ToString <> String.Empty Then
                        .CommandText = QueryInsertMasterTable.ToString
                        iMasterTableCount = .ExecuteNonQuery


                    End If
                    ProgressForm.SetProgressValue(60)
                    ' Master batches run in list order, one ExecuteNonQuery each. Entries that are
                    ' empty after Trim, such as an empty final batch, are skipped.
                    For cmtnzf As Integer = 0 To cmtaslist.Count - 1

                        If cmtaslist.Item(cmtnzf).ToString.Trim <> String.Empty Then
                            .CommandText = cmtaslist.Item(cmtnzf).ToString
                            tmpMovingCount = .ExecuteNonQuery()
                        End If

                    Next
                    ProgressForm.SetProgressValue(70)
                    ' The order is fixed: master rows, then the monthly statement, the daily
                    ' batches, QueryUpdateStock, QueryUpdateStockField and QueryUpdateStockValue.
                    ' Any empty builder is skipped.
                    If QueryInsertTransMonthly.ToString <> String.Empty Then
                        .CommandText = QueryInsertTransMonthly.ToString
                        tmpMasterCount = .ExecuteNonQuery
                    End If


                    ProgressForm.SetProgressValue(80)
                    For cmtnzf As Integer = 0 To cmtddlist.Count - 1
                        If cmtddlist.Item(cmtnzf).ToString.Trim <> String.Empty Then
                            .CommandText = cmtddlist.Item(cmtnzf).ToString
                            tmpNormalTranCount = .ExecuteNonQuery()
                        End If
                    Next
                    ProgressForm.SetProgressValue(85)
                    If QueryUpdateStock.ToString <> String.Empty Then
                        .CommandText = QueryUpdateStock.ToString
                        tmp7Day = .ExecuteNonQuery()
                    End If

                    ProgressForm.SetProgressValue(90)
                    If QueryUpdateStockField.ToString <> String.Empty Then
                        .CommandText = QueryUpdateStockField.ToString
                        tmp30day = .ExecuteNonQuery()
                    End If
                    ProgressForm.SetProgressValue(95)
                    If QueryUpdateStockValue.ToString <> String.Empty Then
                        .CommandText = QueryUpdateStockValue.ToString
                        tmp31day = .ExecuteNonQuery()
                    End If

                    ' The drop runs only after every other statement has succeeded. Any failure
                    ' before it goes to the Catch below.
                    .CommandText = EStockCardQueries.GettbTransactionMonthlyDropTable()
                    .ExecuteNonQuery()

                    Da.Dispose()

                    ' CreateErrorFile receives the closed field list and the open session. Its
                    ' result becomes RowDuplicateCount, which is left as passed in when the
                    ' checkbox is clear.
                    If chkErrorFile.Checked Then
                        RowDuplicateCount = CreateErrorFile(QueryInsertMasterTableField.ToString, DBSession)
                    End If

                    ' Both counts are read while DBSession is still open, and CloseDB follows
                    ' them.
                    RowImportedCount = GetDBCount(DBSession)
                    RowInvalidCount = GetTransCount(DBSession)
                    DBSession.CloseDB()

                    ' The stored counts for all three tables are fetched again whichever table was
                    ' imported. The returned values are not kept here.
                    Session.MainForm.EditionLimit.GetInitialProductCountFromDB(Session.MainForm.CurrentDBSetting)
                    Session.MainForm.EditionLimit.GetInitialCustomerCountFromDB(Session.MainForm.CurrentDBSetting)
                    Session.MainForm.EditionLimit.GetInitialSupplierCountFromDB(Session.MainForm.CurrentDBSetting)

                    ProgressForm.SetProgressValue(100)

                Catch ex As Exception
                    ' The drop is attempted inside its own Try so that Dispose and CloseDB in
                    ' Finally always run. If the drop fails, that exception reaches the outer
                    ' Catch, which shows its message instead of ex.
                    Try
                        .CommandText = EStockCardQueries.GettbTransactionMonthlyDropTable()
                        .ExecuteNonQuery()
                    Finally
                        Da.Dispose()
                        DBSession.CloseDB()
                    End Try

                    ' Errors from the database steps are reported by message box only, and
                    ' strErrMsg is not set on this path.
                    DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.EndProgress()
                    Return False
                End Try


            End With

        Catch ex As Exception
            ' This catches errors from building the statements, from OpenDB, and from a failing
            ' drop in the inner Catch.
            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.EndProgress()
            Return False
        End Try
        ' Normal completion: the progress form has reached 100, so it is closed and True is
        ' returned.
        Me.EndProgress()
        Return True
    End Function

#End Region

End Class

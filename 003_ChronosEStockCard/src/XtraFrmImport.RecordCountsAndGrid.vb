' Exports the selected database table to a delimited text file and counts records in the selected
' table, with extra lookups against BIN_LOCATION and another table picked by the caller. It also
' builds the two-column import grid and finds repeated column values among loaded file lines. The
' selected table is always varFieldNames at lstboxTable.SelectedIndex, so that list must line up
' item for item with the list box. The grid setup only works if the form-level ds and cmb already
' exist when SetGridForDataImport runs. Database failures surface as a message box, and the method
' then returns 0 or False.
Imports Chronos.EStockCard.[Public].SharedClass
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmImport
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds one String array per file line; FindUniqueValue casts each item to String() and reads
    ''' one column index from it.
    ''' </summary>
    Private vFileLines As ArrayList
    ''' <summary>
    ''' Table names indexed by lstboxTable.SelectedIndex, so its order must match the list box
    ''' items.
    ''' </summary>
    Private varFieldNames As ArrayList
    ''' <summary>
    ''' Backing set for the import grid; SetGridForDataImport clears and rebuilds its tables.
    ''' </summary>
    Private ds As DataSet
    ''' <summary>
    ''' View over TextFileTable that is bound to gcImport as its data source.
    ''' </summary>
    Private dv As DataView
    ''' <summary>
    ''' Combo editor used for the Function column, with typing disabled so a value must be picked
    ''' from its list.
    ''' </summary>
    Private cmb As DevExpress.XtraEditors.Repository.RepositoryItemComboBox

#Region " Display Functions "
    ''' <summary>
    ''' Reads every row of the selected table, turns the header and each row into one delimited
    ''' line, writes all lines to the path in txtExportPath and returns the number of data rows
    ''' written. Example: a 3-row table gives 4 lines (header plus 3), so the result is 3. On any
    ''' error it shows the message and returns False, which converts to 0 as an Integer.
    ''' </summary>
    Private Function DisplayAllRecordsInaCVSFile(ByVal FilePath As String, ByVal SelectedDB As DBsetting) As Integer
        Try
            Dim FieldDelimiter As Char
            Dim Getdata As New SqlClient.SqlDataAdapter
            Dim SQLquery As New System.Text.StringBuilder
            ' This local ds hides the form field, so the export never touches the grid's data.
            Dim ds As New DataSet

            ' *** Building SQL command text to query DataBase
            SQLquery.Append("SELECT * FROM ")
            Using QuoteBuilder As New SqlClient.SqlCommandBuilder
                ' FilePath is bracket-quoted as the first part of a two-part name, and the
                ' selected table name follows after a dot.
                SQLquery.Append(QuoteBuilder.QuoteIdentifier(FilePath))
            End Using
            SQLquery.Append(".")
            SQLquery.Append(varFieldNames(lstboxTable.SelectedIndex).ToString.Trim)

            ' The ORDER BY column depends on the table name, compared in lower case after
            ' trimming; unknown tables fall back to Doc_No.
            Select Case varFieldNames(lstboxTable.SelectedIndex).ToString.ToLower.Trim
                Case "stock_movement"
                    SQLquery.Append(" order by Doc_No ")

                Case "production_orders"
                    SQLquery.Append(" order by delivery_date ")

                Case "shipment"
                    SQLquery.Append(" order by Line_No ")

                Case Else
                    SQLquery.Append(" order by Doc_No ")

            End Select



            Getdata.SelectCommand = New SqlClient.SqlCommand
            Getdata.SelectCommand.Connection = SelectedDB.DBConnection
            Getdata.SelectCommand.CommandText = SQLquery.ToString()
            Getdata.Fill(ds, "TextFileTable")
            Getdata.Dispose()

            'This step will determine which delimiter field is in the file by reading the option in the combobox.
            Select Case lstboxFileType.Items(lstboxFileType.SelectedIndex).ToString
                ' Only this file type takes its delimiter from cbxDelimiter, using just the first
                ' character of the selected entry. A type matching no case leaves FieldDelimiter
                ' at its default Char value.
                Case "Pipe Delimited (CSV)"
                    FieldDelimiter = Microsoft.VisualBasic.Left(cbxDelimiter.Items(cbxDelimiter.SelectedIndex).ToString, 1)
                Case "Tab Delimited (TSV)", "Tab Delimited (TXT)", "Tab Delimited (TRN)"
                    FieldDelimiter = vbTab
                Case "Comma Delimited (CSV)", "Comma Delimited (BUS)"
                    FieldDelimiter = ","
                Case "Pipe Delimited (TRN)"
                    FieldDelimiter = "|"
            End Select

            'This array will hold each record by FIELD of the CSV file (This array will be use to display data on screen.)
            Dim CSVFieldArray As New ArrayList

            'This String Builder holds the CSV header
            Dim csvHeader As New System.Text.StringBuilder
            Dim I1 As Integer

            'To retrieve values - distinct field names and write the header for the CSV file.
            Dim firstCol As Boolean = True 'Sets us up to Not add a comma before the first column name in the row.
            ' Header line: column names joined by the delimiter, with no leading separator before
            ' the first name.
            For I1 = 0 To ds.Tables(0).Columns.Count - 1 'For each column in the table   
                If firstCol = False Then
                    csvHeader.Append(FieldDelimiter)  ' Comma(,) Add a comma to the CSV string.
                End If
                csvHeader.Append(ds.Tables(0).Columns(I1).ColumnName) ' Add the value to the CSV string. = ColumnNames of table.
                firstCol = False 'Sets us up to Add a comma before each subsequent column name in the row.
            Next
            'Set the first record into the array for display purposes
            CSVFieldArray.Add(csvHeader.ToString)

            Dim I2 As Integer
            Dim strText As System.Text.StringBuilder
            Dim firstCol2 As Boolean
            Dim I3 As Integer


            'To retrieve values - distinct rows and write them on CSV
            For I2 = 0 To ds.Tables(0).Rows.Count - 1 'For each ROW 
                strText = New System.Text.StringBuilder
                firstCol2 = True 'First Column
                For I3 = 0 To ds.Tables(0).Columns.Count - 1 'For each column          
                    If firstCol2 = False Then
                        strText.Append(FieldDelimiter) 'Comma(,)
                    End If
                    ' A value is quoted when its trimmed text holds the delimiter or a double
                    ' quote, and inner quotes are then doubled. Example: He said "hi" is written
                    ' as "He said ""hi""". The value written is the untrimmed text.
                    If ds.Tables(0).Rows(I2)(I3).ToString.Trim.Contains(CStr(FieldDelimiter)) OrElse ds.Tables(0).Rows(I2)(I3).ToString.Trim.Contains("""") = True Then
                        strText.Append("""") 'added the Quotation mark('") 1st
                        strText.Append(ds.Tables(0).Rows(I2)(I3).ToString.Replace("""", """"""))
                        strText.Append("""")  'added the Quotation mark('") last
                    Else
                        strText.Append(ds.Tables(0).Rows(I2)(I3).ToString)
                    End If

                    firstCol2 = False
                Next
                'Set each record into the array for display purposes
                CSVFieldArray.Add(strText.ToString)
            Next

            ' StreamWriter opened this way replaces any existing file at that path.
            Dim sw As New IO.StreamWriter(txtExportPath.Text.Trim)
            For x As Integer = 0 To CSVFieldArray.Count - 1
                sw.WriteLine(CSVFieldArray.Item(x).ToString)
            Next
            sw.Close()

            Return CSVFieldArray.Count - 1

        Catch ex As Exception
            XtraMessageBox.Show(LookAndFeel, ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Counts the selected table's rows, then subtracts the rows whose Doc_No equals an empty
    ''' string. Example: 120 rows with 20 empty Doc_No values returns 100. Rows with a NULL Doc_No
    ''' are not matched by = '' in SQL, so they stay in the result.
    ''' </summary>
    Private Function GetStockMoveTotalRecordCount(ByVal DB As DBsetting) As Integer

        Try
            Dim total1 As Integer
            Dim total2 As Integer

            Dim Getdata As New SqlClient.SqlDataAdapter
            Dim ds As New DataSet
            Dim SQLquery As New System.Text.StringBuilder

            SQLquery.Append("SELECT Count (*) FROM ")
            SQLquery.Append(varFieldNames(lstboxTable.SelectedIndex).ToString.Trim)
            Getdata.SelectCommand = New SqlClient.SqlCommand
            Getdata.SelectCommand.Connection = DB.DBConnection
            Getdata.SelectCommand.CommandText = SQLquery.ToString()
            Getdata.Fill(ds, "FindMaxDocRecord")

            total1 = CInt(ds.Tables(0).Rows(0)(0))

            ' A fresh builder and DataSet are needed so the second count does not append to the
            ' first query or land in the first table.
            SQLquery = New System.Text.StringBuilder
            ds = New DataSet
            SQLquery.Append("Select Count (*) From ")
            SQLquery.Append(varFieldNames(lstboxTable.SelectedIndex).ToString.Trim)
            SQLquery.Append(" Where Doc_No = '' ")
            Getdata.SelectCommand = New SqlClient.SqlCommand
            Getdata.SelectCommand.Connection = DB.DBConnection
            Getdata.SelectCommand.CommandText = SQLquery.ToString()
            Getdata.Fill(ds, "FindMaxDocRecord")
            total2 = CInt(ds.Tables(0).Rows(0)(0))
            Getdata.Dispose()

            Return total1 - total2

        Catch ex As Exception
            XtraMessageBox.Show(LookAndFeel, ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' Plain COUNT(*) of the selected table; returns 0 after showing the message if the query
    ''' fails.
    ''' </summary>
    Private Function GetTotalRecordCount(ByVal DB As DBsetting) As Integer

        Try
            Dim Getdata As New SqlClient.SqlDataAdapter
            Dim ds As New DataSet
            Dim SQLquery As New System.Text.StringBuilder
            Dim total As Integer

            SQLquery.Append("SELECT Count (*) FROM ")
            SQLquery.Append(varFieldNames(lstboxTable.SelectedIndex).ToString.Trim)
            Getdata.SelectCommand = New SqlClient.SqlCommand
            Getdata.SelectCommand.Connection = DB.DBConnection
            Getdata.SelectCommand.CommandText = SQLquery.ToString()
            Getdata.Fill(ds, "FindMaxDocRecord")

            total = CInt(ds.Tables(0).Rows(0)(0))
            Getdata.Dispose()
            Return total

        Catch ex As Exception
            XtraMessageBox.Show(LookAndFeel, ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' Returns True when the table named by ItemNumber has any row whose REFT_NO equals the trimmed
    ''' REFT_No. The connection is opened here and closed on every path, including the error path.
    ''' </summary>
    Private Function IsCHQPreparationExist(ByVal DBsetting As DBsetting, ByVal REFT_No As String, ByVal ItemNumber As String) As Boolean

        Try
            Dim sqlCommand As New SqlClient.SqlCommand
            DBsetting.OpenDB()

            Dim sqlDatareader As SqlClient.SqlDataReader
            Dim sqlQuery As New System.Text.StringBuilder

            sqlQuery.Append("SELECT * FROM ")
            ' The table name is put straight into the SQL text, while the REFT_NO value goes in as
            ' a parameter.
            sqlQuery.Append(ItemNumber.Trim)
            sqlQuery.Append(" WHERE REFT_NO = @REFT_NO")

            sqlCommand.CommandType = CommandType.Text
            sqlCommand.Connection = DBsetting.DBConnection
            sqlCommand.CommandText = sqlQuery.ToString().Trim
            sqlCommand.Parameters.AddWithValue("@REFT_NO", REFT_No.Trim)
            sqlDatareader = sqlCommand.ExecuteReader()

            If sqlDatareader.HasRows = True Then
                sqlDatareader.Close()
                sqlCommand.Dispose()
                DBsetting.CloseDB()
                Return True
            Else
                sqlDatareader.Close()
                sqlCommand.Dispose()
                DBsetting.CloseDB()
                Return False
            End If

        Catch ex As Exception
            DBsetting.CloseDB()
            XtraMessageBox.Show(LookAndFeel, ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Looks up the first BIN_LOCATION row for the item and bin. It branches on the row's BIN_NO
    ''' text and sets RecordCount from LOCATION_NO. RecordCount is left unchanged whenever False is
    ''' returned: no row, an unlisted BIN_NO value, or any exception.
    ''' </summary>
    Private Function DELETEME(ByRef DBsetting As DBsetting, ByVal ItemNumber As String, ByVal STKBIN_No As String, ByRef RecordCount As Integer) As Boolean

        Dim da As New SqlClient.SqlDataAdapter
        da = New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim sqlQuery As New System.Text.StringBuilder
        Try
            sqlQuery.Append("SELECT LOCATION_NO, BIN_NO FROM BIN_LOCATION WHERE ITEM_NO =")
            sqlQuery.Append(CommonFunctions.QuoteSqlString(ItemNumber))
            sqlQuery.Append(" AND BIN_NO = ")
            sqlQuery.Append(CommonFunctions.QuoteSqlString(STKBIN_No))
            sqlQuery.Append("")

            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = DBsetting.DBConnection
            da.SelectCommand.CommandText = sqlQuery.ToString()
            da.Fill(ds, "BinLocation")

            da.Dispose()
            If ds IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
                Select Case ds.Tables(0).Rows(0).Item(1).ToString().Trim

                    Case "Top Down", "Bottom Down"
                        ' The Down variants halve LOCATION_NO, and CInt rounds a .5 result to the
                        ' even integer. Example: 7 gives 3.5, which becomes 4; 5 gives 2.5, which
                        ' becomes 2.
                        RecordCount = CInt(CInt(ds.Tables(0).Rows(0).Item(0)) / 2)
                        Return True

                    Case "Top Up", "Bottom Up"
                        ' The Up variants use LOCATION_NO unchanged.
                        RecordCount = CInt(ds.Tables(0).Rows(0).Item(0))
                        Return True

                    Case Else
                        Return False
                End Select

            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Counts BIN_LOCATION rows whose BIN_NO equals AppName as text, returning 0 when no row comes
    ''' back or the query fails.
    ''' </summary>
    Private Function GetRecordCountTopDown(ByRef DBsetting As DBsetting) As Integer

        Dim RowCount As Integer = 0
        Dim da As New SqlClient.SqlDataAdapter
        da = New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Try
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = DBsetting.DBConnection
            da.SelectCommand.CommandText = "SELECT COUNT(*) FROM BIN_LOCATION WHERE BIN_NO = @BinNo"
            da.SelectCommand.Parameters.AddWithValue("@BinNo", CStr(AppName))
            da.Fill(ds, "RecCount")
            da.Dispose()
            If ds IsNot Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then RowCount = CInt(ds.Tables(0).Rows(0)(0))
            Return RowCount
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Runs the same count as GetRecordCountTopDown, with the same 0 result on empty or failing
    ''' queries.
    ''' </summary>
    Private Function GetRecordCountBottomDown(ByRef DBsetting As DBsetting) As Integer

        Dim RowCount As Integer = 0
        Dim da As New SqlClient.SqlDataAdapter
        da = New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Try
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = DBsetting.DBConnection
            da.SelectCommand.CommandText = "SELECT COUNT(*) FROM BIN_LOCATION WHERE BIN_NO = @BinNo"
            da.SelectCommand.Parameters.AddWithValue("@BinNo", CStr(AppName))
            da.Fill(ds, "RecCount")
            da.Dispose()
            If ds IsNot Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then RowCount = CInt(ds.Tables(0).Rows(0)(0))
            Return RowCount
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Runs the same count as the other two GetRecordCount methods, with the same zero fallback.
    ''' </summary>
    Private Function GetRecordCountTopUp(ByRef DBsetting As DBsetting) As Integer

        Dim RowCount As Integer = 0
        Dim da As New SqlClient.SqlDataAdapter
        da = New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Try
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = DBsetting.DBConnection
            da.SelectCommand.CommandText = "SELECT COUNT(*) FROM BIN_LOCATION WHERE BIN_NO = @BinNo"
            da.SelectCommand.Parameters.AddWithValue("@BinNo", CStr(AppName))
            da.Fill(ds, "RecCount")
            da.Dispose()
            If ds IsNot Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then RowCount = CInt(ds.Tables(0).Rows(0)(0))
            Return RowCount
        Catch ex As Exception
            Return 0
        End Try
    End Function


#End Region

#Region " Data Populating - Screen/Dataview "
    ''' <summary>
    ''' Rebuilds the grid's source as one empty table, TextFileTable, with the text columns Item No
    ''' and Function. It binds that table through FillDataView, then accepts changes so the new
    ''' table starts with no pending edits.
    ''' </summary>
    Private Sub SetGridForDataImport()
        '/**********
        'Description : Setup the displaying data on the screen
        '/********** 
        ds.Tables.Clear()
        ds.Tables.Add("TextFileTable")

        ' FillDataView addresses columns by position, so Item No must stay first and Function
        ' second.
        ds.Tables("TextFileTable").Columns.Add("Item No")
        ds.Tables("TextFileTable").Columns.Add("Function")

        FillDataView(ds)

        ds.Tables(0).AcceptChanges()
    End Sub
    ''' <summary>
    ''' Wraps TextFileTable in a DataView that allows add, edit and delete, and binds it to
    ''' gcImport. It then locks column 0, attaches the combo editor to column 1, turns off grouping,
    ''' sorting, filtering and column moving, and finally applies the user's saved layout.
    ''' </summary>
    Private Sub FillDataView(ByRef DataSet As DataSet)

        '/**********
        'Description : Binding all Table/Fields
        '/********** 

        '1. Declare row editor as combo box
        cmb.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

        '2.  Create the custom view.
        Dim MyDataViewManager As New DataViewManager(DataSet)
        dv = MyDataViewManager.CreateDataView(DataSet.Tables("TextFileTable"))

        '3.  You can define a custom view maually.
        dv.AllowDelete = True
        dv.AllowEdit = True
        dv.AllowNew = True

        '4. connect the custom view to the Grid
        gcImport.DataSource = dv

        '5. remove all items from the combobox
        cmb.Items.Clear()
        ' The combo is emptied here, so its choices must be filled elsewhere before the user can
        ' pick a Function value.
        gcImport.RepositoryItems.Add(cmb)


        'Step 3:0 After populating data, we put the set of column property in here.
        GridViewImport.Columns(0).OptionsColumn.AllowEdit = False
        ' Column 1 is the Function column and is edited only through cmb.
        GridViewImport.Columns(1).ColumnEdit = cmb

        ' Item No is read-only, unfocusable and unsortable, so only Function can be changed by the
        ' user.
        GridViewImport.Columns(0).OptionsColumn.AllowEdit = False
        GridViewImport.Columns(0).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        GridViewImport.Columns(1).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        GridViewImport.Columns(0).OptionsColumn.AllowFocus = False

        '2008/10/31 add to remove "customization toolbox"
        GridViewImport.OptionsCustomization.AllowGroup = False
        GridViewImport.OptionsCustomization.AllowSort = False
        GridViewImport.OptionsCustomization.AllowFilter = False
        GridViewImport.OptionsCustomization.AllowColumnMoving = False

        GridViewImport.Columns("Item No").Caption = "Item Name"
        GridViewImport.Columns("Function").Caption = "Function"


        'Loads users last saved view

        CommonFunctions.LoadViewInformation(GridViewImport, "GridViewImport", MyUserData.UserID, AppName)

    End Sub

    ''' <summary>
    ''' Returns the first value in column intColumn that occurs again on a later line, or
    ''' String.Empty when no value repeats. Example: A, B, A returns A. Each line array must have
    ''' more than intColumn entries.
    ''' </summary>
    Private Function FindUniqueValue(ByVal intColumn As Integer) As String

        Dim FirstRecord As Integer
        Dim NextRecord As Integer
        Dim Value As String = String.Empty
        For FirstRecord = 0 To vFileLines.Count - 1 Step 1
            ' Blank values are never taken as the first of a pair, although the repeat comparison
            ' itself uses the untrimmed text.
            If Not CType(vFileLines.Item(FirstRecord), String())(intColumn).Trim.Equals(String.Empty) Then 'Exclude the nodeleted record
                For NextRecord = FirstRecord + 1 To vFileLines.Count - 1 Step 1
                    If CType(vFileLines.Item(FirstRecord), String())(intColumn) = CType(vFileLines.Item(NextRecord), String())(intColumn) Then
                        Value = CType(vFileLines.Item(FirstRecord), String())(intColumn)
                        ' The GoTo leaves both loops at the first matching pair.
                        GoTo Exit_Function
                    End If
                Next
            End If

        Next
Exit_Function:
        Return Value
    End Function

#End Region

End Class

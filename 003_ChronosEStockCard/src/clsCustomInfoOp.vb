' Manages the captions of reserve columns, which are stored as rows of Name and ReserveCol in a
' label table. LoadCustomLabel and RestoreCustomLName read those rows into the infoList and
' RColList fields. ReserveColStr and ReserveColStrSub then turn RColList into comma-ended column
' lists for SELECT text, so RestoreCustomLName must run before either of them. The
' UpdateCustomInfo overloads collect one caption per layout item of an editing form.
' InsertCustomInfo writes such a list as one batch of INSERT statements, while DeleteCustomInfo
' empties a label table. Each of those two runs inside its own BEGIN TRANSACTION and COMMIT, sent
' as text over the DBsetting connection.
Imports System.Data.SqlClient
''' <summary>
''' Keeps captions and column-list text for the reserve fields. The lists and builders only grow
''' across calls, except the INSERT builder, which InsertCustomInfo clears before each batch, so
''' every other call adds to what earlier calls left.
''' </summary>
Public Class clsCustomInfoOp
    ''' <summary>
    ''' Holds the SELECT command for LoadCustomLabel only, and that method disposes it at the end of
    ''' every load, whether the load worked or not.
    ''' </summary>
    Private cInfoAdapter As New SqlDataAdapter
    Private hasInfo As Boolean = False
    ''' <summary>
    ''' Filled only by LoadCustomLabel and handed out by GetCustomInfoList. Each UpdateCustomInfo
    ''' overload declares a local with the same name that shadows this field, so those methods never
    ''' touch it.
    ''' </summary>
    Private infoList As New ArrayList
    ''' <summary>
    ''' clsReserveCol entries appended by RestoreCustomLName in reader order, then walked from the
    ''' last entry to the first by ReserveColStr and ReserveColStrSub.
    ''' </summary>
    Private RColList As New ArrayList
    Private customInfoHashTable As New Hashtable
    Private count As Integer = 0
    ''' <summary>
    ''' Table-qualified bracketed column names, each followed by ", ", appended by ReserveColStr.
    ''' </summary>
    Private colStrBuilder As New Text.StringBuilder
    ''' <summary>
    ''' Same columns as colStrBuilder, but each carries an alias built from its caption.
    ''' ReserveColStr appends to both in the same loop, so their entries stay in step.
    ''' </summary>
    Private colStrBuilderAs As New Text.StringBuilder
    ''' <summary>
    ''' Unqualified bracketed column names, each followed by ", ", appended by ReserveColStrSub.
    ''' </summary>
    Private colStrSub As New Text.StringBuilder
    ''' <summary>
    ''' Collects the INSERT statements that SQLStringBuilder produces. The final batch text is read
    ''' from here, not from that method's recursive return values.
    ''' </summary>
    Private sqlStrBuilder As New Text.StringBuilder
    ''' <summary>
    ''' Appended to by ReserveColStrSub through SetRColArr, one entry per RColList item on each
    ''' call.
    ''' </summary>
    Private RColSubArr As New ArrayList


    ''' <summary>
    ''' Returns the field's own ArrayList reference, so anything a caller adds or removes changes
    ''' the list that the column builders read.
    ''' </summary>
    Public Function getRColList() As ArrayList
        Return RColList
    End Function

    ''' <summary>
    ''' The text ends in ", " whenever any column was appended, for example "P.[R2], P.[R1], ".
    ''' RemoveLastChar takes that tail off.
    ''' </summary>
    Public Function GetColStrBuilder() As String
        Return colStrBuilder.ToString
    End Function

    Public Function GetColStrBuilderAs() As String
        Return colStrBuilderAs.ToString
    End Function

    ''' <summary>
    ''' templist refers to the same object as infoList, so the caller receives the live list and not
    ''' a copy.
    ''' </summary>
    Public Function GetCustomInfoList() As ArrayList
        Dim templist As ArrayList = infoList
        Return templist
    End Function

    ''' <summary>
    ''' Drops the last two characters, which is the ", " left by the column builders, and prefixes
    ''' "AND ". For example "T.[A], T.[B], " becomes "AND T.[A], T.[B]". An empty input gives an
    ''' empty string. A one-character input makes Remove throw, because its start index would be -1.
    ''' </summary>
    Public Function RemoveLastChar(ByVal StrCustomAs As String) As String

        If StrCustomAs.Length > 0 Then
            Return "AND " & StrCustomAs.Remove(StrCustomAs.Length - 2, 2)
        Else
            Return String.Empty
        End If


    End Function

    ''' <summary>
    ''' Removes every row of customTable. The table name is joined into the SQL as given. The
    ''' transaction is opened and closed with separate text commands on the same connection, so all
    ''' of them must share that one open connection.
    ''' </summary>
    Public Sub DeleteCustomInfo(ByVal customTable As String, ByVal dbSet As DBsetting)
        Dim RowsAffect As Integer = 0
        Dim command As New SqlCommand
        Dim sqlString As String = "DELETE FROM " & customTable

        Try
            dbSet.OpenDB()
            command.CommandType = CommandType.Text
            command.Connection = dbSet.DBConnection
            command.CommandText = "Begin Transaction"
            command.ExecuteNonQuery()

            command.CommandText = sqlString

            ' A DELETE reports the number of rows removed, which is 0 for an empty table. The
            ' rollback branch therefore runs only when the server returns -1 instead of a count.
            RowsAffect = command.ExecuteNonQuery()
            If RowsAffect = -1 Then
                command.CommandText = "Rollback"
                command.ExecuteNonQuery()
                dbSet.CloseDB()
                command.Dispose()
                command = Nothing
                Exit Sub
            End If

            command.CommandText = "Commit"
            command.ExecuteNonQuery()

            dbSet.CloseDB()
            command.Dispose()


        Catch exc As Exception
            ' Failures show a message box and close the connection, but nothing is rethrown, so
            ' the caller carries on normally.
            MsgBox("Fail to delete custom info : " & exc.Message)
            dbSet.CloseDB()
        End Try
    End Sub

    ''' <summary>
    ''' Builds one clsCustomInfoData per caption on the customer form. Each item takes the layout
    ''' item's Tag as the reserve column, its Text as the caption, and the current user and company
    ''' from globals. No database work happens here. A layout item whose Tag is Nothing makes
    ''' ToString throw NullReferenceException.
    ''' </summary>
    Public Function UpdateCustomInfo(ByVal customTable As String _
                                     , ByVal form As XtraFrmCustomer) As ArrayList

        Dim infoList As New ArrayList

        ' SQLStringBuilder takes items from the end of the list, so these rows are inserted in
        ' reverse of this order. This overload adds 15 items: layout items 1 to 8 and 10 to 16.
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem1.Tag.ToString(), form.LayoutControlItem1.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem2.Tag.ToString(), form.LayoutControlItem2.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem3.Tag.ToString(), form.LayoutControlItem3.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem4.Tag.ToString(), form.LayoutControlItem4.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem5.Tag.ToString(), form.LayoutControlItem5.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem6.Tag.ToString(), form.LayoutControlItem6.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem7.Tag.ToString(), form.LayoutControlItem7.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem8.Tag.ToString(), form.LayoutControlItem8.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem10.Tag.ToString(), form.LayoutControlItem10.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem11.Tag.ToString(), form.LayoutControlItem11.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem12.Tag.ToString(), form.LayoutControlItem12.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem13.Tag.ToString(), form.LayoutControlItem13.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem14.Tag.ToString(), form.LayoutControlItem14.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem15.Tag.ToString(), form.LayoutControlItem15.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem16.Tag.ToString(), form.LayoutControlItem16.Text, gobjUser.UserID, gintCompanyID))

        Return infoList
    End Function

    ''' <summary>
    ''' Product form version of the same collection. It adds 15 items: layout item 1, then 3 to 16.
    ''' </summary>
    Public Function UpdateCustomInfo(ByVal customTable As String _
                                 , ByVal form As XtraFrmProduct) As ArrayList

        Dim infoList As New ArrayList
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem1.Tag.ToString(), form.LayoutControlItem1.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem3.Tag.ToString(), form.LayoutControlItem3.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem4.Tag.ToString(), form.LayoutControlItem4.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem5.Tag.ToString(), form.LayoutControlItem5.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem6.Tag.ToString(), form.LayoutControlItem6.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem7.Tag.ToString(), form.LayoutControlItem7.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem8.Tag.ToString(), form.LayoutControlItem8.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem9.Tag.ToString(), form.LayoutControlItem9.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem10.Tag.ToString(), form.LayoutControlItem10.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem11.Tag.ToString(), form.LayoutControlItem11.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem12.Tag.ToString(), form.LayoutControlItem12.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem13.Tag.ToString(), form.LayoutControlItem13.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem14.Tag.ToString(), form.LayoutControlItem14.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem15.Tag.ToString(), form.LayoutControlItem15.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem16.Tag.ToString(), form.LayoutControlItem16.Text, gobjUser.UserID, gintCompanyID))

        Return infoList
    End Function

    ''' <summary>
    ''' Supplier form version. It reads the same layout items as the product overload (1, then 3 to
    ''' 16), 15 items in all.
    ''' </summary>
    Public Function UpdateCustomInfo(ByVal customTable As String _
                             , ByVal form As XtraFrmSupplier) As ArrayList

        Dim infoList As New ArrayList

        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem1.Tag.ToString(), form.LayoutControlItem1.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem3.Tag.ToString(), form.LayoutControlItem3.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem4.Tag.ToString(), form.LayoutControlItem4.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem5.Tag.ToString(), form.LayoutControlItem5.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem6.Tag.ToString(), form.LayoutControlItem6.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem7.Tag.ToString(), form.LayoutControlItem7.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem8.Tag.ToString(), form.LayoutControlItem8.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem9.Tag.ToString(), form.LayoutControlItem9.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem10.Tag.ToString(), form.LayoutControlItem10.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem11.Tag.ToString(), form.LayoutControlItem11.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem12.Tag.ToString(), form.LayoutControlItem12.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem13.Tag.ToString(), form.LayoutControlItem13.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem14.Tag.ToString(), form.LayoutControlItem14.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem15.Tag.ToString(), form.LayoutControlItem15.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem16.Tag.ToString(), form.LayoutControlItem16.Text, gobjUser.UserID, gintCompanyID))

        Return infoList
    End Function

    ''' <summary>
    ''' General-editor form version. It adds 14 items: layout items 2, 5 to 11 and 13 to 18.
    ''' </summary>
    Public Function UpdateCustomInfo(ByVal customTable As String _
                         , ByVal form As XtraFrmGeneralEditor) As ArrayList

        Dim infoList As New ArrayList

        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem2.Tag.ToString(), form.LayoutControlItem2.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem5.Tag.ToString(), form.LayoutControlItem5.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem6.Tag.ToString(), form.LayoutControlItem6.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem7.Tag.ToString(), form.LayoutControlItem7.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem8.Tag.ToString(), form.LayoutControlItem8.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem9.Tag.ToString(), form.LayoutControlItem9.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem10.Tag.ToString(), form.LayoutControlItem10.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem11.Tag.ToString(), form.LayoutControlItem11.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem13.Tag.ToString(), form.LayoutControlItem13.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem14.Tag.ToString(), form.LayoutControlItem14.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem15.Tag.ToString(), form.LayoutControlItem15.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem16.Tag.ToString(), form.LayoutControlItem16.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem17.Tag.ToString(), form.LayoutControlItem17.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem18.Tag.ToString(), form.LayoutControlItem18.Text, gobjUser.UserID, gintCompanyID))

        Return infoList
    End Function

    ''' <summary>
    ''' Tax-scheme form version. It reads the same 14 layout items as the general-editor overload.
    ''' </summary>
    Public Function UpdateCustomInfo(ByVal customTable As String _
                       , ByVal form As XtraFrmTaxScheme) As ArrayList

        Dim infoList As New ArrayList

        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem2.Tag.ToString(), form.LayoutControlItem2.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem5.Tag.ToString(), form.LayoutControlItem5.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem6.Tag.ToString(), form.LayoutControlItem6.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem7.Tag.ToString(), form.LayoutControlItem7.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem8.Tag.ToString(), form.LayoutControlItem8.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem9.Tag.ToString(), form.LayoutControlItem9.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem10.Tag.ToString(), form.LayoutControlItem10.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem11.Tag.ToString(), form.LayoutControlItem11.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem13.Tag.ToString(), form.LayoutControlItem13.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem14.Tag.ToString(), form.LayoutControlItem14.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem15.Tag.ToString(), form.LayoutControlItem15.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem16.Tag.ToString(), form.LayoutControlItem16.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem17.Tag.ToString(), form.LayoutControlItem17.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem18.Tag.ToString(), form.LayoutControlItem18.Text, gobjUser.UserID, gintCompanyID))

        Return infoList
    End Function

    ''' <summary>
    ''' Cost-centre form version. It also reads layout items 2, 5 to 11 and 13 to 18.
    ''' </summary>
    Public Function UpdateCustomInfo(ByVal customTable As String _
                   , ByVal form As XtraFrmCostCenter) As ArrayList

        Dim infoList As New ArrayList

        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem2.Tag.ToString(), form.LayoutControlItem2.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem5.Tag.ToString(), form.LayoutControlItem5.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem6.Tag.ToString(), form.LayoutControlItem6.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem7.Tag.ToString(), form.LayoutControlItem7.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem8.Tag.ToString(), form.LayoutControlItem8.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem9.Tag.ToString(), form.LayoutControlItem9.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem10.Tag.ToString(), form.LayoutControlItem10.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem11.Tag.ToString(), form.LayoutControlItem11.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem13.Tag.ToString(), form.LayoutControlItem13.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem14.Tag.ToString(), form.LayoutControlItem14.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem15.Tag.ToString(), form.LayoutControlItem15.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem16.Tag.ToString(), form.LayoutControlItem16.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem17.Tag.ToString(), form.LayoutControlItem17.Text, gobjUser.UserID, gintCompanyID))
        infoList.Add(New clsCustomInfoData(customTable, form.LayoutControlItem18.Tag.ToString(), form.LayoutControlItem18.Text, gobjUser.UserID, gintCompanyID))

        Return infoList
    End Function
    ''' <summary>
    ''' Writes every item of cDataList as one batch of INSERT statements inside a transaction. The
    ''' list passed in is emptied while the SQL is built, so the caller cannot reuse it afterwards.
    ''' </summary>
    Public Sub InsertCustomInfo(ByVal cDataList As ArrayList, ByVal dbSet As DBsetting)

        Dim RowsAffect As Integer = 0
        Dim command As New SqlCommand
        Dim sqlString As String

        ' Clearing the shared builder first keeps an earlier batch's INSERTs from being sent again
        ' ahead of the new ones.
        sqlStrBuilder.Length = 0
        ' Items come off the end of the list, so for a list [A, B, C] the batch inserts C, then B,
        ' then A. An empty list leaves the command text empty, which SqlCommand rejects with an
        ' exception that lands in the catch block.
        sqlString = SQLStringBuilder(cDataList, "")
        Try
            dbSet.OpenDB()
            command.CommandType = CommandType.Text
            command.Connection = dbSet.DBConnection
            command.CommandText = "Begin Transaction"
            command.ExecuteNonQuery()

            command.CommandText = sqlString

            ' For a batch of INSERTs the result is the total row count, for example 15 for the 15
            ' customer captions. A result of -1 is treated as failure and rolled back.
            RowsAffect = command.ExecuteNonQuery()
            If RowsAffect = -1 Then
                command.CommandText = "Rollback"
                command.ExecuteNonQuery()
                dbSet.CloseDB()
                command.Dispose()
                command = Nothing
                Exit Sub
            End If

            command.CommandText = "Commit"
            command.ExecuteNonQuery()

            dbSet.CloseDB()
            command.Dispose()


        Catch exc As Exception
            MsgBox("Fail to Insert Custom Info : " & exc.Message)
            dbSet.CloseDB()
        End Try
    End Sub

    ''' <summary>
    ''' Recursive. Each call builds an INSERT for the last item, appends it to sqlStrBuilder,
    ''' removes that item from the list and calls itself again until the list is empty. The sql
    ''' argument is overwritten before it is read, and the recursion depth equals the item count.
    ''' </summary>
    Public Function SQLStringBuilder(ByVal cDataList As ArrayList, ByVal sql As String) As String

        ' When called directly with an empty list, this returns whatever the shared builder
        ' already holds, with nothing new added.
        If cDataList.Count = 0 Then
            Return sqlStrBuilder.ToString
        Else
            ' Single quotes are doubled in the text values, so a caption O'Neil becomes 'O''Neil'.
            ' companyID is written unquoted through CStr. The table name is taken from the last
            ' item and used as given.
            sql = "INSERT INTO " & CType(cDataList(cDataList.Count - 1), clsCustomInfoData).customTable & " ([ReserveCol], [Name], [userID], [companyID]) VALUES ('" & _
            Replace(CType(cDataList(cDataList.Count - 1), clsCustomInfoData).reserveCol, "'", "''") & "', '" & _
            Replace(CType(cDataList(cDataList.Count - 1), clsCustomInfoData).labelName, "'", "''") & "', '" & _
            Replace(CType(cDataList(cDataList.Count - 1), clsCustomInfoData).userID, "'", "''") & "', " & _
            CStr(CType(cDataList(cDataList.Count - 1), clsCustomInfoData).companyID) & ") "
            sqlStrBuilder.Append(sql)
            cDataList.RemoveAt(cDataList.Count - 1)
            ' The returned string is ignored, because every level appends to the same builder and
            ' the outermost call reads it once at the end.
            SQLStringBuilder(cDataList, sqlStrBuilder.ToString)
        End If

        Return sqlStrBuilder.ToString

    End Function

    ''' <summary>
    ''' Appends one clsCustomInfoData per row of the label table, ordered by companyID, to the
    ''' infoList field. customTable is copied into each item from the argument, not from the row.
    ''' </summary>
    Public Sub LoadCustomLabel(ByVal customTable As String, ByVal dbSet As DBsetting)

        Dim sqlstr As String = "SELECT companyID, userID, Name, ReserveCol FROM chxDefault." & _
                        customTable & _
                        " ORDER BY companyID"

        Dim myReader As SqlDataReader
        Dim cCustom As clsCustomInfoData

        Try
            dbSet.OpenDB()

            cInfoAdapter.SelectCommand = New SqlCommand(sqlstr, dbSet.DBConnection())

            myReader = cInfoAdapter.SelectCommand.ExecuteReader()


            With myReader
                While .Read()

                    ' A NULL in any of the four columns makes the CInt or CStr conversion throw.
                    ' The catch below then reports it, and rows read before that point stay in
                    ' infoList.
                    cCustom = New clsCustomInfoData()

                    cCustom.customTable = customTable
                    cCustom.companyID = CInt(.Item("companyID"))
                    cCustom.userID = CStr(.Item("userID"))
                    cCustom.labelName = CStr(.Item("Name"))
                    cCustom.reserveCol = CStr(.Item("ReserveCol"))

                    infoList.Add(cCustom)

                End While

            End With

        Catch exc As SqlException
            MsgBox("Fail to load customize label : " & exc.Message)
        Catch e As Exception
            MsgBox("Fail to load customize label : " & e.Message)
        End Try

        ' These two steps sit outside the Try, so they run after both a full load and a caught
        ' failure.
        cInfoAdapter.Dispose()
        dbSet.CloseDB()

    End Sub

    Public Function GetColStrSub() As String
        Dim tmpstr As String = colStrSub.ToString
        Return tmpstr
    End Function

    ''' <summary>
    ''' Reads every caption row into RColList through the shared global connection rather than a
    ''' passed DBsetting. With no ORDER BY, the list order, and so every later column list, follows
    ''' the order the server returns.
    ''' </summary>
    Public Sub RestoreCustomLName(ByVal customTable As String)

        Dim restoreAdapter As New SqlDataAdapter
        Dim myRoReader As SqlDataReader

        Dim sqlRStr As String = "SELECT Name, ReserveCol FROM [chxDefault].[" & _
                        customTable & "]"

        Dim i As Integer

        Dim RColsub As clsReserveCol

        Try
            gobjDBSetting.OpenDB()
            restoreAdapter.SelectCommand = New SqlCommand(sqlRStr, gobjDBSetting.DBConnection())
            myRoReader = restoreAdapter.SelectCommand.ExecuteReader

            ' Indexes are numbered from 1 in read order. The first row read gets 1, the second
            ' gets 2, and so on.
            i = 1
            With myRoReader
                While .Read()

                    RColsub = New clsReserveCol
                    RColsub.SetLName(CStr(.Item("Name")))
                    RColsub.SetRCol(CStr(.Item("ReserveCol")))
                    RColsub.SetIndex(i)

                    RColList.Add(RColsub)

                    i += 1
                End While
            End With

        Catch exc As Exception
            MsgBox("Fail to load customize label : " & exc.Message)
        End Try
        myRoReader = Nothing
        restoreAdapter.Dispose()
        gobjDBSetting.CloseDB()

    End Sub
    'name of the table
    Public Sub ReserveColStr(ByVal entityTable As String)

        ' Example: with entityTable "P" and RColList holding (Colour, R1) then (Size, R2), this
        ' appends "P.[R2] AS ['ex_Size'], P.[R1] AS ['ex_Colour'], " and "P.[R2], P.[R1], ". The
        ' quotes sit inside the brackets, so they become part of the alias name.
        If RColList.Count > 0 Then

            ' Walks backward from the last entry, so i - 1 runs from Count - 1 down to 0.
            For i As Integer = RColList.Count To 1 Step -1

                colStrBuilderAs.Append(entityTable & ".[" & BracketText(CType(RColList(i - 1), clsReserveCol).GetRCol) & "] AS ['ex_" & _
                                 BracketText(CType(RColList(i - 1), clsReserveCol).GetLName) & "'], ")
                colStrBuilder.Append(entityTable & ".[" & BracketText(CType(RColList(i - 1), clsReserveCol).GetRCol) & "], ")


            Next

        End If


    End Sub

    ''' <summary>
    ''' Appends to RColSubArr, which GetRColArr returns as the live list.
    ''' </summary>
    Public Sub SetRColArr(ByVal rcol As String)
        'name of the entitys coloumn name
        RColSubArr.Add(rcol)

    End Sub

    Public Function GetRColArr() As ArrayList
        Return RColSubArr
    End Function

    ''' <summary>
    ''' Appends each reserve column to colStrSub and to RColSubArr in the same backward order as
    ''' ReserveColStr. With an empty RColList the loop runs zero times and nothing changes.
    ''' </summary>
    Public Sub ReserveColStrSub()

        For i As Integer = RColList.Count To 1 Step -1

            colStrSub.Append("[" & BracketText(CType(RColList(i - 1), clsReserveCol).GetRCol) & "], ")

            SetRColArr("[" & BracketText(CType(RColList(i - 1), clsReserveCol).GetRCol))
        Next

    End Sub

    ''' <summary>
    ''' Doubles each closing bracket so a name can sit inside a bracket-delimited identifier; "a]b"
    ''' becomes "a]]b".
    ''' </summary>
    Private Shared Function BracketText(ByVal value As String) As String
        Return Replace(value, "]", "]]")
    End Function


    ''' <summary>Where custom-field labels are kept: Standard is the program's own database.</summary>
    Public Enum InternalMode
        Standard
    End Enum

    ''' <summary>
    ''' The mode value is never read. This overload exists so a call passing an InternalMode
    ''' resolves here instead of to the DBsetting overload, and it always works on g_DbConnection.
    ''' </summary>
    Public Sub DeleteCustomInfo(ByVal customTable As String, ByVal mode As InternalMode)
        DeleteCustomInfo(customTable, g_DbConnection)
    End Sub

    ''' <summary>
    ''' As with the delete overload, mode is ignored and the batch goes through g_DbConnection.
    ''' </summary>
    Public Sub InsertCustomInfo(ByVal cDataList As ArrayList, ByVal mode As InternalMode)
        InsertCustomInfo(cDataList, g_DbConnection)
    End Sub

    ''' <summary>The database the custom fields are restored from.</summary>
    Private ReadOnly Property gobjDBSetting As DBsetting
        Get
            ' Read anew on each access, so the OpenDB, SelectCommand and CloseDB calls in
            ' RestoreCustomLName all act on whatever object the global holds at that moment.
            Return g_DbConnection
        End Get
    End Property

    ' The columns of a customer record (table CustomerInfo, which the customer screen writes) as
    ' the document screens read them to fill a document's customer, bill-to and ship-to fields.
    ''' <summary>The prefix of the customer's reserve columns: none, they carry the reserve fields' names.</summary>
    Public Const CCUSTNAME As String = ""
    ''' <summary>
    ''' Values are bare column names with no brackets or table prefix, so any query that uses them
    ''' must add its own qualification.
    ''' </summary>
    Public Const CPHONE As String = "strPhoneNo"
    Public Const CFAX As String = "strFaxNo"
    Public Const CCONTACT As String = "strContactPerson"
    Public Const CADDDOOR As String = "strStreet1"
    Public Const CADDBLDGN As String = "strStreet2"
    Public Const CADDSTREET As String = "strStreet3"
    Public Const CADDTOWN As String = "strStreet4"
    Public Const CADDCITY As String = "strCity"
    Public Const CADDSTATE As String = "strState"
    Public Const CADDCODE As String = "strPostCode"
    Public Const CADDCOUNTRY As String = "strCountry"
    ''' <summary>
    ''' Currency, payment term and sales assignee hold codes or names rather than address lines, but
    ''' they are read from the same customer row.
    ''' </summary>
    Public Const CCURRCODE As String = "strCustCurr"
    Public Const CPTERMCODE As String = "strPaymentTerm"
    Public Const CSALESASSIGNEE As String = "SalesPerson"
    ' The ship-to (delivery) address.
    Public Const CDADDDOOR As String = "ShipAddress1"
    Public Const CDADDBLDGN As String = "ShipAddress2"
    Public Const CDADDSTREET As String = "ShipAddress3"
    Public Const CDADDTOWN As String = "ShipAddress4"
    Public Const CDADDCITY As String = "ShipCity"
    Public Const CDADDSTATE As String = "ShipState"
    Public Const CDADDCODE As String = "ShipPostCode"
    Public Const CDADDCOUNTRY As String = "ShipCountry"
    ''' <summary>
    ''' The ship-to contact and phone are separate columns from CCONTACT and CPHONE, so a document
    ''' can carry a different delivery contact.
    ''' </summary>
    Public Const CDCONTACT As String = "ShipContactPerson"
    Public Const CDPHONE As String = "ShipPhoneNo"
End Class

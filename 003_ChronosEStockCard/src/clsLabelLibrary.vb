''' <summary>
''' Queues label relationship, active-label and label-format rows in memory, then writes them to SQL
''' Server in one transaction when Save is called. Callers add rows through the three Add methods,
''' which only append to private ArrayLists. Save opens the connection from the DBsetting given to
''' the constructor, empties CPLABELLIBRARY, and sends one text batch per queue in the order
''' relationship, active, format. Each queue is cleared as its batch is built, so a row is sent at
''' most once. A batch whose ExecuteNonQuery gives -1 rolls back everything done in the call and
''' Save returns a message; otherwise it commits and returns the empty string.
''' </summary>
Public Class clsLabelLibrary

    ''' <summary>
    ''' Kept for the object's lifetime; Save opens it at the start and closes it before each of its
    ''' returns.
    ''' </summary>
    Private dbConn As DBsetting                 'for update Label to DB
    ''' <summary>
    ''' Filled by AddLabelRelationTable and drained by Save; holds boxed LabelRelTable values that
    ''' Save unboxes with CType.
    ''' </summary>
    Private aryLabelRelTable As ArrayList       'for update Label LabelPrintRelTable
    ''' <summary>
    ''' Filled by AddActiveLabelTable and drained by Save in the second batch.
    ''' </summary>
    Private aryLabelActiveTable As ArrayList    'for update Label LabelActiveTable
    ''' <summary>
    ''' Filled by AddLabelFormatTable and drained by Save in the last batch.
    ''' </summary>
    Private aryLabelFormat As ArrayList         'for update Label FormatTable

    'define the structor for label relationship table
    Public Structure LabelRelTable
        Public strOperation As String
        Public strPrinterName As String
        Public strLabelName As String
        Public intCompanyID As Integer
        Public intStatus As Integer
        ''' <summary>
        ''' Chooses the statement Save builds. Delete removes rows with this operation and company.
        ''' Modified rewrites strOperation on every row of the company. Any other value inserts the
        ''' row unless one with the same operation and company already exists.
        ''' </summary>
        Public strType As DataSetOperation
    End Structure

    'define the structure for label active table
    Public Structure LabelActiveTable
        Public strLabelName As String
        Public strOperation As String
        Public dtLastModified As Date
        Public intCompanyID As Integer
        ''' <summary>
        ''' Only Delete and Modified produce SQL in Save; a row queued with any other value is
        ''' cleared from the queue without being written.
        ''' </summary>
        Public strType As DataSetOperation
    End Structure

    'define the structure for label format table
    Public Structure LabelFormatTable
        Public intLabelID As Integer
        Public StrPrintItemType As String
        Public intPosX As Single
        Public intPosY As Single
        Public intFontSize As Integer
        Public intPaperHeight As Single
        Public intPaperWidth As Single
        Public intCharLimit As Single
        Public strOrientation As String
        Public intPictureOid As Long
        Public strFreeText As String
        Public strFontType As String
        ''' <summary>
        ''' Save takes the name and company from the first queued format row only, upper-cased and
        ''' trimmed, to delete the stored format rows. Rows for other labels queued in the same call
        ''' get no delete of their own.
        ''' </summary>
        Public strLabelName As String
        Public intCompanyID As Integer
        Public bPrintbarCode As Boolean
        Public strLabelType As String
        Public strPrinterName As String
        ''' <summary>
        ''' Besides being inserted, this value, upper-cased, names the CPLABELLIBRARYPICTURE rows
        ''' that Save deletes after each format insert.
        ''' </summary>
        Public strPrintFuncType As String
        Public lngLabelOID As Long
        Public strPaperSource As String
        Public strPaperOrientation As String

    End Structure

    ''' <summary>
    ''' Keeps the given DBsetting and starts with three empty queues; nothing touches the database
    ''' until Save.
    ''' </summary>
    Public Sub New(ByRef dbSetting As DBsetting)
        dbConn = dbSetting
        aryLabelRelTable = New ArrayList
        aryLabelActiveTable = New ArrayList
        aryLabelFormat = New ArrayList
    End Sub

    'save new label relationship table
    Public Sub AddLabelRelationTable(ByVal RelRow As LabelRelTable)
        ' Rows are applied in the order they are added, because Save concatenates them into a
        ' single batch.
        aryLabelRelTable.Add(RelRow)
    End Sub

    'save new label active table
    Public Sub AddActiveLabelTable(ByVal ActiveTableRow As LabelActiveTable)
        ' Written in the order added, after every relationship row of the same Save call.
        aryLabelActiveTable.Add(ActiveTableRow)
    End Sub

    'save new label format
    Public Sub AddLabelFormatTable(ByVal NewLabelFormat As LabelFormatTable)
        ' Every queued format row becomes an insert. Add all rows of one label together, since the
        ' first row decides which stored rows are removed.
        aryLabelFormat.Add(NewLabelFormat)
    End Sub


    ''' <summary>
    ''' Runs the opening delete and up to three batches on one command and connection, in a fixed
    ''' order: relationship, active, format. A batch is skipped when its queue yields no SQL.
    ''' Returns the empty string after commit, or the message of the first batch whose
    ''' ExecuteNonQuery gives -1, after rolling back.
    ''' </summary>
    Public Function Save() As String
        Dim strSQL As New System.Text.StringBuilder
        Dim dbComm As SqlClient.SqlCommand
        Dim intResult As Integer

        ' Opened first so that the transaction begun below and every batch after it run on the
        ' same connection.
        dbConn.OpenDB()
        dbComm = New SqlClient.SqlCommand

        dbComm.CommandType = CommandType.Text
        dbComm.Connection = dbConn.DBConnection
        ' This runs alone before any queued row and opens the transaction that the commit or
        ' rollback below ends. After Save, every row in CPLABELLIBRARY comes from a row queued
        ' with an insert type in this call.
        dbComm.CommandText = "begin tran delete from CPLABELLIBRARY"
        dbComm.ExecuteNonQuery()

        '////////////////////////////////////////////////////////////////////////
        'For Label Relationship Table

        If aryLabelRelTable.Count > 0 Then
            ' Each row appends one statement to the same StringBuilder, so the whole queue runs as
            ' one batch in queue order.
            For Each table In aryLabelRelTable

                If table IsNot Nothing Then
                    Dim RelTable As LabelRelTable = CType(table, LabelRelTable)

                    If RelTable.strType = DataSetOperation.Delete Then

                        strSQL.Append("delete from CPLABELLIBRARY where ")
                        strSQL.Append("strOperation='" & SQLEscape(RelTable.strOperation) & "'")
                        strSQL.Append(" and intCompanyID=" & RelTable.intCompanyID & " ")

                    ElseIf RelTable.strType = DataSetOperation.Modified Then

                        strSQL.Append("update CPLABELLIBRARY set ")
                        strSQL.Append("strOperation='" & SQLEscape(RelTable.strOperation) & "'")
                        ' The where clause filters on company only, so every row of that company
                        ' gets the new operation.
                        strSQL.Append(" where intCompanyID=" & RelTable.intCompanyID & " ")

                    Else
                        ' The existence check runs when this statement executes, so it sees rows
                        ' inserted earlier in the same batch. Example: two insert rows with
                        ' operation 'PO' and company 3 give two guarded inserts; the second finds
                        ' the row the first wrote and adds nothing.
                        strSQL.Append("if not exists(select * from CPLABELLIBRARY where ")
                        strSQL.Append("strOperation='" & SQLEscape(RelTable.strOperation) & "'")
                        strSQL.Append(" and intCompanyID=" & RelTable.intCompanyID & ")")
                        strSQL.Append(" insert into CPLABELLIBRARY(strLabelName,intCompanyID,intStatus,strOperation) values (")
                        strSQL.Append("'" & SQLEscape(RelTable.strLabelName) & "'," & RelTable.intCompanyID & ",")
                        ' intStatus goes in as a quoted literal; for example, 1 becomes '1'.
                        strSQL.Append("'" & RelTable.intStatus & "','")
                        strSQL.Append(SQLEscape(RelTable.strOperation))
                        strSQL.Append("') ")
                    End If
                End If

            Next
            ' The queue is emptied before its batch runs, so its rows are gone even when the batch
            ' then fails and Save returns an error.
            aryLabelRelTable.Clear()
        End If

        If strSQL.ToString.Trim <> String.Empty Then

            dbComm.CommandText = strSQL.ToString

            intResult = dbComm.ExecuteNonQuery

            ' Only -1 counts as failure. The transaction opened at the start is rolled back, the
            ' command and connection are released, and the later batches are never sent.
            If intResult = -1 Then
                dbComm.CommandText = "Rollback tran"
                dbComm.ExecuteNonQuery()

                dbComm.Dispose()
                dbConn.CloseDB()
                Return "Fail to update Label relationship Table."
            End If
        End If

        '////////////////////////////////////////////////////////////////////////


        strSQL = New System.Text.StringBuilder
        '////////////////////////////////////////////////////////////////////////
        'For Label Active Table


        If aryLabelActiveTable.Count > 0 Then
            ' Active rows share one batch like the relationship rows and run after them in the
            ' same transaction.
            For Each table In aryLabelActiveTable

                If table IsNot Nothing Then
                    Dim ActiveTable As LabelActiveTable = CType(table, LabelActiveTable)

                    If ActiveTable.strType = DataSetOperation.Delete Then

                        strSQL.Append("delete from CPLABELLIBRARYMaster where ")
                        strSQL.Append("intCompanyID=" & ActiveTable.intCompanyID & " ")
                        strSQL.Append(" and strLabelName='" & SQLEscape(ActiveTable.strLabelName) & "'")
                        strSQL.Append(" and strOperation='" & SQLEscape(ActiveTable.strOperation) & "'")
                        strSQL.Append(" and intCompanyID=" & ActiveTable.intCompanyID & " ")

                    ElseIf ActiveTable.strType = DataSetOperation.Modified Or ActiveTable.strType = DataSetOperation.Modified Then

                        ' The date is sent as quoted text built with the gstrDateFormat pattern.
                        strSQL.Append("update CPLABELLIBRARYMaster set dtLastModified" & "='" & Format(ActiveTable.dtLastModified, gstrDateFormat))
                        ' The match uses strName and strOperation only, so the timestamp changes
                        ' for that name and operation under every company.
                        strSQL.Append("' where strName='" & SQLEscape(ActiveTable.strLabelName) & "' and strOperation='" & SQLEscape(ActiveTable.strOperation) & "'")
                        strSQL.Append(" ")

                    End If
                End If

            Next
            aryLabelActiveTable.Clear()
        End If


        If strSQL.ToString.Trim <> String.Empty Then

            dbComm.CommandText = strSQL.ToString

            intResult = dbComm.ExecuteNonQuery

            If intResult = -1 Then
                dbComm.CommandText = "Rollback tran"
                dbComm.ExecuteNonQuery()

                dbComm.Dispose()
                dbConn.CloseDB()
                Return "Fail to update Label Active Table."
            End If
        End If

        '////////////////////////////////////////////////////////////////////////


        strSQL = New System.Text.StringBuilder
        '////////////////////////////////////////////////////////////////////////
        'for Label Format Table


        If aryLabelFormat.Count > 0 Then

            Dim LabelFormatRow As LabelFormatTable
            ' An indexed loop, so the first row can be told apart: it alone prefixes the batch
            ' with the delete of stored format rows.
            For intRow As Integer = 0 To aryLabelFormat.Count - 1
                LabelFormatRow = CType(aryLabelFormat(intRow), LabelFormatTable)

                If intRow = 0 Then
                    ' Example: a first row with strLabelName ' Box ' and company 2 yields delete
                    ' ... where strName='BOX' and intCompanyID=2, clearing that label's old rows
                    ' before the new ones go in.
                    strSQL.Append("delete from CPLABELLIBRARYFORMAT where strName='" & SQLEscape(LabelFormatRow.strLabelName.ToUpper.Trim) & "'")
                    strSQL.Append(" and intCompanyID=" & LabelFormatRow.intCompanyID & " ")
                    strSQL.Append("insert into CPLABELLIBRARYFORMAT(intLabelID,intPosX,intPosY,intFontSize")
                    strSQL.Append(",intPaperWidth,intPaperHeight,intCharLimit,strOrientation")
                    strSQL.Append(",intPictureOid,strFreeText,bPrintbarCode,strName")
                    strSQL.Append(",strFontType,strLabelType,intCompanyID,strPrinterName")
                    strSQL.Append(",strPrintFuncType,lngLabelOID,strPaperSource,strPaperOrientation")
                    strSQL.Append(",strPrintItemType) values(")
                    strSQL.Append(LabelFormatRow.intLabelID)
                    strSQL.Append(",")
                    strSQL.Append(LabelFormatRow.intPosX)
                    strSQL.Append(",")
                    strSQL.Append(LabelFormatRow.intPosY)
                    strSQL.Append(",")
                    strSQL.Append(LabelFormatRow.intFontSize)
                    strSQL.Append(",")
                    strSQL.Append(LabelFormatRow.intPaperWidth)
                    strSQL.Append(",")
                    strSQL.Append(LabelFormatRow.intPaperHeight)
                    strSQL.Append(",")
                    strSQL.Append(LabelFormatRow.intCharLimit)
                    strSQL.Append(",'")
                    strSQL.Append(SQLEscape(LabelFormatRow.strOrientation))
                    strSQL.Append("',")
                    strSQL.Append(LabelFormatRow.intPictureOid)
                    strSQL.Append(",'")
                    strSQL.Append(SQLEscape(LabelFormatRow.strFreeText))
                    strSQL.Append("',")

                    ' The Boolean is written as 0 or 1.
                    If LabelFormatRow.bPrintbarCode = False Then
                        strSQL.Append(0)
                    Else
                        strSQL.Append(1)
                    End If

                    ' The N prefix sends the label name as a Unicode literal. Printer name and
                    ' print function type get the same prefix; the other text columns do not.
                    strSQL.Append(",N'")
                    strSQL.Append(SQLEscape(LabelFormatRow.strLabelName))
                    strSQL.Append("','")
                    strSQL.Append(SQLEscape(LabelFormatRow.strFontType))
                    strSQL.Append("','")
                    strSQL.Append(SQLEscape(LabelFormatRow.strLabelType))
                    strSQL.Append("',")
                    strSQL.Append(LabelFormatRow.intCompanyID)
                    strSQL.Append(",N'")
                    strSQL.Append(SQLEscape(LabelFormatRow.strPrinterName))
                    strSQL.Append("',N'")
                    strSQL.Append(SQLEscape(LabelFormatRow.strPrintFuncType))
                    strSQL.Append("',")
                    strSQL.Append(LabelFormatRow.lngLabelOID)
                    strSQL.Append(",'")
                    strSQL.Append(SQLEscape(LabelFormatRow.strPaperSource))
                    strSQL.Append("','")
                    strSQL.Append(SQLEscape(LabelFormatRow.strPaperOrientation))
                    strSQL.Append("','")
                    strSQL.Append(SQLEscape(LabelFormatRow.StrPrintItemType))
                    ' Each inserted row is followed by a delete from CPLABELLIBRARYPICTURE keyed
                    ' on the row's upper-cased strPrintFuncType; in this first-row branch the
                    ' escaped text is also trimmed.
                    strSQL.Append("') delete from CPLABELLIBRARYPICTURE where strName='" & SQLEscape(LabelFormatRow.strPrintFuncType.ToUpper).Trim & "' ")
                Else
                    ' Same insert as for the first row, without the leading delete of stored
                    ' format rows.
                    strSQL.Append("insert into CPLABELLIBRARYFORMAT(intLabelID,intPosX,intPosY,intFontSize")
                    strSQL.Append(",intPaperWidth,intPaperHeight,intCharLimit,strOrientation")
                    strSQL.Append(",intPictureOid,strFreeText,bPrintbarCode,strName")
                    strSQL.Append(",strFontType,strLabelType,intCompanyID,strPrinterName")
                    strSQL.Append(",strPrintFuncType,lngLabelOID,strPaperSource,strPaperOrientation")
                    strSQL.Append(",strPrintItemType) values(")
                    strSQL.Append(LabelFormatRow.intLabelID)
                    strSQL.Append(",")
                    strSQL.Append(LabelFormatRow.intPosX)
                    strSQL.Append(",")
                    strSQL.Append(LabelFormatRow.intPosY)
                    strSQL.Append(",")
                    strSQL.Append(LabelFormatRow.intFontSize)
                    strSQL.Append(",")
                    strSQL.Append(LabelFormatRow.intPaperWidth)
                    strSQL.Append(",")
                    strSQL.Append(LabelFormatRow.intPaperHeight)
                    strSQL.Append(",")
                    strSQL.Append(LabelFormatRow.intCharLimit)
                    strSQL.Append(",'")
                    strSQL.Append(SQLEscape(LabelFormatRow.strOrientation))
                    strSQL.Append("',")
                    strSQL.Append(LabelFormatRow.intPictureOid)
                    strSQL.Append(",'")
                    strSQL.Append(SQLEscape(LabelFormatRow.strFreeText))
                    strSQL.Append("',")

                    If LabelFormatRow.bPrintbarCode = False Then
                        strSQL.Append(0)
                    Else
                        strSQL.Append(1)
                    End If

                    strSQL.Append(",N'")
                    strSQL.Append(SQLEscape(LabelFormatRow.strLabelName))
                    strSQL.Append("','")
                    strSQL.Append(SQLEscape(LabelFormatRow.strFontType))
                    strSQL.Append("','")
                    strSQL.Append(SQLEscape(LabelFormatRow.strLabelType))
                    strSQL.Append("',")
                    strSQL.Append(LabelFormatRow.intCompanyID)
                    strSQL.Append(",N'")
                    strSQL.Append(SQLEscape(LabelFormatRow.strPrinterName))
                    strSQL.Append("',N'")
                    strSQL.Append(SQLEscape(LabelFormatRow.strPrintFuncType))
                    strSQL.Append("',")
                    strSQL.Append(LabelFormatRow.lngLabelOID)
                    strSQL.Append(",'")
                    strSQL.Append(SQLEscape(LabelFormatRow.strPaperSource))
                    strSQL.Append("','")
                    strSQL.Append(SQLEscape(LabelFormatRow.strPaperOrientation))
                    strSQL.Append("','")
                    strSQL.Append(SQLEscape(LabelFormatRow.StrPrintItemType))
                    ' Here the print function type is upper-cased but not trimmed before it is
                    ' matched against picture rows.
                    strSQL.Append("') delete from CPLABELLIBRARYPICTURE where strName='" & SQLEscape(LabelFormatRow.strPrintFuncType.ToUpper) & "' ")

                End If
            Next
        End If

        ' Cleared outside the count check; clearing an empty list has no effect.
        aryLabelFormat.Clear()

        If strSQL.ToString.Trim <> String.Empty Then

            dbComm.CommandText = strSQL.ToString

            intResult = dbComm.ExecuteNonQuery

            ' A -1 from this batch ends Save like the earlier ones, so the opening delete of
            ' CPLABELLIBRARY is undone too.
            If intResult = -1 Then
                dbComm.CommandText = "Rollback tran"
                dbComm.ExecuteNonQuery()

                dbComm.Dispose()
                dbConn.CloseDB()
                Return "Fail to update Label Format Table."
            End If
        End If
        '////////////////////////////////////////////////////////////////////////
        dbComm.CommandText = "commit tran"
        dbComm.ExecuteNonQuery()
        dbConn.CloseDB()
        dbComm.Dispose()
        ' The empty string equals EditState.Success.
        Return String.Empty

    End Function

    ''' <summary>Text safe between single quotes in the SQL text.</summary>
    Private Function SQLEscape(ByVal value As Object) As String
        ' Every quoted text value that Save builds into its SQL passes through here.
        Return FixQuote(value)
    End Function

    ''' <summary>
    ''' What Save returns: the empty text when every batch ran, else the message naming the batch
    ''' that failed (relationship, active or format rows).
    ''' </summary>
    Public NotInheritable Class EditState
        Public Const Success As String = ""
        ''' <summary>
        ''' Equals the text Save returns when the relationship batch gives -1.
        ''' </summary>
        Public Const Duplicate As String = "Fail to update Label relationship Table."
        ''' <summary>
        ''' Equals the text Save returns when the active-label batch gives -1.
        ''' </summary>
        Public Const DataExists As String = "Fail to update Label Active Table."
        ''' <summary>
        ''' Equals the text Save returns when the format batch gives -1.
        ''' </summary>
        Public Const Failed As String = "Fail to update Label Format Table."
    End Class

End Class

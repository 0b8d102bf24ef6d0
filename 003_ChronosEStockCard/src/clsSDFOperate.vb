' Manages a local SQL Server Compact file, mDatabase.sdf, in the folder given by
' clsCommon.GlobalDownPath, and builds the offline IN, OUT, Stock Transfer and Cycle Count tables
' in it. Column definitions start in four name-to-type dictionaries filled by initOfflineColumns
' and extended by AddAddInfoToHash. GenerateCreateTable and GenerateAddInfoStr turn them into SQL
' text, which the Create...Offline methods run as CREATE TABLE statements. The methods that run
' SQL share one SqlCeConnection, opening it before their statement and closing it after.
' CreateSDFDatabase must make the file before any of them runs, and failures are shown through
' MsgBox rather than thrown.
Imports System.Data.SqlServerCe
Imports System.Text
Public Class clsSDFOperate

    Dim strDBName As String = "mDatabase.sdf"
    ''' <summary>
    ''' Path.Combine with a single argument returns it unchanged, so this is just the download
    ''' folder; it must already exist for the file to be created.
    ''' </summary>
    Dim DBfolder As String = IO.Path.Combine(clsCommon.GlobalDownPath)
    ''' <summary>
    ''' Full file path, built as folder plus a backslash plus the file name. Fields initialise in
    ''' declaration order, so this is set before conSDFDB below calls ConnectionString and reads it.
    ''' </summary>
    Dim CreateDatabase As String = String.Concat(DBfolder, "\", strDBName)
    ''' <summary>
    ''' New does not open the connection: CreateSDFDatabase makes the file first, and each method
    ''' that uses it opens it (openCon).
    ''' </summary>
    Public Sub New()
    End Sub
    Dim sql As New StringBuilder
    ''' <summary>
    ''' The one connection used by every statement-running method. It is built during field
    ''' initialisation but not opened until openCon runs.
    ''' </summary>
    Private conSDFDB As New SqlCeConnection(ConnectionString())

    ''' <summary>
    ''' Each list backs the public property of the same prefix below, which gets and sets the field
    ''' directly with no copy or check.
    ''' </summary>
    Private alINInsert As ArrayList
    Private alOUTInsert As ArrayList
    Private alStockInfoInsert As ArrayList
    Private alStockTransferInsert As ArrayList
    Private alCycleCountInsert As ArrayList
    Public Property IN_strInsert() As ArrayList
        Get
            Return alINInsert
        End Get
        Set(ByVal value As ArrayList)
            alINInsert = value
        End Set
    End Property
    Public Property OUT_strInsert() As ArrayList
        Get
            Return alOUTInsert
        End Get
        Set(ByVal value As ArrayList)
            alOUTInsert = value
        End Set
    End Property
    Public Property StockInfo_strInsert() As ArrayList
        Get
            Return alStockInfoInsert
        End Get
        Set(ByVal value As ArrayList)
            alStockInfoInsert = value
        End Set
    End Property
    Public Property StockTransfer_strInsert() As ArrayList
        Get
            Return alStockTransferInsert
        End Get
        Set(ByVal value As ArrayList)
            alStockTransferInsert = value
        End Set
    End Property
    Public Property CycleCount_strInsert() As ArrayList
        Get
            Return alCycleCountInsert
        End Get
        Set(ByVal value As ArrayList)
            alCycleCountInsert = value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds the database file from scratch and returns True on success. It returns False, after
    ''' showing the message, if anything fails, such as a missing folder or a locked file.
    ''' </summary>
    Public Function CreateSDFDatabase() As Boolean

        Try
            ' Closes the shared connection first, so this class is not holding the file open when
            ' it is deleted.
            closeCon()
            ' SqlCeEngine.CreateDatabase fails if the file already exists, so any earlier file and
            ' all its tables are removed first.
            If (IO.File.Exists(CreateDatabase)) Then
                IO.File.Delete(CreateDatabase)
            End If
            ' The engine uses the same connection string as conSDFDB, so the new file is exactly
            ' the one the table methods will later open.
            Using en As SqlCeEngine = New SqlCeEngine(ConnectionString())
                en.CreateDatabase()
            End Using
        Catch ex As Exception
            MsgBox("Create database error: " & ex.Message)
            Return False
        End Try
        Return True

    End Function

    ''' <summary>
    ''' Creates a two-column name/value table of varchar(20) columns. The name is bracketed with any
    ''' ] doubled, so a name such as "a]b" becomes [a]]b]. Errors are shown, not thrown, and the
    ''' Finally block always closes the connection.
    ''' </summary>
    Public Sub CreateSettingTable(ByVal tablename As String)

        '====create table SDF======
        Dim strCreate As String = "CREATE TABLE [" & tablename.Replace("]", "]]") & "] ( [c-name] varchar(20) NULL,[c-value] varchar(20) NULL)"
        Dim cmd As SqlCeCommand

        Try
            openCon()

            cmd = New SqlCeCommand(strCreate, conSDFDB)
            Using cmd
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            MsgBox("Creating table error: " & ex.Message)
        Finally
            closeCon()
        End Try

    End Sub

    ''' <summary>
    ''' Column name to SQL type (or label) per offline table. Keys are compared case-sensitively by
    ''' the default string comparer.
    ''' </summary>
    Dim dctMIN As New Dictionary(Of String, String)
    Dim dctMOUT As New Dictionary(Of String, String)
    Dim dctMSTOCKTRANSFER As New Dictionary(Of String, String)
    Dim dctMcyclecount As New Dictionary(Of String, String)

    ''' <summary>
    ''' Fills the base columns of each offline table. Dictionary.Add throws on a duplicate key, so a
    ''' second call on the same instance fails at the first Add; call it once, before
    ''' AddAddInfoToHash.
    ''' </summary>
    Public Sub initOfflineColumns()
        '====IN==========
        dctMIN.Add("Serialcode", "varchar(100)")
        dctMIN.Add("Brand", "varchar(50)")
        dctMIN.Add("Description", "varchar(100)")
        dctMIN.Add("Model", "varchar(50)")
        dctMIN.Add("ProductCode", "varchar(50)")
        dctMIN.Add("ProjectCode", "varchar(50)")
        dctMIN.Add("DepartmentCode", "varchar(50)")
        dctMIN.Add("WarehouseCode", "varchar(50)")
        dctMIN.Add("Quantity", "decimal(18,3)")
        dctMIN.Add("GoodQty", "decimal(18,3)")
        dctMIN.Add("BadQty", "decimal(18,3)")

        '====OUT==========
        dctMOUT.Add("Serialcode", "varchar(100)")
        dctMOUT.Add("Brand", "varchar(50)")
        dctMOUT.Add("Description", "varchar(100)")
        dctMOUT.Add("Model", "varchar(50)")
        dctMOUT.Add("ProductCode", "varchar(50)")
        dctMOUT.Add("ProjectCode", "varchar(50)")
        dctMOUT.Add("DepartmentCode", "varchar(50)")
        dctMOUT.Add("WarehouseCode", "varchar(50)")
        dctMOUT.Add("Quantity", "decimal(18,3)")
        dctMOUT.Add("GoodQty", "decimal(18,3)")

        '====Stock Transfer==========
        dctMSTOCKTRANSFER.Add("Serialcode", "varchar(100)")
        dctMSTOCKTRANSFER.Add("ProductCode", "varchar(50)")
        dctMSTOCKTRANSFER.Add("Brand", "varchar(50)")
        dctMSTOCKTRANSFER.Add("Description", "varchar(100)")
        dctMSTOCKTRANSFER.Add("Model", "varchar(50)")
        dctMSTOCKTRANSFER.Add("ProjectCode", "varchar(50)")
        dctMSTOCKTRANSFER.Add("DepartmentCode", "varchar(50)")
        dctMSTOCKTRANSFER.Add("FromWarehouse", "varchar(50)")
        dctMSTOCKTRANSFER.Add("ToWarehouse", "varchar(50)")
        dctMSTOCKTRANSFER.Add("Quantity", "decimal(18,3)")
        dctMSTOCKTRANSFER.Add("GoodQty", "decimal(18,3)")
        dctMSTOCKTRANSFER.Add("BadQty", "decimal(18,3)")

        '====Cycle Count==========
        dctMcyclecount.Add("ProductCode", "varchar(50)")
        dctMcyclecount.Add("Brand", "varchar(50)")
        dctMcyclecount.Add("Description", "varchar(100)")
        dctMcyclecount.Add("Model", "varchar(50)")
        dctMcyclecount.Add("Serialcode", "varchar(100)")
        dctMcyclecount.Add("ProjectCode", "varchar(50)")
        dctMcyclecount.Add("DepartmentCode", "varchar(50)")
        dctMcyclecount.Add("WarehouseCode", "varchar(50)")
        dctMcyclecount.Add("POCode", "varchar(50)")
        dctMcyclecount.Add("BadQty", "decimal(18,3)")
        dctMcyclecount.Add("Issue", "decimal(18,3)")


    End Sub


    ''' <summary>
    ''' Adds extra columns to the dictionary chosen by table.TableName, which must be exactly "IN",
    ''' "OUT", "Stock Transfer" or "Cycle Count"; any other name changes nothing. Each row needs
    ''' cAddCode and cAddName columns. The key added is the cAddName text and the value is the fixed
    ''' label for its code.
    ''' </summary>
    Public Sub AddAddInfoToHash(ByVal table As DataTable)
        ' Code and Name are declared once, outside the row loops, so they carry over between rows.
        ' A row whose cAddCode matches no case keeps the previous pair, which ContainsKey then
        ' skips as already present.
        Dim Code As String = ""
        Dim Name As String = ""

        Select Case table.TableName
            Case "IN"
                For Each rowINAddInfo As DataRow In table.Rows
                    Select Case rowINAddInfo.Item("cAddCode").ToString
                        Case "837CINCH01"
                            Code = rowINAddInfo.Item("cAddName").ToString
                            Name = "Chassis #"
                        Case "837CINM01"
                            Code = rowINAddInfo.Item("cAddName").ToString
                            Name = "Engine #"
                        Case "837CINP01"
                            Code = rowINAddInfo.Item("cAddName").ToString
                            Name = "Brand"
                        Case "837CINP04"
                            Code = rowINAddInfo.Item("cAddName").ToString
                            Name = "Model"
                        Case "837CINP05"
                            Code = rowINAddInfo.Item("cAddName").ToString
                            Name = "Color1"
                    End Select
                    ' Rows with a blank name or no label are skipped. Because And does not
                    ' short-circuit, both trims always run.
                    If Code.Trim.ToString <> String.Empty And Name.Trim.ToString <> String.Empty Then
                        ' A cAddName already present as a key, including a base column such as
                        ' "Brand" from initOfflineColumns, is left as it was.
                        If Not dctMIN.ContainsKey(Code) Then
                            dctMIN.Add(Code, Name)
                        End If
                    End If
                Next
            Case "OUT"
                For Each rowOUTAddInfo As DataRow In table.Rows
                    Select Case rowOUTAddInfo.Item("cAddCode").ToString
                        Case "837COCH01"
                            Code = rowOUTAddInfo.Item("cAddName").ToString
                            Name = "Chassis #"
                        Case "837COM01"
                            Code = rowOUTAddInfo.Item("cAddName").ToString
                            Name = "Engine #"
                        Case "837COP01"
                            Code = rowOUTAddInfo.Item("cAddName").ToString
                            Name = "Brand"
                        Case "837COP04"
                            Code = rowOUTAddInfo.Item("cAddName").ToString
                            Name = "Model"
                        Case "837COP05"
                            Code = rowOUTAddInfo.Item("cAddName").ToString
                            Name = "Color1"
                    End Select
                    If Code.Trim.ToString <> String.Empty And Name.Trim.ToString <> String.Empty Then
                        If Not dctMOUT.ContainsKey(Code) Then
                            dctMOUT.Add(Code, Name)
                        End If
                    End If
                Next
            Case "Stock Transfer"
                For Each rowST As DataRow In table.Rows
                    Select Case rowST.Item("cAddCode").ToString
                        Case "837CTCH01"
                            Code = rowST.Item("cAddName").ToString
                            Name = "Chassis #"
                        Case "837CTM01"
                            Code = rowST.Item("cAddName").ToString
                            Name = "Engine #"
                        Case "837CTP01"
                            Code = rowST.Item("cAddName").ToString
                            Name = "Brand"
                        Case "837CTP04"
                            Code = rowST.Item("cAddName").ToString
                            Name = "Model"
                        Case "837CTP05"
                            Code = rowST.Item("cAddName").ToString
                            Name = "Color1"
                    End Select
                    If Code.Trim.ToString <> String.Empty And Name.Trim.ToString <> String.Empty Then
                        If Not dctMSTOCKTRANSFER.ContainsKey(Code) Then
                            dctMSTOCKTRANSFER.Add(Code, Name)
                        End If
                    End If
                Next
            Case "Cycle Count"
                For Each rowCC As DataRow In table.Rows
                    Select Case rowCC.Item("cAddCode").ToString
                        Case "837CYCH01"
                            Code = rowCC.Item("cAddName").ToString
                            Name = "Chassis #"
                        Case "837CYCM01"
                            Code = rowCC.Item("cAddName").ToString
                            Name = "Engine #"
                        Case "837CYCP01"
                            Code = rowCC.Item("cAddName").ToString
                            Name = "Brand"
                        Case "837CYCP04"
                            Code = rowCC.Item("cAddName").ToString
                            Name = "Model"
                        Case "837CYCP05"
                            Code = rowCC.Item("cAddName").ToString
                            Name = "Color1"
                    End Select
                    If Code.Trim.ToString <> String.Empty And Name.Trim.ToString <> String.Empty Then
                        If Not dctMcyclecount.ContainsKey(Code) Then
                            dctMcyclecount.Add(Code, Name)
                        End If
                    End If
                Next
        End Select
    End Sub


    ''' <summary>
    ''' These getters return the live dictionaries, not copies, so changes a caller makes show up in
    ''' later calls on this instance.
    ''' </summary>
    Public Function GetINOfflineList() As Dictionary(Of String, String)
        Return dctMIN
    End Function
    Public Function GetOUTOfflineList() As Dictionary(Of String, String)
        Return dctMOUT
    End Function
    Public Function GetStockTransferOfflineList() As Dictionary(Of String, String)
        Return dctMSTOCKTRANSFER
    End Function
    Public Function GetCycleCountOfflineList() As Dictionary(Of String, String)
        Return dctMcyclecount
    End Function

    ''' <summary>
    ''' Writes each entry as "[name] type," in the dictionary's enumeration order and turns the last
    ''' comma into ")". For {"A":"int","B":"x"} the result is "[A] int,[B] x)". It has no opening
    ''' parenthesis, and an empty dictionary gives "".
    ''' </summary>
    Public Function GenerateCreateTable(list As Dictionary(Of String, String)) As String
        Dim sbCreateTable As New StringBuilder
        For Each kvp As KeyValuePair(Of String, String) In list
            sbCreateTable.Append(QuoteIdentifier(kvp.Key))
            sbCreateTable.Append(" ")
            sbCreateTable.Append(kvp.Value)
            sbCreateTable.Append(",")
        Next
        ' The length check stops an empty dictionary from writing ")" at index -1.
        If sbCreateTable.Length <> 0 Then
            sbCreateTable(sbCreateTable.Length - 1) = ")"c
        End If
        Return sbCreateTable.ToString
    End Function

    '========StockInfo/StockTransfer====

    Public Function GenerateAddInfoStr(addinfo As DataTable) As String
        ' Builds the tail of a column list whose opening "(" is already written. No rows gives
        ' just ")". Otherwise a leading comma is followed by one "[cAddName] varchar(50)," per
        ' matching row, and the last character becomes ")". For two matching rows named Chassis
        ' and Engine this gives ",[Chassis] varchar(50),[Engine] varchar(50))".
        Dim sbCreateTable As New StringBuilder
        If addinfo.Rows.Count = 0 Then
            sbCreateTable.Append(")")
        Else
            sbCreateTable.Append(",")
            For Each drINFO As DataRow In addinfo.Rows
                ' Only the five codes listed here are matched, whichever table the rows belong to.
                ' If rows exist but none match, the lone comma is replaced and the result is ")".
                Select Case drINFO("cAddCode").ToString
                    Case "837CINCH01"
                        sbCreateTable.Append(QuoteIdentifier(drINFO("cAddName").ToString) & " varchar(50),")
                    Case "837CINM01"
                        sbCreateTable.Append(QuoteIdentifier(drINFO("cAddName").ToString) & " varchar(50),")
                    Case "837CINP01"
                        sbCreateTable.Append(QuoteIdentifier(drINFO("cAddName").ToString) & " varchar(50),")
                    Case "837CINP04"
                        sbCreateTable.Append(QuoteIdentifier(drINFO("cAddName").ToString) & " varchar(50),")
                    Case "837CINP05"
                        sbCreateTable.Append(QuoteIdentifier(drINFO("cAddName").ToString) & " varchar(50),")
                End Select
            Next
            sbCreateTable(sbCreateTable.Length - 1) = ")"c
        End If

        Return sbCreateTable.ToString
    End Function

    ''' <summary>
    ''' Runs "CREATE TABLE [Stock Transfer] " followed by element as given, so element must supply
    ''' the whole parenthesised column list. The table must not already exist. Errors are shown, not
    ''' thrown, and the connection is always closed.
    ''' </summary>
    Public Sub CreateStockTransferOffline2(ByVal element As String)
        Dim strinsert As String = "CREATE TABLE [Stock Transfer] " & element
        Dim cmd As SqlCeCommand

        Try
            openCon()
            cmd = New SqlCeCommand(strinsert, conSDFDB)
            Using cmd
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            MsgBox("Insert Error: " & ex.Message)
        Finally
            closeCon()
        End Try
    End Sub


    ''' <summary>
    ''' Same statement as CreateStockTransferOffline2, but the SQL text is shown in a message box
    ''' before it runs.
    ''' </summary>
    Public Sub CreateStockTransferOffline(ByVal addinfostr As String)

        '====if no additional info on the table
        Dim strinsert As String = "CREATE TABLE [Stock Transfer] " & addinfostr
        MsgBox(strinsert)
        Dim cmd As SqlCeCommand

        Try
            openCon()
            cmd = New SqlCeCommand(strinsert, conSDFDB)
            Using cmd
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            MsgBox("Insert Error: " & ex.Message)
        Finally
            closeCon()
        End Try
    End Sub

    '=====================

    '========CycleCount====
    Public Sub CreateCycleCountOffline2(ByVal element As String)

        Dim strinsert As String = "CREATE TABLE [Cycle Count] " & element
        Dim cmd As SqlCeCommand

        Try
            openCon()
            cmd = New SqlCeCommand(strinsert, conSDFDB)
            Using cmd
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            MsgBox("Insert Error: " & ex.Message)
        Finally
            closeCon()
        End Try
    End Sub


    ''' <summary>
    ''' Shows the Cycle Count CREATE TABLE text before running it; otherwise the same as
    ''' CreateCycleCountOffline2.
    ''' </summary>
    Public Sub CreateCycleCountOffline(ByVal addinfostr As String)

        '====if no additional info on the table
        Dim strinsert As String = "CREATE TABLE [Cycle Count] " & addinfostr
        MsgBox(strinsert)
        Dim cmd As SqlCeCommand

        Try
            openCon()
            cmd = New SqlCeCommand(strinsert, conSDFDB)
            Using cmd
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            MsgBox("Insert Error: " & ex.Message)
        Finally
            closeCon()
        End Try
    End Sub
    '=====================

    '====OUT==========
    Public Sub CreateOUTOffline2(ByVal element As String)

        Dim strinsert As String = "CREATE TABLE [OUT] " & element
        Dim cmd As SqlCeCommand

        Try
            openCon()
            cmd = New SqlCeCommand(strinsert, conSDFDB)
            Using cmd
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            MsgBox("Insert Error: " & ex.Message)
        Finally
            closeCon()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the OUT CREATE TABLE text in a message box first, then runs it like CreateOUTOffline2.
    ''' </summary>
    Public Sub CreateOUTOffline(ByVal addinfostr As String)
        '====if no additional info on the table
        Dim strinsert As String = "CREATE TABLE [OUT] " & addinfostr
        MsgBox(strinsert)
        Dim cmd As SqlCeCommand

        Try
            openCon()
            cmd = New SqlCeCommand(strinsert, conSDFDB)
            Using cmd
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            MsgBox("Insert Error: " & ex.Message)
        Finally
            closeCon()
        End Try


    End Sub
    '=====================

    '====IN==========
    Public Sub CreateINOffline2(ByVal element As String)
        Dim strinsert As String = "CREATE TABLE [IN] " & element
        Dim cmd As SqlCeCommand

        Try
            openCon()
            cmd = New SqlCeCommand(strinsert, conSDFDB)
            Using cmd
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            MsgBox("Insert Error: " & ex.Message)
        Finally
            closeCon()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the IN CREATE TABLE text first, then runs it like CreateINOffline2.
    ''' </summary>
    Public Sub CreateINOffline(ByVal addinfostr As String)
        '====if no additional info on the table
        Dim strinsert As String = "CREATE TABLE [IN] " & addinfostr
        MsgBox(strinsert)
        Dim cmd As SqlCeCommand

        Try
            openCon()
            cmd = New SqlCeCommand(strinsert, conSDFDB)
            Using cmd
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            MsgBox("Insert Error: " & ex.Message)
        Finally
            closeCon()
        End Try


    End Sub

#Region "Userdefined Function"

    ''' <summary>
    ''' Builds one INSERT string per row, without running anything. The table name is bracketed with
    ''' ] doubled, and text values have single quotes doubled, so O'Neil is written as 'O''Neil'.
    ''' The rows must contain the columns read here.
    ''' </summary>
    Public Function CreateInsert(ByVal table As DataTable) As ArrayList
        Dim dr As DataRow
        Dim ral As New ArrayList
        For Each dr In table.Rows
            ral.Add(CStr("INSERT INTO [" & table.TableName.Replace("]", "]]") & "] ([Product Code], [Description]) VALUES ('" &
                         dr("Product Code").ToString.Replace("'", "''") & "','" &
                         dr("Description").ToString.Replace("'", "''") & "" &
                         dr("").ToString.Replace("'", "''") & "" &
                         CStr(Convert.ToInt32(dr(""))) & "" &
                         dr("").ToString.Replace("'", "''") & "" &
                         dr("").ToString.Replace("'", "''") & "" &
                         CStr(Convert.ToInt32(dr(""))) & "" &
                         dr("").ToString.Replace("'", "''") & "')"))
        Next
        Return ral
    End Function

    ''' <summary>
    ''' Opens the shared connection, runs one statement and returns True, or shows the error and
    ''' returns False. The statement text is run exactly as passed.
    ''' </summary>
    Public Function InsertInto(ByVal strInsert As String) As Boolean
        Dim cmd As SqlCeCommand
        Try
            openCon()
            cmd = New SqlCeCommand(strInsert, conSDFDB)
            Using cmd
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            MsgBox("Insert Error: " & ex.Message)
            Return False
        End Try
        closeCon()
        Return True
    End Function

    ''' <summary>
    ''' Builds "Data Source = &lt;folder&gt;\mDatabase.sdf;". With a folder of C:\Down this gives
    ''' "Data Source = C:\Down\mDatabase.sdf;".
    ''' </summary>
    Public Function ConnectionString() As String
        Dim strConString As String = ""
        strConString = "Data Source = " & CreateDatabase & ";"
        Return strConString
    End Function

    ''' <summary>
    ''' Opens only from Closed, so a call while already open does nothing.
    ''' </summary>
    Public Sub openCon()
        If conSDFDB.State = ConnectionState.Closed Then
            conSDFDB.Open()
        End If
    End Sub
    ''' <summary>
    ''' Closes only from Open; any other state is left unchanged.
    ''' </summary>
    Public Sub closeCon()
        If conSDFDB.State = ConnectionState.Open Then
            conSDFDB.Close()
        End If
    End Sub

    ''' <summary>
    ''' Brackets an identifier and doubles any ] inside it, so "a]b" becomes "[a]]b]" and the name
    ''' cannot end the bracket early.
    ''' </summary>
    Private Function QuoteIdentifier(ByVal name As String) As String
        Return "[" & name.Replace("]", "]]") & "]"
    End Function

#End Region
End Class

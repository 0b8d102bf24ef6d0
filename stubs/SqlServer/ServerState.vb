' Stands in for the SQL Server instance: one SQLite database shared by every database name and
' session, the catalog views (sysobjects, sys.*, INFORMATION_SCHEMA), stored procedures and
' functions (kept as text in __tsql_routines), transactions, and the log of statements it could not run.
Imports System.IO
Imports Microsoft.Data.Sqlite

Public Class ServerState
    Public Shared Current As ServerState

    Public ReadOnly Lock As New Object()
    Public Conn As SqliteConnection
    Public DataFolder As String
    Public DbFile As String
    Public BackupDir As String
    Public LogFile As String
    Public InstanceName As String = "ESTOCKCARD3"
    Public Login As String = "sa"
    Public Password As String = ""
    Public Port As Integer = 1433

    ' transactions (one SQLite connection: one transaction for everyone)
    Public TranCount As Integer
    Public TranOwner As Session
    Public TranId As Long = 1
    Public ReadOnly Savepoints As New List(Of String)

    Public ReadOnly Routines As New Dictionary(Of String, Routine)(StringComparer.OrdinalIgnoreCase)
    Private m_nextSpid As Integer = 51

    Public Function NextSpid() As Integer
        Return Threading.Interlocked.Increment(m_nextSpid)
    End Function

    Public Sub Open()
        Dim isNew = Not File.Exists(DbFile)
        Conn = New SqliteConnection("Data Source=" & DbFile & ";Pooling=False")
        Conn.Open()
        Using c = Conn.CreateCommand()
            c.CommandText = "PRAGMA synchronous=OFF; PRAGMA journal_mode=DELETE; PRAGMA foreign_keys=OFF; PRAGMA case_sensitive_like=OFF;"
            c.ExecuteNonQuery()
        End Using
        TsqlFunctions.Register(Conn, Me)
        Exec0("CREATE TABLE IF NOT EXISTS __tsql_routines (name TEXT PRIMARY KEY COLLATE NOCASE, kind TEXT, definition TEXT)")
        CreateCatalogViews()
        LoadRoutines()
    End Sub

    Public Sub Exec0(sql As String)
        Using c = Conn.CreateCommand()
            c.CommandText = sql
            c.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Every object's creation and modification date reads as one fixed value, and sys_objects
    ''' gives type_desc SQL_SCALAR_FUNCTION to every type other than U, V and P, so inline and
    ''' table-valued functions and triggers are labelled as scalar functions, whereas SQL Server
    ''' keeps real dates and reports SQL_INLINE_TABLE_VALUED_FUNCTION, SQL_TABLE_VALUED_FUNCTION and
    ''' SQL_TRIGGER.
    ''' </summary>
    Private Sub CreateCatalogViews()
        Dim objs = "SELECT m.name AS name, m.rowid AS id, CASE m.type WHEN 'table' THEN 'U' WHEN 'view' THEN 'V' ELSE 'X' END AS xtype " &
                   "FROM sqlite_master m WHERE m.type IN ('table','view') AND m.name NOT LIKE 'sqlite%' AND m.name NOT LIKE '\_\_tsql%' ESCAPE '\' " &
                   "UNION ALL SELECT r.name, 1000000 + r.rowid, CASE r.kind WHEN 'P' THEN 'P' WHEN 'FN' THEN 'FN' WHEN 'IF' THEN 'IF' WHEN 'TF' THEN 'TF' ELSE 'TR' END FROM __tsql_routines r"
        ' Several columns are fixed here where SQL Server reports real values: system_type_id,
        ' user_type_id, precision and scale in sys_columns are 0, NUMERIC_PRECISION and
        ' NUMERIC_SCALE are NULL, sysdatabases gives an empty filename, sys_schemas holds only
        ' dbo, and sys_fn_helpcollations lists five collations instead of every collation the
        ' server supports.
        Dim views As String() = {
            "CREATE TEMP VIEW IF NOT EXISTS __tsql_objs AS " & objs,
            "CREATE TEMP VIEW IF NOT EXISTS sysobjects AS SELECT name, id, xtype, xtype AS type, 1 AS uid, 0 AS parent_obj, '2010-01-01 00:00:00.000' AS crdate FROM __tsql_objs",
            "CREATE TEMP VIEW IF NOT EXISTS sys_objects AS SELECT name, id AS object_id, xtype AS type, CASE xtype WHEN 'U' THEN 'USER_TABLE' WHEN 'V' THEN 'VIEW' WHEN 'P' THEN 'SQL_STORED_PROCEDURE' ELSE 'SQL_SCALAR_FUNCTION' END AS type_desc, 1 AS schema_id, 0 AS parent_object_id, 0 AS is_ms_shipped, '2010-01-01 00:00:00.000' AS create_date, '2010-01-01 00:00:00.000' AS modify_date FROM __tsql_objs",
            "CREATE TEMP VIEW IF NOT EXISTS sys_tables AS SELECT name, object_id, type, type_desc, schema_id, create_date, modify_date FROM sys_objects WHERE type = 'U'",
            "CREATE TEMP VIEW IF NOT EXISTS sys_views AS SELECT name, object_id, type, type_desc, schema_id FROM sys_objects WHERE type = 'V'",
            "CREATE TEMP VIEW IF NOT EXISTS sys_procedures AS SELECT name, object_id, type, type_desc, schema_id FROM sys_objects WHERE type = 'P'",
            "CREATE TEMP VIEW IF NOT EXISTS sys_schemas AS SELECT 'dbo' AS name, 1 AS schema_id",
            "CREATE TEMP VIEW IF NOT EXISTS __tsql_cols AS SELECT m.name AS table_name, m.rowid AS object_id, p.name AS column_name, p.cid + 1 AS column_id, p.type AS decl, p.""notnull"" AS nn, p.dflt_value AS dflt, p.pk AS pk " &
                "FROM sqlite_master m JOIN pragma_table_info(m.name) p WHERE m.type IN ('table','view') AND m.name NOT LIKE 'sqlite%' AND m.name NOT LIKE '\_\_tsql%' ESCAPE '\'",
            "CREATE TEMP VIEW IF NOT EXISTS sys_columns AS SELECT object_id, column_name AS name, column_id, tsql_typename(decl) AS type_name, 0 AS system_type_id, 0 AS user_type_id, ifnull(tsql_typelen(decl), 8) AS max_length, 0 AS precision, 0 AS scale, 1 - nn AS is_nullable, CASE WHEN pk = 1 AND upper(decl) = 'INTEGER' THEN 1 ELSE 0 END AS is_identity FROM __tsql_cols",
            "CREATE TEMP VIEW IF NOT EXISTS syscolumns AS SELECT object_id AS id, column_name AS name, column_id AS colid, 0 AS xtype, ifnull(tsql_typelen(decl), 8) AS length, 1 - nn AS isnullable FROM __tsql_cols",
            "CREATE TEMP VIEW IF NOT EXISTS INFORMATION_SCHEMA_TABLES AS SELECT 'eStock' AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, name AS TABLE_NAME, CASE xtype WHEN 'V' THEN 'VIEW' ELSE 'BASE TABLE' END AS TABLE_TYPE FROM __tsql_objs WHERE xtype IN ('U','V')",
            "CREATE TEMP VIEW IF NOT EXISTS INFORMATION_SCHEMA_COLUMNS AS SELECT 'eStock' AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, table_name AS TABLE_NAME, column_name AS COLUMN_NAME, column_id AS ORDINAL_POSITION, dflt AS COLUMN_DEFAULT, CASE WHEN nn = 1 THEN 'NO' ELSE 'YES' END AS IS_NULLABLE, tsql_typename(decl) AS DATA_TYPE, tsql_typelen(decl) AS CHARACTER_MAXIMUM_LENGTH, NULL AS NUMERIC_PRECISION, NULL AS NUMERIC_SCALE FROM __tsql_cols",
            "CREATE TEMP VIEW IF NOT EXISTS INFORMATION_SCHEMA_ROUTINES AS SELECT 'eStock' AS ROUTINE_CATALOG, 'dbo' AS ROUTINE_SCHEMA, name AS ROUTINE_NAME, name AS SPECIFIC_NAME, CASE kind WHEN 'P' THEN 'PROCEDURE' ELSE 'FUNCTION' END AS ROUTINE_TYPE, definition AS ROUTINE_DEFINITION FROM __tsql_routines",
            "CREATE TEMP VIEW IF NOT EXISTS sys_databases AS SELECT 'master' AS name, 1 AS database_id, 'SQL_Latin1_General_CP1_CI_AS' AS collation_name, 0 AS state UNION ALL SELECT 'tempdb', 2, 'SQL_Latin1_General_CP1_CI_AS', 0 UNION ALL SELECT 'model', 3, 'SQL_Latin1_General_CP1_CI_AS', 0 UNION ALL SELECT 'msdb', 4, 'SQL_Latin1_General_CP1_CI_AS', 0 UNION ALL SELECT 'eStock', 5, 'SQL_Latin1_General_CP1_CI_AS', 0",
            "CREATE TEMP VIEW IF NOT EXISTS sysdatabases AS SELECT name, database_id AS dbid, '' AS filename FROM sys_databases",
            "CREATE TEMP VIEW IF NOT EXISTS sys_sysdatabases AS SELECT * FROM sysdatabases",
            "CREATE TEMP VIEW IF NOT EXISTS sysaltfiles AS SELECT 5 AS dbid, 1 AS fileid, 'eStock' AS name, p.page_count * s.page_size / 8192 AS size FROM pragma_page_count('main') p, pragma_page_size('main') s",
            "CREATE TEMP VIEW IF NOT EXISTS sys_fn_helpcollations AS SELECT 'SQL_Latin1_General_CP1_CI_AS' AS name, 'Latin1-General, case-insensitive, accent-sensitive, code page 1252 for non-Unicode data' AS description " &
                "UNION ALL SELECT 'Latin1_General_CI_AS', 'Latin1-General, case-insensitive, accent-sensitive' UNION ALL SELECT 'Latin1_General_CS_AS', 'Latin1-General, case-sensitive, accent-sensitive' " &
                "UNION ALL SELECT 'Chinese_PRC_CI_AS', 'Chinese-PRC, case-insensitive, accent-sensitive' UNION ALL SELECT 'Thai_CI_AS', 'Thai, case-insensitive, accent-sensitive'"}
        For Each v In views
            Exec0(v)
        Next
    End Sub

    Public Sub LoadRoutines()
        Routines.Clear()
        Using c = Conn.CreateCommand()
            c.CommandText = "SELECT name, kind, definition FROM __tsql_routines"
            Using r = c.ExecuteReader()
                While r.Read()
                    Try
                        Dim rt = Routine.Parse(r.GetString(2))
                        Routines(rt.Name) = rt
                    Catch ex As Exception
                        Log(r.GetString(2), "stored routine does not parse: " & ex.Message)
                    End Try
                End While
            End Using
        End Using
    End Sub

    Public Sub SaveRoutine(rt As Routine)
        Using c = Conn.CreateCommand()
            c.CommandText = "INSERT OR REPLACE INTO __tsql_routines (name, kind, definition) VALUES (@n, @k, @d)"
            c.Parameters.AddWithValue("@n", rt.Name)
            c.Parameters.AddWithValue("@k", rt.Kind)
            c.Parameters.AddWithValue("@d", rt.Definition)
            c.ExecuteNonQuery()
        End Using
        Routines(rt.Name) = rt
    End Sub

    Public Function DropRoutine(name As String) As Boolean
        Using c = Conn.CreateCommand()
            c.CommandText = "DELETE FROM __tsql_routines WHERE name = @n"
            c.Parameters.AddWithValue("@n", name)
            c.ExecuteNonQuery()
        End Using
        Return Routines.Remove(name)
    End Function

    Public Sub Log(sql As String, reason As String)
        Try
            SyncLock m_logLock
                File.AppendAllText(LogFile, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & "  " & reason & vbLf & "    " & sql.Replace(vbLf, vbLf & "    ") & vbLf)
            End SyncLock
        Catch
        End Try
    End Sub
    Private ReadOnly m_logLock As New Object()

    ' ---- catalog helpers for functions ----
    Private Shared Function LastPart(name As String) As String
        Dim n = name.Trim()
        Dim p = n.LastIndexOf("."c)
        If p >= 0 Then n = n.Substring(p + 1)
        Return n.Trim("["c, "]"c, """"c)
    End Function

    Public Function ObjectId(name As String) As Object
        Dim n = LastPart(name)
        Using c = Conn.CreateCommand()
            If n.StartsWith("#") Then
                c.CommandText = "SELECT rowid + 2000000 FROM sqlite_temp_master WHERE name = @n COLLATE NOCASE AND type = 'table'"
            Else
                c.CommandText = "SELECT id FROM __tsql_objs WHERE name = @n COLLATE NOCASE"
            End If
            c.Parameters.AddWithValue("@n", n)
            Dim v = c.ExecuteScalar()
            Return If(v Is Nothing OrElse TypeOf v Is DBNull, Nothing, v)
        End Using
    End Function

    Public Function ObjectName(id As Object) As Object
        If TsqlFunctions.IsNull(id) Then Return Nothing
        Using c = Conn.CreateCommand()
            c.CommandText = "SELECT name FROM __tsql_objs WHERE id = @i"
            c.Parameters.AddWithValue("@i", SqlType.ToLong(id))
            Return c.ExecuteScalar()
        End Using
    End Function

    ''' <summary>OBJECTPROPERTY(id, 'IsTable'): 1 for a table, 0 for another object, NULL for no object.</summary>
    Public Function ObjectProperty(id As Object, prop As String) As Object
        ' Any property other than IsTable gives NULL here, while SQL Server's OBJECTPROPERTY
        ' answers many other properties, such as IsProcedure or IsView.
        If TsqlFunctions.IsNull(id) OrElse Not prop.Equals("IsTable", StringComparison.OrdinalIgnoreCase) Then Return Nothing
        Using c = Conn.CreateCommand()
            c.CommandText = "SELECT xtype FROM __tsql_objs WHERE id = @i"
            c.Parameters.AddWithValue("@i", SqlType.ToLong(id))
            Dim t = c.ExecuteScalar()
            If t Is Nothing OrElse TypeOf t Is DBNull Then Return Nothing
            Return If(CStr(t) = "U", 1L, 0L)
        End Using
    End Function

    Public Function ColLength(table As String, col As String) As Object
        Using c = Conn.CreateCommand()
            c.CommandText = "SELECT decl FROM __tsql_cols WHERE table_name = @t COLLATE NOCASE AND column_name = @c COLLATE NOCASE"
            c.Parameters.AddWithValue("@t", LastPart(table))
            c.Parameters.AddWithValue("@c", col)
            Dim v = c.ExecuteScalar()
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return Nothing
            Dim st = SqlType.FromDeclared(CStr(v))
            If st Is Nothing Then Return 8L
            Select Case st.Kind
                Case SqlKind.NVarChar : Return CLng(st.Length * 2)
                Case SqlKind.NVarCharMax, SqlKind.VarBinaryMax : Return -1L
                Case SqlKind.Int : Return 4L
                Case SqlKind.SmallInt : Return 2L
                Case SqlKind.TinyInt, SqlKind.Bit : Return 1L
                Case SqlKind.Guid : Return 16L
                ' Every decimal column reports 9 bytes whatever its precision, whereas SQL
                ' Server's COL_LENGTH gives 5, 9, 13 or 17 depending on precision; decimal(38,2),
                ' for example, is 17 there.
                Case SqlKind.Decimal : Return 9L
                Case SqlKind.VarBinary : Return CLng(st.Length)
                Case Else : Return 8L
            End Select
        End Using
    End Function

    Public Function IdentCurrent(table As String) As Object
        Using c = Conn.CreateCommand()
            ' Without a sqlite_sequence row for the table this gives NULL, while SQL Server's
            ' IDENT_CURRENT gives the identity seed for an identity table that has never had a row
            ' inserted.
            c.CommandText = "SELECT seq FROM sqlite_sequence WHERE name = @t COLLATE NOCASE"
            c.Parameters.AddWithValue("@t", LastPart(table))
            Try
                Return c.ExecuteScalar()
            Catch
                Return Nothing
            End Try
        End Using
    End Function

    Private ReadOnly m_declCache As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)
    Public Sub ClearDeclCache()
        m_declCache.Clear()
    End Sub
    ''' <summary>Full declared type of a table column, e.g. decimal(18,2).</summary>
    Public Function DeclaredType(table As String, col As String) As String
        Dim cols As Dictionary(Of String, String) = Nothing
        If Not m_declCache.TryGetValue(table, cols) Then
            cols = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Using c = Conn.CreateCommand()
                c.CommandText = "SELECT name, type FROM pragma_table_info(@t)"
                c.Parameters.AddWithValue("@t", table)
                Using r = c.ExecuteReader()
                    While r.Read()
                        cols(r.GetString(0)) = r.GetString(1)
                    End While
                End Using
            End Using
            If table.StartsWith("#") OrElse table.StartsWith("@") Then Return If(cols.ContainsKey(col), cols(col), Nothing)
            m_declCache(table) = cols
        End If
        Dim d As String = Nothing
        cols.TryGetValue(col, d)
        Return d
    End Function

    ''' <summary>Runs a scalar user function (called from SQLite through tsql_udf).</summary>
    Public Function CallUdf(name As String, args As Object()) As Object
        Dim rt As Routine = Nothing
        If Not Routines.TryGetValue(name, rt) Then Throw New TsqlError(4121, "Cannot find either column ""dbo"" or the user-defined function or aggregate ""dbo." & name & """, or the name is ambiguous.")
        Dim ex As New Exec(Me, If(Exec.CurrentSession, Nothing), Nothing, True)
        For i = 0 To rt.Params.Count - 1
            Dim p = rt.Params(i)
            Dim v As Object = If(i < args.Length, args(i), Nothing)
            ex.Declare(p.Name, p.Type, v)
        Next
        ex.RunStmts(rt.Body)
        Return Exec.ToSqlite(Exec.Coerce(rt.ReturnType, ex.ReturnValue))
    End Function
End Class

''' <summary>A T-SQL error as SQL Server reports it.</summary>
Public Class TsqlError
    Inherits Exception
    Public Number As Integer
    Public Severity As Integer = 16
    Public State As Integer = 1
    Public Sub New(number As Integer, message As String, Optional severity As Integer = 16, Optional state As Integer = 1)
        MyBase.New(message)
        Me.Number = number : Me.Severity = severity : Me.State = state
    End Sub
    ''' <summary>Errors after which SQL Server goes on with the next statement of the batch.</summary>
    Public ReadOnly Property StatementLevel As Boolean
        Get
            Return Number = 2627 OrElse Number = 2601 OrElse Number = 515 OrElse Number = 547 OrElse Number = 50000 OrElse Number = 8152 OrElse Number = 3902 OrElse Number = 3903
        End Get
    End Property
End Class

''' <summary>A stored procedure or function kept from CREATE PROCEDURE / CREATE FUNCTION.</summary>
Public Class Routine
    Public Name As String
    Public Kind As String     ' P, FN, IF, TF
    Public Definition As String
    Public Params As New List(Of RoutineParam)
    Public ReturnType As String
    Public Body As List(Of Stmt)
    Public InlineSelect As List(Of Tok)
    Public TableVar As String
    Public TableDefs As List(Of Tok)

    Public Class RoutineParam
        Public Name As String
        Public Type As String
        Public DefaultToks As List(Of Tok)
        Public IsOutput As Boolean
    End Class

    Public Shared Function Parse(definition As String) As Routine
        Dim tk = Lexer.Tokenize(definition)
        Dim rt As New Routine() With {.Definition = definition}
        Dim k = 1 ' after CREATE/ALTER
        Dim what = tk(k).Upper
        rt.Kind = If(what = "FUNCTION", "FN", If(what = "TRIGGER", "TR", "P"))
        k += 1
        ' name (may be dbo.x or [dbo].[x])
        Dim name = tk(k).Text
        k += 1
        While k + 1 < tk.Count AndAlso tk(k).IsOp(".")
            name = tk(k + 1).Text : k += 2
        End While
        If k < tk.Count AndAlso tk(k).IsOp(";") Then k += 2
        rt.Name = name
        If rt.Kind = "TR" Then
            ' A trigger keeps no statements, so running its body does nothing, unlike SQL Server,
            ' which runs the trigger's statements on each INSERT, UPDATE or DELETE that fires it.
            rt.Body = New List(Of Stmt)
            Return rt
        End If
        ' parameters
        Dim paren = k < tk.Count AndAlso tk(k).IsOp("(")
        Dim pEnd As Integer
        If paren Then
            pEnd = Translator.MatchParen(tk, k, tk.Count)
            k += 1
        Else
            pEnd = k
            While pEnd < tk.Count AndAlso Not tk(pEnd).IsWord("AS", "WITH", "FOR", "RETURNS") : pEnd += 1 : End While
        End If
        For Each part In Translator.SplitArgs(tk, k, pEnd)
            Dim s = part.Item1, e = part.Item2
            If s >= e OrElse tk(s).Kind <> TokKind.Var Then Continue For
            Dim p As New RoutineParam() With {.Name = tk(s).Text}
            Dim j = s + 1
            If j < e AndAlso tk(j).IsWord("AS") Then j += 1
            Dim typeStart = j
            While j < e AndAlso Not tk(j).IsOp("=") AndAlso Not tk(j).IsWord("OUTPUT", "OUT", "READONLY", "VARYING") : j += 1 : End While
            p.Type = String.Join("", tk.GetRange(typeStart, j - typeStart).Select(Function(t) If(t.Kind = TokKind.Op, t.Text, t.Text & " "))).Trim()
            If j < e AndAlso tk(j).IsOp("=") Then
                Dim ds = j + 1
                j = ds
                While j < e AndAlso Not tk(j).IsWord("OUTPUT", "OUT", "READONLY") : j += 1 : End While
                p.DefaultToks = tk.GetRange(ds, j - ds)
            End If
            While j < e
                If tk(j).IsWord("OUTPUT", "OUT") Then p.IsOutput = True
                j += 1
            End While
            rt.Params.Add(p)
        Next
        k = If(paren, pEnd + 1, pEnd)
        If rt.Kind = "FN" Then
            ' RETURNS type | TABLE | @t TABLE (...)
            If k < tk.Count AndAlso tk(k).IsWord("RETURNS") Then k += 1
            If tk(k).Kind = TokKind.Var Then
                rt.Kind = "TF"
                rt.TableVar = tk(k).Text
                k += 2
                Dim c = Translator.MatchParen(tk, k, tk.Count)
                rt.TableDefs = tk.GetRange(k + 1, c - k - 1)
                k = c + 1
            ElseIf tk(k).IsWord("TABLE") Then
                rt.Kind = "IF"
                k += 1
            Else
                Dim ts = k
                k += 1
                If k < tk.Count AndAlso tk(k).IsOp("(") Then k = Translator.MatchParen(tk, k, tk.Count) + 1
                rt.ReturnType = String.Join("", tk.GetRange(ts, k - ts).Select(Function(t) t.Text))
            End If
        End If
        ' WITH options, then AS
        While k < tk.Count AndAlso Not tk(k).IsWord("AS") AndAlso Not tk(k).IsWord("BEGIN") AndAlso Not tk(k).IsWord("RETURN") : k += 1 : End While
        If k < tk.Count AndAlso tk(k).IsWord("AS") Then k += 1
        Dim bodyToks = tk.GetRange(k, tk.Count - k)
        If rt.Kind = "IF" Then
            Dim s = 0
            If bodyToks.Count > 0 AndAlso bodyToks(0).IsWord("RETURN") Then s = 1
            Dim sel = bodyToks.GetRange(s, bodyToks.Count - s)
            If sel.Count > 1 AndAlso sel(0).IsOp("(") AndAlso Translator.MatchParen(sel, 0, sel.Count) = sel.Count - 1 Then sel = sel.GetRange(1, sel.Count - 2)
            rt.InlineSelect = sel
            rt.Body = New List(Of Stmt)
        Else
            rt.Body = New Parser(bodyToks).ParseAll()
        End If
        Return rt
    End Function
End Class

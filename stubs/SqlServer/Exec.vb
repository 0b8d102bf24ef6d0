' Stands in for SQL Server's batch execution: runs T-SQL statements (variables, IF/WHILE/TRY,
' EXEC, transactions, BACKUP/RESTORE, stored routines) on SQLite and writes the TDS reply tokens.
Imports System.Data.Common
Imports System.IO
Imports System.Text
Imports Microsoft.Data.Sqlite

''' <summary>
''' Each batch, dynamic SQL text, procedure call and table-function call runs in its own Exec with
''' its own variables. The SQLite connection, transaction count and savepoints sit on the shared
''' ServerState rather than on a Session. Errors go through HandleError, which either writes them as
''' TDS tokens or, inside TRY or a function, throws them back to the caller.
''' </summary>
Public Class Exec
    Implements ITranslateContext

    <ThreadStatic> Public Shared CurrentSession As Session

    Public ReadOnly Srv As ServerState
    Public ReadOnly Sess As Session
    Public ReadOnly Out As TdsWriter
    Public ReadOnly InProc As Boolean

    Public Class VarSlot
        Public Type As String
        Public Value As Object
    End Class

    Public ReadOnly Vars As New Dictionary(Of String, VarSlot)(StringComparer.OrdinalIgnoreCase)
    Public ReadOnly TableVars As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    Public RowCount As Long
    Public LastError As Integer
    Public ReturnValue As Object
    Public Returned As Boolean
    Private m_break As Boolean, m_continue As Boolean
    Private m_errNumber As Integer, m_errMessage As String
    Public DoneCount As Integer

    Public Sub New(srv As ServerState, sess As Session, out As TdsWriter, inProc As Boolean)
        Me.Srv = srv : Me.Sess = sess : Me.Out = out : Me.InProc = inProc
    End Sub

    ' ================= ITranslateContext =================
    Public Function IsUdf(name As String) As Boolean Implements ITranslateContext.IsUdf
        Dim rt As Routine = Nothing
        Return Srv.Routines.TryGetValue(name, rt) AndAlso rt.Kind = "FN"
    End Function
    Public Function IsTableVar(name As String) As Boolean Implements ITranslateContext.IsTableVar
        Return TableVars.Contains(name)
    End Function
    Public Function DbName() As String Implements ITranslateContext.DbName
        Return If(Sess IsNot Nothing, Sess.Db, "eStock")
    End Function
    Public Function SysVarSql(u As String) As String Implements ITranslateContext.SysVarSql
        Select Case u
            Case "@@IDENTITY" : Return "last_insert_rowid()"
            Case "@@ROWCOUNT" : Return RowCount.ToString()
            Case "@@ERROR", "@@ERROR_NUMBER" : Return If(u = "@@ERROR", LastError, m_errNumber).ToString()
            Case "@@TRANCOUNT" : Return Srv.TranCount.ToString()
            Case "@@SPID" : Return If(Sess IsNot Nothing, Sess.Spid, 51).ToString()
            ' A fixed text whatever engine and instance answer; SQL Server reports its own build
            ' here.
            Case "@@VERSION" : Return "'Microsoft SQL Server 2008 R2 (RTM) - 10.50.1600.1 (stand-in on SQLite)'"
            Case "@@SERVERNAME" : Return "'" & Environment.MachineName & "\" & Srv.InstanceName & "'"
            Case "@@SERVICENAME" : Return "'" & Srv.InstanceName & "'"
            ' Always -1, since OPEN and FETCH are accepted without effect below; SQL Server gives
            ' 0 after a successful FETCH.
            Case "@@FETCH_STATUS" : Return "-1"
            ' Fixed at 7, as SET DATEFIRST is ignored here; SQL Server returns the session's SET
            ' DATEFIRST value.
            Case "@@DATEFIRST" : Return "7"
            Case "@@LANGUAGE" : Return "'us_english'"
            Case "@@MAX_PRECISION" : Return "38"
            ' Fixed at 1 however deeply procedures nest; SQL Server's value grows with each nested
            ' call.
            Case "@@NESTLEVEL" : Return "1"
            Case "@@ERROR_MESSAGE" : Return "'" & If(m_errMessage, "").Replace("'", "''") & "'"
            Case "@@ERROR_SEVERITY" : Return "16"
            Case "@@ERROR_STATE" : Return "1"
            Case "@@ERROR_LINE" : Return "1"
            Case "@@ERROR_PROCEDURE" : Return "NULL"
        End Select
        ' Any other @@ name gives NULL here, while SQL Server rejects an unknown one with error
        ' 137 as an undeclared variable.
        Return "NULL"
    End Function

    Public Function TableFunction(name As String) As Routine Implements ITranslateContext.TableFunction
        Dim rt As Routine = Nothing
        If Srv.Routines.TryGetValue(name, rt) AndAlso (rt.Kind = "IF" OrElse rt.Kind = "TF") Then Return rt
        Return Nothing
    End Function

    Private ReadOnly m_tvfTables As New List(Of String)
    Private Shared s_tvfSeq As Integer

    Public Function Materialize(rt As Routine, argSql As List(Of String), fromSql As String, used As IEnumerable(Of String)) As String Implements ITranslateContext.Materialize
        s_tvfSeq += 1
        Dim name = "#tvf" & s_tvfSeq
        Dim tmp = Translator.Q(name)
        Dim tr As New Translator(Me)
        Dim defs As List(Of Tok) = Nothing, sel As String = Nothing
        Dim cols As New List(Of String), names As New List(Of String)
        If rt.Kind = "TF" Then
            ' the columns of its RETURNS @t TABLE (...)
            defs = tr.Normalize(rt.TableDefs)
            For Each part In Translator.SplitArgs(defs, 0, defs.Count)
                If part.Item1 >= part.Item2 OrElse defs(part.Item1).IsWord("CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK", "INDEX") Then Continue For
                Dim cd = tr.ColumnDefinition(defs, part.Item1, part.Item2, True)
                cols.Add(cd.Sql) : names.Add(Translator.Q(cd.Name))
            Next
        Else
            ' the columns of its SELECT, with the declared types of the table columns they come from
            sel = tr.Statement(tr.Normalize(rt.InlineSelect))(0)
            Using c = CallScope(rt, New Object() {}).MakeCommand("SELECT * FROM (" & sel & ") WHERE 0", tr.UsedVars)
                Using r = c.ExecuteReader()
                    Dim schema = r.GetColumnSchema()
                    For n = 0 To r.FieldCount - 1
                        Dim decl = If(String.IsNullOrEmpty(schema(n).BaseColumnName), Nothing, Srv.DeclaredType(schema(n).BaseTableName, schema(n).BaseColumnName))
                        cols.Add(Translator.Q(r.GetName(n)) & If(decl Is Nothing, "", " " & decl) & " COLLATE NOCASE")
                        names.Add(Translator.Q(r.GetName(n)))
                    Next
                End Using
            End Using
        End If
        Srv.Exec0("CREATE TEMP TABLE " & tmp & " (" & String.Join(", ", cols) & ")")
        m_tvfTables.Add(name)
        ' for an APPLY, "#tvfN_k" keeps which arguments gave each row (rowid r), to join on
        Dim keys = If(fromSql Is Nothing, 0, argSql.Count)
        If keys > 0 Then
            Srv.Exec0("CREATE TEMP TABLE " & Translator.Q(name & "_k") & " (r" & String.Join("", Enumerable.Range(1, keys).Select(Function(n) ", __arg" & n)) & ")")
            m_tvfTables.Add(name & "_k")
        End If
        Dim keyIns = "INSERT INTO " & Translator.Q(name & "_k") & " SELECT rowid" & String.Join("", Enumerable.Range(1, keys).Select(Function(n) ", @__arg" & n)) & " FROM " & tmp & " WHERE rowid > @last"
        Dim last = 0L
        ' one run per distinct argument row
        Dim argRows As New List(Of Object())
        If argSql.Count = 0 Then
            argRows.Add(New Object() {})
        Else
            Dim sql = "SELECT " & If(fromSql Is Nothing, "", "DISTINCT ") & String.Join(", ", argSql) & If(fromSql Is Nothing, "", " FROM " & fromSql)
            Using c = MakeCommand(sql, used)
                Using r = c.ExecuteReader()
                    While r.Read()
                        Dim vals(r.FieldCount - 1) As Object
                        r.GetValues(vals)
                        argRows.Add(vals)
                    End While
                End Using
            End Using
        End If
        For Each vals In argRows
            Dim inner = CallScope(rt, vals)
            Dim c As SqliteCommand
            If rt.Kind = "TF" Then
                Dim tv = rt.TableVar.ToLowerInvariant()
                inner.TableVars.Add(rt.TableVar)
                Srv.Exec0("DROP TABLE IF EXISTS temp." & Translator.Q(tv))
                Srv.Exec0(tr.CreateTableFromDefs(tv, defs, 0, defs.Count))
                Try
                    inner.RunStmts(rt.Body)
                Catch
                    inner.DropTableVars()
                    Throw
                End Try
                c = Srv.Conn.CreateCommand()
                c.CommandText = "INSERT INTO " & tmp & " SELECT " & String.Join(", ", names) & " FROM temp." & Translator.Q(tv)
            Else
                c = inner.MakeCommand("INSERT INTO " & tmp & " SELECT * FROM (" & sel & ")", tr.UsedVars)
            End If
            Using c
                c.ExecuteNonQuery()
            End Using
            inner.DropTableVars()
            If keys > 0 Then
                Using k = Srv.Conn.CreateCommand()
                    k.CommandText = keyIns
                    For n = 0 To keys - 1
                        k.Parameters.AddWithValue("@__arg" & (n + 1), If(vals(n), DBNull.Value))
                    Next
                    k.Parameters.AddWithValue("@last", last)
                    k.ExecuteNonQuery()
                    k.CommandText = "SELECT ifnull(max(rowid), 0) FROM " & tmp
                    last = CLng(k.ExecuteScalar())
                End Using
            End If
        Next
        Return name
    End Function

    ''' <summary>A scope for one call of a routine: its parameters set from the values given, else their defaults.</summary>
    Private Function CallScope(rt As Routine, vals As Object()) As Exec
        Dim inner As New Exec(Srv, Sess, Nothing, True)
        For n = 0 To rt.Params.Count - 1
            Dim p = rt.Params(n)
            inner.Declare(p.Name, p.Type, If(n < vals.Length, vals(n), If(p.DefaultToks IsNot Nothing, EvalScalar(p.DefaultToks), DBNull.Value)))
        Next
        Return inner
    End Function

    ''' <summary>Drops the temp tables that table functions of the last statement filled.</summary>
    Private Sub DropTvfTables()
        For Each t In m_tvfTables
            Try
                Srv.Exec0("DROP TABLE IF EXISTS temp." & Translator.Q(t))
            Catch
            End Try
        Next
        m_tvfTables.Clear()
    End Sub

    ' ================= variables =================
    Public Sub [Declare](name As String, type As String, value As Object)
        Vars(name) = New VarSlot() With {.Type = type, .Value = Coerce(type, value)}
    End Sub

    Public Sub Assign(name As String, value As Object)
        Dim slot As VarSlot = Nothing
        If Not Vars.TryGetValue(name, slot) Then Throw New TsqlError(137, "Must declare the scalar variable """ & name & """.", 15)
        slot.Value = Coerce(slot.Type, value)
    End Sub

    ''' <summary>Converts a value to what a variable of a T-SQL type holds (SQLite-ready: Long, Double, String, Byte()).</summary>
    Public Shared Function Coerce(type As String, v As Object) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
        If String.IsNullOrEmpty(type) Then Return ToSqlite(v)
        Dim st = SqlType.FromDeclared(type)
        If st Is Nothing Then Return ToSqlite(v)
        Select Case st.Kind
            Case SqlKind.Int, SqlKind.BigInt, SqlKind.SmallInt, SqlKind.TinyInt
                If TypeOf v Is Double Then Return CLng(Math.Truncate(CDbl(v)))
                Return SqlType.ToLong(v)
            Case SqlKind.Bit : Return If(SqlType.ToBool(v), 1L, 0L)
            ' Decimal and money values are held as Double, so digits beyond a Double's precision
            ' are lost; SQL Server keeps decimal values exact up to 38 digits.
            Case SqlKind.Decimal : Return CDbl(Math.Round(SqlType.ToDecimal(v), st.Scale, MidpointRounding.AwayFromZero))
            Case SqlKind.Money : Return CDbl(Math.Round(SqlType.ToDecimal(v), 4))
            Case SqlKind.Float, SqlKind.Real : Return SqlType.ToDouble(v)
            Case SqlKind.DateTime : Return SqlType.FormatDate(SqlType.ToDateTime(v))
            Case SqlKind.Guid : Return SqlType.ToGuid(v).ToString().ToUpperInvariant()
            Case SqlKind.VarBinary, SqlKind.VarBinaryMax : Return SqlType.ToBytes(v)
            Case SqlKind.NVarChar
                Dim s = SqlType.ToText(v)
                If type.Contains("(") AndAlso s.Length > st.Length Then s = s.Substring(0, st.Length)
                Return s
            Case Else : Return SqlType.ToText(v)
        End Select
    End Function

    ''' <summary>.NET value to a SQLite bindable value.</summary>
    Public Shared Function ToSqlite(v As Object) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
        If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
        If TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte OrElse TypeOf v Is SByte OrElse TypeOf v Is UShort OrElse TypeOf v Is UInteger Then Return Convert.ToInt64(v)
        If TypeOf v Is Decimal Then Return CDbl(CDec(v))
        If TypeOf v Is Single Then Return CDbl(CSng(v))
        If TypeOf v Is DateTime Then Return SqlType.FormatDate(CDate(v))
        If TypeOf v Is Guid Then Return CType(v, Guid).ToString().ToUpperInvariant()
        Return v
    End Function

    ' ================= running =================
    ''' <summary>Runs a batch text. Errors are written as ERROR tokens.</summary>
    Public Sub RunBatch(sql As String)
        Dim stmts As List(Of Stmt)
        Try
            stmts = Parser.ParseBatch(sql)
        Catch ex As Exception
            ' The message quotes the batch's first 20 characters, not the token where parsing
            ' failed as SQL Server's does.
            WriteError(New TsqlError(102, "Incorrect syntax near '" & sql.Substring(0, Math.Min(20, sql.Length)) & "'.", 15))
            Srv.Log(sql, "parse: " & ex.Message)
            Return
        End Try
        Try
            RunStmts(stmts, True)
        Catch ex As BatchAbort
        Catch ex As Exception
            ' what no statement reported ends the batch with an error, not the connection
            Srv.Log(sql, ex.ToString())
            WriteError(New TsqlError(50000, ex.Message))
        Finally
            DropTableVars()
        End Try
    End Sub

    Private Class BatchAbort
        Inherits Exception
    End Class

    Public Sub DropTableVars()
        For Each tv In TableVars
            Try
                Srv.Exec0("DROP TABLE IF EXISTS temp." & Translator.Q(tv.ToLowerInvariant()))
            Catch
            End Try
        Next
        TableVars.Clear()
    End Sub

    Public Sub RunStmts(stmts As List(Of Stmt), Optional topLevel As Boolean = False)
        For i = 0 To stmts.Count - 1
            Dim s = stmts(i)
            RunStmt(s, topLevel AndAlso i = 0)
            If Returned OrElse m_break OrElse m_continue Then Exit For
        Next
    End Sub

    Private Sub RunStmt(s As Stmt, Optional firstOfBatch As Boolean = False)
        If TypeOf s Is BlockStmt Then
            RunStmts(CType(s, BlockStmt).Body)
        ElseIf TypeOf s Is IfStmt Then
            Dim f = CType(s, IfStmt)
            Dim ok As Boolean
            Try
                ok = EvalCond(f.Cond)
            Catch ex As TsqlError
                HandleError(ex, String.Join(" ", f.Cond)) : Return
            Catch ex As SqliteException
                HandleError(MapError(ex), String.Join(" ", f.Cond)) : Return
            End Try
            If ok Then
                If f.Thens IsNot Nothing Then RunStmt(f.Thens)
            ElseIf f.Elses IsNot Nothing Then
                RunStmt(f.Elses)
            End If
        ElseIf TypeOf s Is WhileStmt Then
            Dim w = CType(s, WhileStmt)
            Dim guard = 0
            While WhileCond(w)
                guard += 1
                ' After a million passes the loop ends without any error; SQL Server keeps looping
                ' until the condition is false.
                If guard > 1000000 Then Exit While
                RunStmt(w.Body)
                If m_break Then m_break = False : Exit While
                m_continue = False
                If Returned Then Exit While
            End While
        ElseIf TypeOf s Is ControlStmt Then
            If CType(s, ControlStmt).Word = "BREAK" Then m_break = True Else m_continue = True
        ElseIf TypeOf s Is TryStmt Then
            Dim ts = CType(s, TryStmt)
            m_inTry += 1
            Try
                RunStmts(ts.TryBody.Body)
                m_inTry -= 1
            Catch ex As CaughtError
                m_inTry -= 1
                m_errNumber = ex.Err.Number : m_errMessage = ex.Err.Message
                If ts.CatchBody IsNot Nothing Then RunStmts(ts.CatchBody.Body)
            End Try
        ElseIf TypeOf s Is SimpleStmt Then
            Dim ss = CType(s, SimpleStmt)
            Try
                RunSimple(ss.Toks, firstOfBatch)
                LastError = 0
            Catch ex As TsqlError
                HandleError(ex, ss.ToString())
            Catch ex As SqliteException
                HandleError(MapError(ex), ss.ToString())
            Catch ex As BatchAbort
                Throw
            Catch ex As CaughtError
                Throw
            Catch ex As FormatException
                HandleError(New TsqlError(245, ex.Message), ss.ToString())
            Catch ex As OverflowException
                HandleError(New TsqlError(8115, "Arithmetic overflow error converting expression to data type int."), ss.ToString())
            Catch ex As Exception
                HandleError(New TsqlError(50000, ex.Message), ss.ToString())
            Finally
                DropTvfTables()
            End Try
        End If
    End Sub

    Private m_inTry As Integer

    ''' <summary>A WHILE condition; one that fails is reported as an error and ends the loop.</summary>
    Private Function WhileCond(w As WhileStmt) As Boolean
        Try
            Return EvalCond(w.Cond)
        Catch ex As TsqlError
            HandleError(ex, String.Join(" ", w.Cond))
        Catch ex As SqliteException
            HandleError(MapError(ex), String.Join(" ", w.Cond))
        End Try
        Return False
    End Function

    Private Class CaughtError
        Inherits Exception
        Public Err As TsqlError
        Public Sub New(e As TsqlError)
            Err = e
        End Sub
    End Class

    Private Sub HandleError(ex As TsqlError, sql As String)
        LastError = ex.Number
        If ex.Severity <= 10 Then
            If Out IsNot Nothing Then Out.Message(False, ex.Number, ex.State, ex.Severity, ex.Message, ServerName, "", 1)
            Return
        End If
        If ex.Number <> 50000 OrElse Not ex.StatementLevel Then Srv.Log(sql, ex.Number & ": " & ex.Message)
        If m_inTry > 0 Then Throw New CaughtError(ex)
        If Out Is Nothing Then Throw ex   ' inside a function: the caller reports it
        WriteError(ex)
        If Not ex.StatementLevel Then Throw New BatchAbort()
    End Sub

    Private ReadOnly Property ServerName As String
        Get
            Return Environment.MachineName & "\" & Srv.InstanceName
        End Get
    End Property

    Public Sub WriteError(ex As TsqlError)
        If Out Is Nothing Then Return
        Out.Message(True, ex.Number, ex.State, ex.Severity, ex.Message, ServerName, "", 1)
        Out.Done(If(InProc, &HFF, &HFD), DONE_ERROR Or DONE_MORE, 0, 0)
    End Sub

    Public Shared Function MapError(ex As SqliteException) As TsqlError
        Dim m = ex.Message
        Dim mm = Text.RegularExpressions.Regex.Match(m, "^SQLite Error \d+: '(.*)'\.?$", Text.RegularExpressions.RegexOptions.Singleline)
        If mm.Success Then m = mm.Groups(1).Value
        Dim detail = m
        Dim c = m.LastIndexOf(": ")
        If c >= 0 Then detail = m.Substring(c + 2).Trim()
        ' Every SQLite uniqueness failure is reported as a primary-key violation (2627), also
        ' where SQL Server would name a UNIQUE KEY constraint or report 2601 for a unique index.
        If m.Contains("UNIQUE constraint failed") Then Return New TsqlError(2627, "Violation of PRIMARY KEY constraint. Cannot insert duplicate key in object '" & detail.Split("."c)(0) & "'. (" & detail & ")", 14)
        If m.Contains("NOT NULL constraint failed") Then Return New TsqlError(515, "Cannot insert the value NULL into column '" & detail & "'; column does not allow nulls. INSERT fails.", 16, 2)
        ' The constraint, table and column names that SQL Server puts in this message are left
        ' out.
        If m.Contains("FOREIGN KEY constraint failed") Then Return New TsqlError(547, "The statement conflicted with a FOREIGN KEY constraint.")
        If m.Contains("no such table") OrElse m.Contains("no such view") Then Return New TsqlError(208, "Invalid object name '" & detail & "'.")
        If m.Contains("no such column") Then Return New TsqlError(207, "Invalid column name '" & detail & "'.")
        If m.Contains("no such function") Then Return New TsqlError(195, "'" & detail & "' is not a recognized built-in function name.", 15)
        If m.Contains("already exists") Then
            Dim nm = m
            Dim a = m.IndexOf("table ")
            If a >= 0 Then nm = m.Substring(a + 6).Replace(" already exists", "").Trim().Trim(""""c)
            Return New TsqlError(2714, "There is already an object named '" & nm & "' in the database.")
        End If
        If m.Contains("syntax error") OrElse m.Contains("incomplete input") Then
            Dim near = Text.RegularExpressions.Regex.Match(m, "near ""(.*)""")
            Return New TsqlError(102, "Incorrect syntax near '" & If(near.Success, near.Groups(1).Value, "end of input") & "'.", 15)
        End If
        Return New TsqlError(50000, m)
    End Function

    ' ================= expressions =================
    Public Function EvalScalar(toks As List(Of Tok)) As Object
        Dim tr As New Translator(Me)
        Dim sql = "SELECT " & tr.EmitAll(tr.Normalize(toks))
        Return QueryScalar(sql, tr.UsedVars)
    End Function

    Public Function EvalCond(toks As List(Of Tok)) As Boolean
        Dim tr As New Translator(Me)
        Try
            Dim sql = "SELECT CASE WHEN " & tr.EmitAll(tr.Normalize(toks)) & " THEN 1 ELSE 0 END"
            Dim v = QueryScalar(sql, tr.UsedVars)
            Return v IsNot Nothing AndAlso Not TypeOf v Is DBNull AndAlso SqlType.ToLong(v) = 1
        Finally
            DropTvfTables()
        End Try
    End Function

    Private Function MakeCommand(sql As String, used As IEnumerable(Of String)) As SqliteCommand
        Dim c = Srv.Conn.CreateCommand()
        c.CommandText = sql
        For Each v In used
            Dim slot As VarSlot = Nothing
            If Not Vars.TryGetValue(v, slot) Then Throw New TsqlError(137, "Must declare the scalar variable """ & v & """.", 15)
            c.Parameters.AddWithValue(v.ToLowerInvariant(), If(slot.Value, DBNull.Value))
        Next
        Return c
    End Function

    Private Function QueryScalar(sql As String, used As IEnumerable(Of String)) As Object
        Using c = MakeCommand(sql, used)
            Using r = c.ExecuteReader()
                If r.Read() Then Return If(r.IsDBNull(0), DBNull.Value, r.GetValue(0))
                Return DBNull.Value
            End Using
        End Using
    End Function

    ' ================= statements =================
    Private Sub RunSimple(tk As List(Of Tok), firstOfBatch As Boolean)
        If tk.Count = 0 Then Return
        Dim u0 = tk(0).Upper
        Dim u1 = If(tk.Count > 1, tk(1).Upper, "")
        Select Case u0
            Case "SET"
                If tk.Count > 1 AndAlso tk(1).Kind = TokKind.Var Then
                    Dim op = tk(2).Text
                    Dim expr = tk.GetRange(3, tk.Count - 3)
                    If op <> "=" Then
                        expr.Insert(0, New Tok(TokKind.Op, "("))
                        expr.Insert(0, New Tok(TokKind.Op, op.Substring(0, 1)))
                        expr.Insert(0, tk(1))
                        expr.Add(New Tok(TokKind.Op, ")"))
                    End If
                    Assign(tk(1).Text, EvalScalar(expr))
                    Return
                End If
                Select Case u1
                    ' SET options other than NOCOUNT, FMTONLY and DATEFORMAT are accepted and
                    ' ignored. The date order is also written to SqlType's shared DateFormatOrder,
                    ' which is not tied to this session, while SQL Server keeps the date format
                    ' per session.
                    Case "NOCOUNT" : If Sess IsNot Nothing Then Sess.NoCount = tk(2).IsWord("ON")
                    Case "FMTONLY" : If Sess IsNot Nothing Then Sess.FmtOnly = tk(2).IsWord("ON")
                    Case "DATEFORMAT" : If Sess IsNot Nothing Then Sess.DateFormat = tk(2).Text.ToLowerInvariant() : SqlType.DateFormatOrder = Sess.DateFormat
                End Select
                Return
            Case "DECLARE"
                RunDeclare(tk)
                Return
            Case "SELECT"
                If IsSelectAssign(tk) Then SelectAssign(tk) : Return
                RunSql(tk)
                Return
            Case "PRINT"
                If Out IsNot Nothing Then Out.Message(False, 0, 1, 0, SqlType.ToText(EvalScalar(tk.GetRange(1, tk.Count - 1))), ServerName, "", 1)
                Return
            Case "RAISERROR"
                RaiseError(tk)
                Return
            Case "THROW"
                ' The number is not checked against the 50000 minimum that SQL Server requires,
                ' and the state argument is ignored.
                Dim parts = Translator.SplitArgs(tk, 1, tk.Count)
                If parts.Count >= 2 Then
                    Dim num = CInt(SqlType.ToLong(EvalScalar(tk.GetRange(parts(0).Item1, parts(0).Item2 - parts(0).Item1))))
                    Dim msg = SqlType.ToText(EvalScalar(tk.GetRange(parts(1).Item1, parts(1).Item2 - parts(1).Item1)))
                    Throw New TsqlError(num, msg)
                End If
                ' A bare THROW outside CATCH is an error in SQL Server. Here it re-raises the last
                ' error that an earlier CATCH took, because m_errNumber is never cleared, and
                ' otherwise it does nothing.
                If m_errNumber <> 0 Then Throw New TsqlError(m_errNumber, m_errMessage)
                Return
            Case "RETURN"
                If tk.Count > 1 Then ReturnValue = EvalScalar(tk.GetRange(1, tk.Count - 1))
                Returned = True
                Return
            Case "EXEC", "EXECUTE"
                ExecStatement(tk, 1)
                Return
            Case "BEGIN"
                ' A distributed transaction is begun as a plain local one, and a transaction name
                ' is ignored.
                If u1 = "DISTRIBUTED" Then BeginTran() Else BeginTran()
                Return
            Case "COMMIT"
                CommitTran()
                Return
            Case "ROLLBACK"
                Dim nm As String = Nothing
                For k = 1 To tk.Count - 1
                    If Not tk(k).IsWord("TRAN", "TRANSACTION", "WORK") Then nm = tk(k).Text
                Next
                RollbackTran(nm)
                Return
            Case "SAVE"
                Dim nm = tk(tk.Count - 1).Text
                If Srv.TranCount = 0 Then Throw New TsqlError(628, "Cannot issue SAVE TRANSACTION when there is no active transaction.")
                Srv.Exec0("SAVEPOINT " & Translator.Q(nm))
                Srv.Savepoints.Add(nm)
                Return
            Case "USE"
                If Sess IsNot Nothing Then
                    Dim old = Sess.Db
                    ' The name is only recorded and announced. No database is checked or switched,
                    ' because every statement runs on the same SQLite connection; SQL Server fails
                    ' with error 911 for a database that does not exist.
                    Sess.Db = tk(1).Text
                    If Out IsNot Nothing Then Out.EnvChange(1, Sess.Db, old)
                End If
                Return
            Case "BACKUP"
                Backup(tk)
                Return
            Case "RESTORE"
                Restore(tk)
                Return
            ' These are accepted with no effect: WAITFOR returns at once, cursors fetch nothing,
            ' KILL ends no session, and GRANT, DENY and REVOKE change no permission, unlike on SQL
            ' Server.
            Case "DBCC", "GRANT", "DENY", "REVOKE", "WAITFOR", "OPEN", "CLOSE", "DEALLOCATE", "FETCH", "CHECKPOINT", "LOCK", "SETUSER", "RECONFIGURE", "KILL"
                Return
            Case "CREATE", "ALTER"
                If u1 = "PROC" OrElse u1 = "PROCEDURE" OrElse u1 = "FUNCTION" OrElse u1 = "TRIGGER" Then
                    Dim def = DefinitionText(tk)
                    Dim rt = Routine.Parse(def)
                    ' ALTER of a routine that does not exist creates it here, while SQL Server
                    ' fails with error 208.
                    If u0 = "CREATE" AndAlso Srv.Routines.ContainsKey(rt.Name) Then Throw New TsqlError(2714, "There is already an object named '" & rt.Name & "' in the database.")
                    Srv.SaveRoutine(rt)
                    Return
                End If
                ' These are accepted without effect, so no database, login, user, schema, role,
                ' statistics or synonym is created or altered.
                If u1 = "DATABASE" OrElse u1 = "LOGIN" OrElse u1 = "USER" OrElse u1 = "SCHEMA" OrElse u1 = "ROLE" OrElse u1 = "STATISTICS" OrElse u1 = "SYNONYM" Then Return
                If u0 = "ALTER" AndAlso u1 = "VIEW" Then
                    Dim tr0 As New Translator(Me)
                    Dim n = tr0.Normalize(tk)
                    Srv.Exec0("DROP VIEW IF EXISTS " & Translator.Q(n(2).Text))
                    n(0) = New Tok(TokKind.Word, "CREATE")
                    RunNormalized(n, tr0)
                    Return
                End If
                RunSql(tk)
                Return
            Case "DROP"
                If u1 = "PROC" OrElse u1 = "PROCEDURE" OrElse u1 = "FUNCTION" OrElse u1 = "TRIGGER" Then
                    Dim k = 2
                    If tk.Count > 3 AndAlso tk(2).IsWord("IF") Then k = 4
                    Dim nm = tk(tk.Count - 1).Text
                    ' With IF EXISTS a missing routine is no error. The message names a procedure
                    ' even when a function or trigger is dropped, where SQL Server's message names
                    ' the type of object dropped.
                    If Not Srv.DropRoutine(nm) AndAlso k = 2 Then Throw New TsqlError(3701, "Cannot drop the procedure '" & nm & "', because it does not exist or you do not have permission.", 11)
                    Return
                End If
                ' Dropping a database, login, user or statistics is accepted with no effect.
                If u1 = "DATABASE" OrElse u1 = "LOGIN" OrElse u1 = "USER" OrElse u1 = "STATISTICS" Then Return
                RunSql(tk)
                Return
        End Select
        If firstOfBatch AndAlso tk(0).IsIdent AndAlso Not tk(0).IsWord("INSERT", "UPDATE", "DELETE", "WITH", "TRUNCATE", "MERGE") Then
            ExecStatement(tk, 0)
            Return
        End If
        RunSql(tk)
    End Sub

    Private Shared Function DefinitionText(tk As List(Of Tok)) As String
        Dim sb As New StringBuilder()
        For Each t In tk
            If sb.Length > 0 Then sb.Append(" "c)
            sb.Append(t.ToString())
        Next
        Return sb.ToString()
    End Function

    Private Sub RunDeclare(tk As List(Of Tok))
        For Each part In Translator.SplitArgs(tk, 1, tk.Count)
            Dim s = part.Item1, e = part.Item2
            If s >= e Then Continue For
            Dim name = tk(s).Text
            Dim k = s + 1
            If k < e AndAlso tk(k).IsWord("AS") Then k += 1
            If k < e AndAlso tk(k).IsWord("TABLE") Then
                Dim open = k + 1
                Dim close = Translator.MatchParen(tk, open, e)
                Dim tr As New Translator(Me)
                Dim defs = tr.Normalize(tk.GetRange(open + 1, close - open - 1))
                TableVars.Add(name)
                Srv.Exec0("DROP TABLE IF EXISTS temp." & Translator.Q(name.ToLowerInvariant()))
                Srv.Exec0(tr.CreateTableFromDefs(name.ToLowerInvariant(), defs, 0, defs.Count))
                Continue For
            End If
            If k < e AndAlso tk(k).IsWord("CURSOR") Then Continue For
            Dim ts = k
            While k < e AndAlso Not tk(k).IsOp("=") : k += 1 : End While
            Dim type = String.Join("", tk.GetRange(ts, k - ts).Select(Function(t) If(t.Kind = TokKind.Op, t.Text, t.Text & " "))).Trim()
            Dim value As Object = DBNull.Value
            If k < e AndAlso tk(k).IsOp("=") Then value = EvalScalar(tk.GetRange(k + 1, e - k - 1))
            [Declare](name, type, value)
        Next
    End Sub

    Private Shared Function IsSelectAssign(tk As List(Of Tok)) As Boolean
        Dim k = 1
        If k < tk.Count AndAlso tk(k).IsWord("TOP") Then
            k += 1
            If k < tk.Count AndAlso tk(k).IsOp("(") Then k = Translator.MatchParen(tk, k, tk.Count) + 1 Else k += 1
        End If
        If k < tk.Count AndAlso tk(k).IsWord("DISTINCT") Then k += 1
        Return k + 1 < tk.Count AndAlso tk(k).Kind = TokKind.Var AndAlso tk(k + 1).Kind = TokKind.Op AndAlso (tk(k + 1).Text = "=" OrElse tk(k + 1).Text = "+=")
    End Function

    Private Sub SelectAssign(tk As List(Of Tok))
        ' SELECT @a = e1, @b = e2 [FROM ...]
        Dim fromIdx = tk.Count, depth = 0
        For k = 1 To tk.Count - 1
            If tk(k).IsOp("(") Then depth += 1
            If tk(k).IsOp(")") Then depth -= 1
            If depth = 0 AndAlso tk(k).IsWord("FROM", "WHERE", "ORDER", "GROUP", "UNION", "HAVING") Then fromIdx = k : Exit For
        Next
        Dim start = 1
        Dim newToks As New List(Of Tok) From {tk(0)}
        While start < fromIdx AndAlso tk(start).Kind <> TokKind.Var
            newToks.Add(tk(start)) : start += 1
        End While
        Dim targets As New List(Of (String, String))
        Dim first = True
        For Each part In Translator.SplitArgs(tk, start, fromIdx)
            If Not first Then newToks.Add(New Tok(TokKind.Op, ","))
            first = False
            Dim s = part.Item1
            If tk(s).Kind = TokKind.Var AndAlso s + 1 < part.Item2 AndAlso tk(s + 1).Kind = TokKind.Op AndAlso (tk(s + 1).Text = "=" OrElse tk(s + 1).Text = "+=") Then
                targets.Add((tk(s).Text, tk(s + 1).Text))
                If tk(s + 1).Text = "+=" Then
                    newToks.Add(tk(s)) : newToks.Add(New Tok(TokKind.Op, "+")) : newToks.Add(New Tok(TokKind.Op, "("))
                    newToks.AddRange(tk.GetRange(s + 2, part.Item2 - s - 2))
                    newToks.Add(New Tok(TokKind.Op, ")"))
                Else
                    newToks.AddRange(tk.GetRange(s + 2, part.Item2 - s - 2))
                End If
            Else
                targets.Add((Nothing, Nothing))
                newToks.AddRange(tk.GetRange(s, part.Item2 - s))
            End If
        Next
        newToks.AddRange(tk.GetRange(fromIdx, tk.Count - fromIdx))
        Dim tr As New Translator(Me)
        Dim sqls = tr.Statement(tr.Normalize(newToks))
        Dim n As Long = 0
        Using c = MakeCommand(sqls(0), tr.UsedVars)
            Using r = c.ExecuteReader()
                Dim last As Object() = Nothing
                While r.Read()
                    n += 1
                    last = New Object(r.FieldCount - 1) {}
                    r.GetValues(last)
                End While
                If last IsNot Nothing Then
                    For i = 0 To Math.Min(targets.Count, last.Length) - 1
                        If targets(i).Item1 IsNot Nothing Then Assign(targets(i).Item1, last(i))
                    Next
                End If
            End Using
        End Using
        RowCount = n
    End Sub

    Private Sub RaiseError(tk As List(Of Tok))
        Dim a = 1
        ' The first argument is always taken as message text and the error number is always 50000,
        ' while SQL Server looks a numeric first argument up in sys.messages. The state argument,
        ' parts(2), is never read.
        If tk.Count > 1 AndAlso tk(1).IsOp("(") Then a = 2
        Dim b = If(a = 2, Translator.MatchParen(tk, 1, tk.Count), tk.Count)
        Dim parts = Translator.SplitArgs(tk, a, b)
        Dim msg = SqlType.ToText(EvalScalar(tk.GetRange(parts(0).Item1, parts(0).Item2 - parts(0).Item1)))
        Dim sev = If(parts.Count > 1, CInt(SqlType.ToLong(EvalScalar(tk.GetRange(parts(1).Item1, parts(1).Item2 - parts(1).Item1)))), 16)
        Dim argsV As New List(Of Object)
        For i = 3 To parts.Count - 1
            argsV.Add(EvalScalar(tk.GetRange(parts(i).Item1, parts(i).Item2 - parts(i).Item1)))
        Next
        Dim idx = 0
        ' Flags, width and precision in a % specifier are matched but not applied: each argument
        ' is inserted as plain text, where SQL Server pads or formats it as the specifier says.
        msg = Text.RegularExpressions.Regex.Replace(msg, "%[-+ 0#]*\d*(\.\d+)?(l|h|I64)?[disuoxX]", Function(m)
                                                                                                       If idx < argsV.Count Then idx += 1 : Return SqlType.ToText(argsV(idx - 1))
                                                                                                       Return m.Value
                                                                                                   End Function)
        Dim err As New TsqlError(50000, msg, sev)
        If sev <= 10 Then
            If Out IsNot Nothing Then Out.Message(False, 50000, 1, sev, msg, ServerName, "", 1)
            Return
        End If
        Throw err
    End Sub

    ' ---- SQL run on SQLite ----
    Public Sub RunSql(tk As List(Of Tok))
        Dim tr As New Translator(Me)
        RunNormalized(tr.Normalize(tk), tr)
    End Sub

    Private Sub RunNormalized(tk As List(Of Tok), tr As Translator)
        Dim sqls = tr.Statement(tk)
        Dim cmdKind = CmdFor(tk)
        If tk.Count > 0 AndAlso tk(0).IsWord("CREATE", "ALTER", "DROP", "SELECT") Then Srv.ClearDeclCache()
        For Each sql In sqls
            RunOne(sql, tr.UsedVars, cmdKind)
        Next
        If sqls.Count = 0 Then SendDone(0, CMD_SELECT, 0, False)
    End Sub

    Private Shared Function CmdFor(tk As List(Of Tok)) As Integer
        If tk.Count = 0 Then Return CMD_SELECT
        Dim w = tk(0).Upper
        If w = "WITH" Then
            For Each t In tk
                If t.IsWord("INSERT") Then Return CMD_INSERT
                If t.IsWord("UPDATE") Then Return CMD_UPDATE
                If t.IsWord("DELETE") Then Return CMD_DELETE
            Next
        End If
        Select Case w
            Case "INSERT" : Return CMD_INSERT
            Case "UPDATE" : Return CMD_UPDATE
            Case "DELETE", "TRUNCATE" : Return CMD_DELETE
            Case "SELECT", "WITH" : Return CMD_SELECT
        End Select
        Return 0
    End Function

    Private Sub RunOne(sql As String, used As IEnumerable(Of String), cmdKind As Integer)
        Using c = MakeCommand(sql, used)
            Using r = c.ExecuteReader()
                If r.FieldCount > 0 Then
                    Dim n = SendResultSet(r, sql)
                    RowCount = n
                    ' a SELECT ... INTO (CREATE TABLE AS) has no columns
                    SendDone(DONE_COUNT, CMD_SELECT, n, True)
                Else
                    Dim n = r.RecordsAffected
                    While r.NextResult() : End While
                    If cmdKind = CMD_INSERT OrElse cmdKind = CMD_UPDATE OrElse cmdKind = CMD_DELETE OrElse sql.StartsWith("CREATE TABLE", StringComparison.OrdinalIgnoreCase) AndAlso sql.Contains(" AS SELECT") OrElse sql.StartsWith("CREATE TEMP TABLE", StringComparison.OrdinalIgnoreCase) AndAlso sql.Contains(" AS SELECT") Then
                        If n < 0 Then n = 0
                        If sql.Contains(" AS SELECT") Then n = CountCreatedAs(sql)
                        RowCount = n
                        SendDone(DONE_COUNT, If(cmdKind = 0, CMD_SELECT, cmdKind), n, False)
                    Else
                        RowCount = 0
                        SendDone(0, If(cmdKind = 0, CMD_SELECT, cmdKind), 0, False)
                    End If
                End If
            End Using
        End Using
    End Sub

    Private Function CountCreatedAs(sql As String) As Long
        Try
            Dim p = sql.IndexOf("TABLE ", StringComparison.OrdinalIgnoreCase) + 6
            Dim q = sql.IndexOf(" AS SELECT", StringComparison.Ordinal)
            Return CLng(QueryScalar("SELECT count(*) FROM " & sql.Substring(p, q - p), New String() {}))
        Catch
            Return 0
        End Try
    End Function

    Private Sub SendDone(status As Integer, cmd As Integer, count As Long, isSelect As Boolean)
        DoneCount += 1
        If Out Is Nothing Then Return
        Dim st = status Or DONE_MORE
        If Sess IsNot Nothing AndAlso Sess.NoCount Then st = st And Not DONE_COUNT
        Out.Done(If(InProc, &HFF, &HFD), st, cmd, count)
    End Sub

    ''' <summary>Reads all rows and writes COLMETADATA + ROW tokens; returns the row count.</summary>
    Private Function SendResultSet(r As SqliteDataReader, sql As String) As Long
        Dim n = r.FieldCount
        Dim names(n - 1) As String
        Dim types(n - 1) As SqlType
        Dim schema As System.Collections.ObjectModel.ReadOnlyCollection(Of DbColumn) = Nothing
        Dim identityCol(n - 1) As Boolean
        For i = 0 To n - 1
            names(i) = r.GetName(i)
            If LooksLikeExpression(names(i)) Then names(i) = ""
            Dim decl As String = Nothing
            Try
                decl = r.GetDataTypeName(i)
            Catch
            End Try
            ' Microsoft.Data.Sqlite reports the storage class when there is no declared type
            ' identity columns are declared INTEGER PRIMARY KEY AUTOINCREMENT (Translator.CreateTable)
            If decl = "INTEGER" AndAlso IsDeclared(r, i, schema) Then identityCol(i) = True
            If decl IsNot Nothing AndAlso (decl = "INTEGER" OrElse decl = "REAL" OrElse decl = "TEXT" OrElse decl = "BLOB") AndAlso Not IsDeclared(r, i, schema) Then decl = Nothing
            If decl IsNot Nothing AndAlso Not decl.Contains("("c) AndAlso NeedsFullDecl(decl) Then decl = FullDecl(r, i, schema, decl)
            If decl IsNot Nothing Then types(i) = SqlType.FromDeclared(decl)
        Next
        If types.Contains(Nothing) Then AggregateTypes(sql, types)
        Dim rows As New List(Of Object())
        While r.Read()
            Dim vals(n - 1) As Object
            r.GetValues(vals)
            rows.Add(vals)
        End While
        ' infer the types of expression columns from their values
        For i = 0 To n - 1
            If types(i) IsNot Nothing Then
                If types(i).Kind = SqlKind.NVarChar Then
                    Dim maxLen = 0
                    For Each row In rows
                        If TypeOf row(i) Is String Then maxLen = Math.Max(maxLen, CStr(row(i)).Length)
                    Next
                    If maxLen > 4000 Then types(i) = New SqlType(SqlKind.NVarCharMax) Else If maxLen > types(i).Length Then types(i).Length = 4000
                End If
                If types(i).Kind = SqlKind.VarBinary Then
                    Dim maxLen = 0
                    For Each row In rows
                        If TypeOf row(i) Is Byte() Then maxLen = Math.Max(maxLen, CType(row(i), Byte()).Length)
                    Next
                    If maxLen > 8000 Then types(i) = New SqlType(SqlKind.VarBinaryMax) Else If maxLen > types(i).Length Then types(i).Length = 8000
                End If
                Continue For
            End If
            types(i) = InferType(rows, i)
        Next
        If Out Is Nothing Then Return rows.Count
        Out.U8(&H81)
        Out.U16(n)
        For i = 0 To n - 1
            Out.U32(0)
            ' Every column is flagged nullable, whereas SQL Server reports each column's real
            ' nullability.
            Out.U16(If(identityCol(i), &H19, &H9))   ' nullable, updatable unknown, identity
            types(i).WriteTypeInfo(Out)
            Out.BVarChar(names(i))
        Next
        ' Under FMTONLY SQL Server runs nothing and sends metadata only. Here the statement has
        ' already run, so any changes it made stay, and only the rows are withheld.
        If Sess IsNot Nothing AndAlso Sess.FmtOnly Then rows.Clear()
        For Each row In rows
            Out.U8(&HD1)
            For i = 0 To n - 1
                Try
                    Dim w As New TdsWriter()
                    types(i).WriteValue(w, row(i))
                    Out.Raw(w.ToArray())
                Catch ex As Exception
                    ' A value that does not convert to the column's type is logged and sent as
                    ' NULL, where SQL Server would fail the statement with a conversion error.
                    Srv.Log(names(i) & " = " & SqlType.ToText(row(i)), "value does not convert to " & types(i).Kind.ToString() & ": " & ex.Message)
                    types(i).WriteValue(Out, Nothing)
                End Try
            Next
        Next
        Return rows.Count
    End Function

    ''' <summary>
    ''' The types of the outer query's items SUM/AVG/MIN/MAX(x) (also inside ISNULL(..., y)) and COUNT,
    ''' which SQLite leaves undeclared: SQL Server's, from the declared type of x, which SQLite tells
    ''' for the same query with those items written (x) (prepared only, not run).
    ''' </summary>
    Private Sub AggregateTypes(sql As String, types As SqlType())
        Dim tk = Lexer.Tokenize(sql)
        Dim k = 0, depth = 0
        While k < tk.Count AndAlso Not (depth = 0 AndAlso tk(k).IsWord("SELECT"))   ' after WITH ... AS (...)
            If tk(k).IsOp("(") Then depth += 1
            If tk(k).IsOp(")") Then depth -= 1
            k += 1
        End While
        Dim listStart = k + 1
        If listStart < tk.Count AndAlso tk(listStart).IsWord("DISTINCT", "ALL") Then listStart += 1
        Dim fromIdx = listStart
        depth = 0
        While fromIdx < tk.Count AndAlso Not (depth = 0 AndAlso tk(fromIdx).IsWord("FROM"))
            If tk(fromIdx).IsOp("(") Then depth += 1
            If tk(fromIdx).IsOp(")") Then depth -= 1
            fromIdx += 1
        End While
        If listStart >= fromIdx Then Return
        ' an item that is CAST(x AS type) [[AS] alias] (here tsql_convert('type', x)) takes the CAST's type, as on SQL Server
        Dim items = Translator.SplitArgs(tk, listStart, fromIdx)
        For i = 0 To Math.Min(items.Count, types.Length) - 1
            Dim s = items(i).Item1, e = items(i).Item2
            If types(i) IsNot Nothing OrElse e - s < 5 OrElse Not tk(s).IsWord("TSQL_CONVERT") OrElse Not tk(s + 1).IsOp("(") OrElse tk(s + 2).Kind <> TokKind.Str Then Continue For
            Dim c = Translator.MatchParen(tk, s + 1, e)
            If c >= 0 AndAlso (c + 1 >= e OrElse tk(c + 1).IsWord("AS") OrElse c + 2 = e) Then types(i) = SqlType.FromDeclared(tk(s + 2).Text)
        Next
        Dim probe As New List(Of Tok)(tk.GetRange(0, listStart))
        Dim fns As New List(Of String)
        For Each part In items
            Dim s = part.Item1, e = part.Item2
            If probe.Count > listStart Then probe.Add(New Tok(TokKind.Op, ","))
            Dim a = s, fn As String = Nothing
            If e - s > 4 AndAlso tk(s).IsWord("IFNULL") AndAlso tk(s + 1).IsOp("(") Then a = s + 2
            If a + 2 < e AndAlso tk(a).IsWord("SUM", "AVG", "MIN", "MAX", "COUNT", "COUNT_BIG") AndAlso tk(a + 1).IsOp("(") Then
                Dim c = Translator.MatchParen(tk, a + 1, e)
                Dim itemEnd = If(a > s, If(c + 1 < e AndAlso tk(c + 1).IsOp(","), Translator.MatchParen(tk, s + 1, e), -1), c)
                ' the item is the call, [AS] alias aside
                If itemEnd >= 0 AndAlso (itemEnd + 1 >= e OrElse tk(itemEnd + 1).IsWord("AS") OrElse itemEnd + 2 = e) Then
                    fn = tk(a).Text.ToUpperInvariant()
                    If fn <> "COUNT" AndAlso fn <> "COUNT_BIG" Then
                        Dim x = a + 2
                        If tk(x).IsWord("DISTINCT", "ALL") Then x += 1
                        probe.Add(New Tok(TokKind.Op, "(")) : probe.AddRange(tk.GetRange(x, c - x)) : probe.Add(New Tok(TokKind.Op, ")"))
                    End If
                End If
            End If
            If fn Is Nothing OrElse fn.StartsWith("COUNT") Then probe.AddRange(tk.GetRange(s, e - s))
            fns.Add(fn)
        Next
        If fns.All(Function(f) f Is Nothing) OrElse fns.Count <> types.Length Then Return
        probe.AddRange(tk.GetRange(fromIdx, tk.Count - fromIdx))
        Dim stmt As SQLitePCL.sqlite3_stmt = Nothing
        If SQLitePCL.raw.sqlite3_prepare_v2(Srv.Conn.Handle, String.Join(" ", probe), stmt) <> SQLitePCL.raw.SQLITE_OK Then
            stmt?.Dispose()
            Return
        End If
        Using stmt
            For i = 0 To types.Length - 1
                If types(i) IsNot Nothing OrElse fns(i) Is Nothing Then Continue For
                If fns(i) = "COUNT" Then types(i) = New SqlType(SqlKind.Int) : Continue For
                If fns(i) = "COUNT_BIG" Then types(i) = New SqlType(SqlKind.BigInt) : Continue For
                Dim t = SqlType.FromDeclared(SQLitePCL.raw.sqlite3_column_decltype(stmt, i).utf8_to_string())
                If t Is Nothing OrElse fns(i) = "MIN" OrElse fns(i) = "MAX" Then types(i) = t : Continue For
                ' SUM and AVG: small integers give int, real gives float, decimal widens; not a number: from the values
                Select Case t.Kind
                    Case SqlKind.TinyInt, SqlKind.SmallInt : types(i) = New SqlType(SqlKind.Int)
                    Case SqlKind.Real : types(i) = New SqlType(SqlKind.Float)
                    Case SqlKind.Int, SqlKind.BigInt, SqlKind.Money, SqlKind.Float : types(i) = t
                    Case SqlKind.Decimal
                        t.Precision = 38
                        If fns(i) = "AVG" Then t.Scale = Math.Max(t.Scale, 6)
                        types(i) = t
                End Select
            Next
        End Using
    End Sub

    ''' <summary>SQLite names an unaliased expression column by its text; SQL Server leaves it unnamed.</summary>
    Private Shared Function LooksLikeExpression(name As String) As Boolean
        If name.Length = 0 Then Return False
        If name.IndexOfAny({"("c, "'"c, "+"c, "*"c, "/"c, "="c, "<"c, ">"c, """"c}) >= 0 Then Return True
        If Char.IsDigit(name(0)) OrElse name(0) = "@"c OrElse name(0) = "-"c Then Return True
        Return name.Equals("NULL", StringComparison.OrdinalIgnoreCase)
    End Function

    Private Shared Function NeedsFullDecl(decl As String) As Boolean
        Dim d = decl.ToLowerInvariant()
        Return d = "decimal" OrElse d = "numeric" OrElse d = "nvarchar" OrElse d = "varchar" OrElse d = "char" OrElse d = "nchar" OrElse d = "varbinary" OrElse d = "binary"
    End Function

    ''' <summary>The declared type with its (length) or (precision,scale), which the reader leaves out.</summary>
    Private Function FullDecl(r As SqliteDataReader, i As Integer, ByRef schema As System.Collections.ObjectModel.ReadOnlyCollection(Of DbColumn), decl As String) As String
        Try
            If schema Is Nothing Then schema = r.GetColumnSchema()
            Dim tbl = schema(i).BaseTableName, col = schema(i).BaseColumnName
            If String.IsNullOrEmpty(tbl) OrElse String.IsNullOrEmpty(col) Then Return decl
            Dim full = Srv.DeclaredType(tbl, col)
            Return If(full, decl)
        Catch
            Return decl
        End Try
    End Function

    Private Shared Function IsDeclared(r As SqliteDataReader, i As Integer, ByRef schema As System.Collections.ObjectModel.ReadOnlyCollection(Of DbColumn)) As Boolean
        ' a column of a table has an origin; an expression has none
        Try
            If schema Is Nothing Then schema = r.GetColumnSchema()
            Return Not String.IsNullOrEmpty(schema(i).BaseColumnName)
        Catch
            Return False
        End Try
    End Function

    Private Shared Function InferType(rows As List(Of Object()), i As Integer) As SqlType
        Dim allLong = True, anyVal = False, allDate = True, anyDouble = False, anyText = False, anyBlob = False
        Dim maxText = 0, maxBlob = 0
        Dim big = False
        For Each row In rows
            Dim v = row(i)
            If v Is Nothing OrElse TypeOf v Is DBNull Then Continue For
            anyVal = True
            If TypeOf v Is Long Then
                allDate = False
                If CLng(v) > Integer.MaxValue OrElse CLng(v) < Integer.MinValue Then big = True
            ElseIf TypeOf v Is Double Then
                allLong = False : allDate = False : anyDouble = True
            ElseIf TypeOf v Is String Then
                allLong = False : anyText = True
                maxText = Math.Max(maxText, CStr(v).Length)
                If Not TsqlFunctions.LooksLikeStoredDate(CStr(v)) OrElse CStr(v).Length < 19 Then allDate = False
            ElseIf TypeOf v Is Byte() Then
                allLong = False : allDate = False : anyBlob = True
                maxBlob = Math.Max(maxBlob, CType(v, Byte()).Length)
            End If
        Next
        If Not anyVal Then Return New SqlType(SqlKind.Int)
        If anyBlob Then Return If(maxBlob > 8000, New SqlType(SqlKind.VarBinaryMax), New SqlType(SqlKind.VarBinary) With {.Length = 8000})
        If anyText Then
            If allDate Then Return New SqlType(SqlKind.DateTime)
            Return If(maxText > 4000, New SqlType(SqlKind.NVarCharMax), New SqlType(SqlKind.NVarChar) With {.Length = 4000})
        End If
        If anyDouble Then Return New SqlType(SqlKind.Float)
        Return New SqlType(If(big, SqlKind.BigInt, SqlKind.Int))
    End Function

    ' ================= transactions =================
    Private Function Descriptor(id As Long) As Byte()
        Return BitConverter.GetBytes(id)
    End Function

    Public Sub BeginTran()
        ' The nesting count and the SQLite transaction are kept on ServerState, not on Session,
        ' while SQL Server keeps @@TRANCOUNT per session.
        If Srv.TranCount = 0 Then
            Srv.Exec0("BEGIN")
            Srv.TranOwner = Sess
            Srv.TranId += 1
            Srv.Savepoints.Clear()
            If Out IsNot Nothing Then Out.EnvChangeBytes(8, Descriptor(Srv.TranId), New Byte() {})
        End If
        Srv.TranCount += 1
    End Sub

    Public Sub CommitTran()
        If Srv.TranCount = 0 Then Throw New TsqlError(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        Srv.TranCount -= 1
        If Srv.TranCount = 0 Then
            Srv.Exec0("COMMIT")
            Srv.TranOwner = Nothing
            If Out IsNot Nothing Then Out.EnvChangeBytes(9, New Byte() {}, Descriptor(Srv.TranId))
        End If
    End Sub

    Public Sub RollbackTran(Optional name As String = Nothing)
        If name IsNot Nothing AndAlso Srv.Savepoints.Contains(name, StringComparer.OrdinalIgnoreCase) Then
            Srv.Exec0("ROLLBACK TO " & Translator.Q(name))
            Return
        End If
        If Srv.TranCount = 0 Then Throw New TsqlError(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        Srv.TranCount = 0
        Srv.TranOwner = Nothing
        Srv.Exec0("ROLLBACK")
        If Out IsNot Nothing Then Out.EnvChangeBytes(10, New Byte() {}, Descriptor(Srv.TranId))
    End Sub

    ' ================= EXEC =================
    ''' <summary>EXEC [@r =] proc [args] | EXEC (@sql) | EXEC sp_executesql ... ; tk(start) is after EXEC.</summary>
    Private Sub ExecStatement(tk As List(Of Tok), start As Integer)
        Dim k = start
        Dim retVar As String = Nothing
        If k + 1 < tk.Count AndAlso tk(k).Kind = TokKind.Var AndAlso tk(k + 1).IsOp("=") Then retVar = tk(k).Text : k += 2
        If k < tk.Count AndAlso tk(k).IsOp("(") Then
            ' dynamic SQL
            Dim c = Translator.MatchParen(tk, k, tk.Count)
            Dim sql = SqlType.ToText(EvalScalar(tk.GetRange(k + 1, c - k - 1)))
            Dim inner As New Exec(Srv, Sess, Out, InProc)
            inner.RunBatch(sql)
            RowCount = inner.RowCount
            Return
        End If
        ' [server.][db.][schema.]name, also db..name
        Dim name = ""
        While k < tk.Count AndAlso (tk(k).IsOp(".") OrElse (tk(k).IsIdent AndAlso (name = "" OrElse tk(k - 1).IsOp("."))) OrElse (tk(k).Kind = TokKind.Var AndAlso name = ""))
            If Not tk(k).IsOp(".") Then name = tk(k).Text
            k += 1
        End While
        If k < tk.Count AndAlso tk(k).IsOp(";") Then k += 2
        If name.StartsWith("@") Then
            Dim slot As VarSlot = Nothing
            If Vars.TryGetValue(name, slot) Then name = SqlType.ToText(slot.Value)
        End If
        ' arguments: [@p =] value [OUTPUT]
        Dim args As New List(Of CallArg)
        For Each part In Translator.SplitArgs(tk, k, tk.Count)
            Dim s = part.Item1, e = part.Item2
            If s >= e Then Continue For
            Dim a As New CallArg()
            If tk(s).Kind = TokKind.Var AndAlso s + 1 < e AndAlso tk(s + 1).IsOp("=") Then a.Name = tk(s).Text : s += 2
            If e - 1 >= s AndAlso tk(e - 1).IsWord("OUTPUT", "OUT") Then a.IsOutput = True : e -= 1
            If a.IsOutput AndAlso e - s = 1 AndAlso tk(s).Kind = TokKind.Var Then a.OutVar = tk(s).Text
            If e - s = 1 AndAlso tk(s).Kind = TokKind.Word AndAlso Not tk(s).IsWord("NULL", "DEFAULT") Then
                a.Value = tk(s).Text   ' bare word = string
            ElseIf e - s = 1 AndAlso tk(s).IsWord("DEFAULT") Then
                a.IsDefault = True
            Else
                a.Value = EvalScalar(tk.GetRange(s, e - s))
            End If
            args.Add(a)
        Next
        If name.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
            If args.Count = 0 Then Return
            Dim inner As New Exec(Srv, Sess, Out, InProc)
            Dim declText = If(args.Count > 1, SqlType.ToText(args(1).Value), "")
            Dim decls = ParseParamDecls(declText)
            For Each d In decls
                inner.Declare(d.Item1, d.Item2, DBNull.Value)
            Next
            Dim pos = 0
            For i = 2 To args.Count - 1
                Dim a = args(i)
                Dim pname = If(a.Name, If(pos < decls.Count, decls(pos).Item1, Nothing))
                pos += 1
                If pname IsNot Nothing AndAlso inner.Vars.ContainsKey(pname) Then inner.Assign(pname, a.Value)
            Next
            inner.RunBatch(SqlType.ToText(args(0).Value))
            For i = 2 To args.Count - 1
                Dim a = args(i)
                ' Only named OUTPUT arguments are copied back; SQL Server also returns positional
                ' ones.
                If a.OutVar IsNot Nothing AndAlso a.Name IsNot Nothing AndAlso inner.Vars.ContainsKey(a.Name) Then Assign(a.OutVar, inner.Vars(a.Name).Value)
            Next
            RowCount = inner.RowCount
            Return
        End If
        Dim results = CallProcedure(name, args, Nothing)
        For Each a In args
            If a.OutVar IsNot Nothing AndAlso results.ContainsKey(a) Then Assign(a.OutVar, results(a))
        Next
        If retVar IsNot Nothing Then Assign(retVar, LastReturn)
    End Sub

    Public Class CallArg
        Public Name As String
        Public Value As Object = DBNull.Value
        Public IsOutput As Boolean
        Public OutVar As String
        Public IsDefault As Boolean
        Public DeclType As String
    End Class

    Public LastReturn As Object = 0L

    Public Shared Function ParseParamDecls(text As String) As List(Of (String, String, Boolean))
        Dim r As New List(Of (String, String, Boolean))
        If String.IsNullOrWhiteSpace(text) Then Return r
        Dim tk = Lexer.Tokenize(text)
        For Each part In Translator.SplitArgs(tk, 0, tk.Count)
            Dim s = part.Item1, e = part.Item2
            If s >= e OrElse tk(s).Kind <> TokKind.Var Then Continue For
            Dim isOut = False
            If tk(e - 1).IsWord("OUTPUT", "OUT") Then isOut = True : e -= 1
            Dim k = s + 1
            If k < e AndAlso tk(k).IsWord("AS") Then k += 1
            Dim ee = k
            While ee < e AndAlso Not tk(ee).IsOp("=") : ee += 1 : End While
            Dim type = String.Join("", tk.GetRange(k, ee - k).Select(Function(t) If(t.Kind = TokKind.Op, t.Text, t.Text & " "))).Trim()
            r.Add((tk(s).Text, type, isOut))
        Next
        Return r
    End Function

    ''' <summary>Calls a stored procedure; returns the OUTPUT values per argument. Writes DONEINPROC tokens of its statements.</summary>
    Public Function CallProcedure(name As String, args As List(Of CallArg), ByRef outTypes As Dictionary(Of CallArg, String)) As Dictionary(Of CallArg, Object)
        Dim res As New Dictionary(Of CallArg, Object)
        outTypes = New Dictionary(Of CallArg, String)
        Dim rt As Routine = Nothing
        If Not Srv.Routines.TryGetValue(name, rt) OrElse rt.Kind <> "P" Then
            Select Case name.ToLowerInvariant()
                ' These system procedures are accepted and do nothing, returning 0, where SQL
                ' Server would act on logins, users, settings, files or statistics.
                Case "sp_reset_connection", "sp_addlogin", "sp_adduser", "sp_addsrvrolemember", "sp_configure", "sp_dboption", "sp_detach_db", "sp_attach_db", "sp_grantdbaccess", "sp_changedbowner", "sp_defaultdb", "sp_password", "sp_dropuser", "sp_droplogin", "sp_updatestats", "sp_recompile", "sp_refreshview"
                    LastReturn = 0L
                    Return res
                Case "sp_tablecollations_100", "sp_tablecollations_90"
                    ' what SqlBulkCopy asks before INSERT BULK: one row per column, collation name in column 4
                    Dim tname = SqlType.ToText(args(0).Value).Split("."c).Last().Trim("["c, "]"c)
                    ' Every text column gets one fixed collation name and tds_collation is NULL;
                    ' SQL Server reports each column's own collation.
                    RunOne("SELECT cid + 1 AS colid, name, NULL AS tds_collation, CASE WHEN lower(type) LIKE '%char%' OR lower(type) LIKE '%text%' THEN 'SQL_Latin1_General_CP1_CI_AS' END AS collation_name FROM pragma_table_info('" & tname.Replace("'", "''") & "')", New String() {}, CMD_SELECT)
                    LastReturn = 0L
                    Return res
                Case "sp_rename"
                    ' Any type other than COLUMN is renamed as a table. SQL Server also renames
                    ' indexes and other objects, and it prints a caution about changing names.
                    If args.Count >= 2 Then
                        Dim oldName = SqlType.ToText(args(0).Value), newName = SqlType.ToText(args(1).Value)
                        If args.Count >= 3 AndAlso SqlType.ToText(args(2).Value).Equals("COLUMN", StringComparison.OrdinalIgnoreCase) Then
                            Dim p = oldName.LastIndexOf("."c)
                            Srv.Exec0("ALTER TABLE " & Translator.Q(oldName.Substring(0, p).Split("."c).Last().Trim("["c, "]"c)) & " RENAME COLUMN " & Translator.Q(oldName.Substring(p + 1).Trim("["c, "]"c)) & " TO " & Translator.Q(newName))
                        Else
                            Srv.Exec0("ALTER TABLE " & Translator.Q(oldName.Split("."c).Last().Trim("["c, "]"c)) & " RENAME TO " & Translator.Q(newName))
                        End If
                    End If
                    LastReturn = 0L
                    Return res
            End Select
            Throw New TsqlError(2812, "Could not find stored procedure '" & name & "'.")
        End If
        Dim inner As New Exec(Srv, Sess, Out, True)
        Dim bound As New Dictionary(Of String, CallArg)(StringComparer.OrdinalIgnoreCase)
        For i = 0 To args.Count - 1
            Dim a = args(i)
            If a.Name IsNot Nothing Then
                bound(a.Name) = a
            ElseIf i < rt.Params.Count Then
                bound(rt.Params(i).Name) = a
            End If
        Next
        For Each p In rt.Params
            Dim a As CallArg = Nothing
            Dim v As Object = DBNull.Value
            If bound.TryGetValue(p.Name, a) AndAlso Not a.IsDefault Then
                v = a.Value
            ElseIf p.DefaultToks IsNot Nothing Then
                v = EvalScalar(p.DefaultToks)
            ElseIf Not p.IsOutput Then
                Throw New TsqlError(201, "Procedure or function '" & rt.Name & "' expects parameter '" & p.Name & "', which was not supplied.")
            End If
            inner.Declare(p.Name, p.Type, v)
        Next
        ' SET options a procedure changes (NOCOUNT) revert when it returns, as in SQL Server.
        Dim noCount = Sess IsNot Nothing AndAlso Sess.NoCount
        Try
            inner.RunStmts(rt.Body)
        Finally
            inner.DropTableVars()
            If Sess IsNot Nothing Then Sess.NoCount = noCount
        End Try
        LastReturn = If(inner.ReturnValue Is Nothing OrElse TypeOf inner.ReturnValue Is DBNull, 0L, SqlType.ToLong(inner.ReturnValue))
        RowCount = inner.RowCount
        For Each p In rt.Params
            Dim a As CallArg = Nothing
            If p.IsOutput AndAlso bound.TryGetValue(p.Name, a) Then
                res(a) = inner.Vars(p.Name).Value
                outTypes(a) = p.Type
            End If
        Next
        Return res
    End Function

    ' ================= BACKUP / RESTORE =================
    Private Function DiskPath(tk As List(Of Tok)) As String
        For k = 0 To tk.Count - 3
            ' Only the first DISK = device is used; SQL Server can also spread a backup across
            ' several devices.
            If tk(k).IsWord("DISK") AndAlso tk(k + 1).IsOp("=") Then
                Dim v = If(tk(k + 2).Kind = TokKind.Var, SqlType.ToText(Vars(tk(k + 2).Text).Value), tk(k + 2).Text)
                Return MapPath(v)
            End If
        Next
        Throw New TsqlError(102, "Incorrect syntax near 'DISK'.", 15)
    End Function

    Public Shared Function MapPath(p As String) As String
        Return p.Trim().Replace("\", "/")
    End Function

    Private Sub Backup(tk As List(Of Tok))
        ' BACKUP LOG is accepted and writes nothing.
        If tk.Count > 1 AndAlso tk(1).IsWord("LOG") Then Return
        Dim path = DiskPath(tk)
        Try
            Dim dir = IO.Path.GetDirectoryName(path)
            If Not String.IsNullOrEmpty(dir) AndAlso Not Directory.Exists(dir) Then Throw New DirectoryNotFoundException(dir)
            ' An existing backup file is replaced, and every backup is a full copy of the SQLite
            ' database. WITH options such as NOINIT or DIFFERENTIAL are not read, whereas SQL
            ' Server appends a backup set by default and backs up only the changes for
            ' DIFFERENTIAL.
            If File.Exists(path) Then File.Delete(path)
            Using dest As New SqliteConnection("Data Source=" & path & ";Pooling=False")
                dest.Open()
                Srv.Conn.BackupDatabase(dest)
            End Using
        Catch ex As Exception When Not TypeOf ex Is TsqlError
            Throw New TsqlError(3201, "Cannot open backup device '" & path & "'. Operating system error 3(" & ex.Message & ").")
        End Try
        If Out IsNot Nothing Then Out.Message(False, 3014, 1, 0, "BACKUP DATABASE successfully processed.", ServerName, "", 1)
    End Sub

    Private Sub Restore(tk As List(Of Tok))
        Dim what = If(tk.Count > 1, tk(1).Upper, "")
        Dim path = DiskPath(tk)
        If Not File.Exists(path) Then Throw New TsqlError(3201, "Cannot open backup device '" & path & "'. Operating system error 2(The system cannot find the file specified.).")
        If what = "FILELISTONLY" OrElse what = "HEADERONLY" OrElse what = "LABELONLY" Then
            Dim sql As String
            If what = "FILELISTONLY" Then
                ' A fixed file list names this server's own database file, with zero sizes,
                ' whatever the backup holds; SQL Server reads the list from the backup and returns
                ' many more columns.
                sql = "SELECT 'eStock' AS LogicalName, '" & Srv.DbFile.Replace("'", "''") & "' AS PhysicalName, 'D' AS Type, 'PRIMARY' AS FileGroupName, 0 AS Size, 0 AS MaxSize UNION ALL SELECT 'eStock_log', '" & Srv.DbFile.Replace("'", "''") & ".log', 'L', NULL, 0, 0"
            Else
                ' HEADERONLY and LABELONLY both give this one short row. SQL Server's LABELONLY
                ' describes the media instead, and both return many more columns.
                sql = "SELECT '" & IO.Path.GetFileNameWithoutExtension(path).Replace("'", "''") & "' AS BackupName, 1 AS BackupType, 'eStock' AS DatabaseName, '" & SqlType.FormatDate(File.GetLastWriteTime(path)) & "' AS BackupFinishDate, 1 AS Position"
            End If
            RunOne(sql, New String() {}, CMD_SELECT)
            Return
        End If
        ' Nothing is verified beyond the file existing, whereas SQL Server reads the backup set
        ' and reports whether it is valid.
        If what = "VERIFYONLY" Then Return
        ' An open transaction is rolled back here, while SQL Server refuses to run a restore
        ' inside a transaction.
        If Srv.TranCount > 0 Then
            Srv.TranCount = 0 : Srv.TranOwner = Nothing
            Try
                Srv.Exec0("ROLLBACK")
            Catch
            End Try
        End If
        ' The database name, MOVE and REPLACE are not read: the file always overwrites the one
        ' SQLite database, and no other connection is made to leave, where SQL Server requires
        ' exclusive access.
        Using src As New SqliteConnection("Data Source=" & path & ";Pooling=False;Mode=ReadOnly")
            src.Open()
            src.BackupDatabase(Srv.Conn)
        End Using
        Srv.LoadRoutines()
        Srv.ClearDeclCache()
        If Out IsNot Nothing Then Out.Message(False, 3014, 1, 0, "RESTORE DATABASE successfully processed.", ServerName, "", 1)
    End Sub
End Class

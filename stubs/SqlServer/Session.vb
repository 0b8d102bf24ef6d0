' Stands in for one SQL Server client connection: PRELOGIN, LOGIN7, SQL batches, RPC
' (sp_executesql, sp_prepare/sp_execute, procedures with OUTPUT parameters and return value),
' transaction-manager requests, attention and the INSERT BULK that SqlBulkCopy sends.
Imports System.IO
Imports System.Net.Sockets
Imports System.Text

Public Class Session
    Public ReadOnly Srv As ServerState
    Private ReadOnly m_client As TcpClient
    Private m_tds As TdsStream
    Public Spid As Integer
    Public Db As String = "master"
    Private m_loginDb As String = "master"
    Public NoCount As Boolean
    Public FmtOnly As Boolean
    Public DateFormat As String = "mdy"
    Private ReadOnly m_prepared As New Dictionary(Of Integer, (String, String))
    Private m_nextHandle As Integer = 1
    Private m_bulk As BulkTarget

    Private Class BulkTarget
        Public Table As String
        Public Columns As List(Of String)
    End Class

    Public Sub New(srv As ServerState, client As TcpClient)
        Me.Srv = srv
        m_client = client
        Spid = srv.NextSpid()
    End Sub

    Public Sub Run()
        Try
            m_client.NoDelay = True
            m_tds = New TdsStream(m_client.GetStream())
            Do
                Dim type As Byte, status As Byte
                Dim data = m_tds.ReadMessage(type, status)
                If data Is Nothing Then Exit Do
                If (status And &H8) <> 0 OrElse (status And &H10) <> 0 Then ResetSession((status And &H10) = 0)
                Dim reply As Byte()
                Select Case type
                    Case PKT_PRELOGIN : reply = PreLogin(data)
                    Case PKT_LOGIN7
                        Dim ok As Boolean
                        reply = Login(data, ok)
                        m_tds.WriteMessage(PKT_REPLY, reply)
                        If Not ok Then Exit Do
                        Continue Do
                    Case PKT_SQLBATCH : reply = Batch(data)
                    Case PKT_RPC : reply = Rpc(data)
                    Case PKT_TM : reply = TransactionRequest(data)
                    Case PKT_ATTENTION
                        Dim w As New TdsWriter()
                        w.Done(&HFD, DONE_ATTN, 0, 0)
                        reply = w.ToArray()
                    Case PKT_BULK : reply = BulkLoad(data)
                    Case Else
                        Dim w As New TdsWriter()
                        w.Message(True, 50000, 1, 20, "Unsupported TDS message type " & type, "", "", 0)
                        w.Done(&HFD, DONE_ERROR, 0, 0)
                        reply = w.ToArray()
                End Select
                m_tds.WriteMessage(PKT_REPLY, reply)
            Loop
        Catch ex As IOException
        Catch ex As SocketException
        Catch ex As Exception
            Srv.Log("(session " & Spid & ")", "session ended: " & ex.ToString())
        Finally
            SyncLock Srv.Lock
                If Srv.TranOwner Is Me AndAlso Srv.TranCount > 0 Then
                    Try
                        Srv.TranCount = 0 : Srv.TranOwner = Nothing
                        Srv.Exec0("ROLLBACK")
                    Catch
                    End Try
                End If
            End SyncLock
            Try
                m_client.Close()
            Catch
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Only the database and these three settings go back to their defaults on a reset-connection
    ''' flag, unlike SQL Server, whose reset also drops the session's temporary tables and other
    ''' session state.
    ''' </summary>
    Private Sub ResetSession(rollback As Boolean)
        Db = m_loginDb
        NoCount = False
        FmtOnly = False
        DateFormat = "mdy"
        If rollback Then
            SyncLock Srv.Lock
                If Srv.TranOwner Is Me AndAlso Srv.TranCount > 0 Then
                    Srv.TranCount = 0 : Srv.TranOwner = Nothing
                    Try
                        Srv.Exec0("ROLLBACK")
                    Catch
                    End Try
                End If
            End SyncLock
        End If
    End Sub

    ' ---------------- PRELOGIN ----------------
    Private Function PreLogin(data As Byte()) As Byte()
        ' options: VERSION, ENCRYPTION (not supported), INSTOPT (ok), THREADID, MARS (off)
        Dim opts As New List(Of (Byte, Byte()))
        opts.Add((0, New Byte() {10, 50, &H6, &H40, 0, 0}))
        opts.Add((1, New Byte() {2}))
        opts.Add((2, New Byte() {0}))
        opts.Add((3, New Byte() {}))
        opts.Add((4, New Byte() {0}))
        Dim headerLen = opts.Count * 5 + 1
        Dim w As New TdsWriter()
        Dim offset = headerLen
        For Each o In opts
            w.U8(o.Item1)
            w.U8(offset >> 8) : w.U8(offset And &HFF)
            w.U8(o.Item2.Length >> 8) : w.U8(o.Item2.Length And &HFF)
            offset += o.Item2.Length
        Next
        w.U8(&HFF)
        For Each o In opts
            w.Raw(o.Item2)
        Next
        Return w.ToArray()
    End Function

    ' ---------------- LOGIN7 ----------------
    Private Function Login(data As Byte(), ByRef ok As Boolean) As Byte()
        Dim r As New TdsReader(data)
        Dim packetSize = BitConverter.ToInt32(data, 8)
        Dim optionFlags2 = data(25)
        Dim field = Function(off As Integer) As String
                        Dim ib = BitConverter.ToUInt16(data, off), cch = BitConverter.ToUInt16(data, off + 2)
                        If cch = 0 OrElse ib + cch * 2 > data.Length Then Return ""
                        Return Encoding.Unicode.GetString(data, ib, cch * 2)
                    End Function
        Dim user = field(40)
        Dim pwIb = BitConverter.ToUInt16(data, 44), pwCch = BitConverter.ToUInt16(data, 46)
        Dim pwBytes(pwCch * 2 - 1) As Byte
        For i = 0 To pwCch * 2 - 1
            Dim b = data(pwIb + i) Xor &HA5
            pwBytes(i) = CByte(((b And &HF) << 4) Or (b >> 4))
        Next
        Dim password = Encoding.Unicode.GetString(pwBytes)
        Dim database = field(68)
        Dim w As New TdsWriter()
        ' Any login that sets the integrated-security flag is refused with error 18452, unlike SQL
        ' Server, which would go on to a Windows authentication exchange.
        If (optionFlags2 And &H80) <> 0 Then
            w.Message(True, 18452, 1, 14, "Login failed. The login is from an untrusted domain and cannot be used with Windows authentication.", ServerName, "", 1)
            w.Done(&HFD, DONE_ERROR, 0, 0)
            ok = False
            Return w.ToArray()
        End If
        ' One login name and password held by Srv are the only credentials accepted, with the name
        ' compared case-insensitively, unlike SQL Server, which checks against its own set of
        ' logins.
        If Not user.Equals(Srv.Login, StringComparison.OrdinalIgnoreCase) OrElse password <> Srv.Password Then
            w.Message(True, 18456, 1, 14, "Login failed for user '" & user & "'.", ServerName, "", 1)
            w.Done(&HFD, DONE_ERROR, 0, 0)
            ok = False
            Return w.ToArray()
        End If
        If database.Length > 0 Then Db = database
        m_loginDb = Db
        If packetSize >= 512 AndAlso packetSize <= 32767 Then m_tds.PacketSize = packetSize
        w.EnvChange(1, Db, "master")
        w.Message(False, 5701, 2, 0, "Changed database context to '" & Db & "'.", ServerName, "", 1)
        w.EnvChangeBytes(7, Collation, New Byte() {})
        w.EnvChange(2, "us_english", "")
        w.Message(False, 5703, 1, 0, "Changed language setting to us_english.", ServerName, "", 1)
        w.LoginAck()
        w.EnvChange(4, m_tds.PacketSize.ToString(), "4096")
        w.Done(&HFD, DONE_FINAL, 0, 0)
        ok = True
        Return w.ToArray()
    End Function

    Private ReadOnly Property ServerName As String
        Get
            Return Environment.MachineName & "\" & Srv.InstanceName
        End Get
    End Property

    ' ---------------- SQL batch ----------------
    Private Function Batch(data As Byte()) As Byte()
        Dim r As New TdsReader(data)
        r.SkipAllHeaders()
        Dim sql = Encoding.Unicode.GetString(data, r.Pos, data.Length - r.Pos)
        Dim w As New TdsWriter()
        ' Every batch from every session runs under one server-wide lock, so requests from
        ' different connections never overlap here, unlike SQL Server, which runs sessions
        ' concurrently.
        SyncLock Srv.Lock
            Exec.CurrentSession = Me
            SqlType.DateFormatOrder = DateFormat
            If TryInsertBulk(sql, w) Then Return w.ToArray()
            Dim ex As New Exec(Srv, Me, w, False)
            ex.RunBatch(sql)
        End SyncLock
        w.Done(&HFD, DONE_FINAL, 0, 0)
        Return w.ToArray()
    End Function

    ' ---------------- RPC ----------------
    Private Function Rpc(data As Byte()) As Byte()
        Dim r As New TdsReader(data)
        r.SkipAllHeaders()
        Dim w As New TdsWriter()
        SyncLock Srv.Lock
            Exec.CurrentSession = Me
            SqlType.DateFormatOrder = DateFormat
            Do
                Dim nameLen = r.U16()
                Dim procName As String
                If nameLen = &HFFFF Then
                    Dim id = r.U16()
                    procName = ProcById(id)
                Else
                    procName = r.UStr(nameLen)
                End If
                r.U16() ' option flags
                Dim params As New List(Of RpcParam)
                Dim failed As Exception = Nothing
                While Not r.AtEnd AndAlso r.Data(r.Pos) <> &H80 AndAlso r.Data(r.Pos) <> &HFF AndAlso r.Data(r.Pos) <> &HFE
                    Try
                        params.Add(RpcParam.Read(r))
                    Catch ex As Exception
                        failed = ex
                        r.Pos = r.Data.Length
                    End Try
                End While
                Dim more = Not r.AtEnd
                If more Then r.U8()
                If failed IsNot Nothing Then
                    w.Message(True, 8016, 1, 16, failed.Message, ServerName, procName, 1)
                    Srv.Log(procName, "RPC: " & failed.Message)
                    w.Done(&HFE, DONE_ERROR Or If(more, DONE_MORE, 0), 0, 0)
                Else
                    RunRpc(procName, params, w, more)
                End If
                If Not more OrElse r.AtEnd Then Exit Do
            Loop
        End SyncLock
        Return w.ToArray()
    End Function

    Private Shared Function ProcById(id As Integer) As String
        Select Case id
            Case 1 : Return "sp_cursor"
            Case 2 : Return "sp_cursoropen"
            Case 10 : Return "sp_executesql"
            Case 11 : Return "sp_prepare"
            Case 12 : Return "sp_execute"
            Case 13 : Return "sp_prepexec"
            Case 15 : Return "sp_unprepare"
        End Select
        ' Ids not listed above become a name such as "sp_3" and go on to the general procedure
        ' path in RunRpc.
        Return "sp_" & id
    End Function

    Private Sub RunRpc(procName As String, params As List(Of RpcParam), w As TdsWriter, more As Boolean)
        Dim ex As New Exec(Srv, Me, w, True)
        Dim pn = procName
        Dim dot = pn.LastIndexOf("."c)
        If dot >= 0 Then pn = pn.Substring(dot + 1)
        pn = pn.Trim("["c, "]"c)
        Dim retStatus As Integer = 0
        Dim outputs As New List(Of (Integer, RpcParam, Object, String))
        Try
            Select Case pn.ToLowerInvariant()
                Case "sp_executesql"
                    RunParameterized(ex, SqlType.ToText(params(0).Value), If(params.Count > 1, SqlType.ToText(params(1).Value), ""), params, 2, outputs)
                Case "sp_prepare", "sp_prepexec"
                    Dim h = m_nextHandle
                    m_nextHandle += 1
                    Dim decl = If(params.Count > 1 AndAlso Not TsqlFunctions.IsNull(params(1).Value), SqlType.ToText(params(1).Value), "")
                    Dim sql = SqlType.ToText(params(2).Value)
                    m_prepared(h) = (sql, decl)
                    outputs.Add((0, params(0), CLng(h), "int"))
                    If pn.Equals("sp_prepexec", StringComparison.OrdinalIgnoreCase) Then RunParameterized(ex, sql, decl, params, 3, outputs)
                Case "sp_execute"
                    Dim h = CInt(SqlType.ToLong(params(0).Value))
                    Dim prep As (String, String) = Nothing
                    If Not m_prepared.TryGetValue(h, prep) Then Throw New TsqlError(8179, "Could not find prepared statement with handle " & h & ".")
                    RunParameterized(ex, prep.Item1, prep.Item2, params, 1, outputs)
                Case "sp_unprepare"
                    m_prepared.Remove(CInt(SqlType.ToLong(params(0).Value)))
                ' A call to sp_reset_connection is accepted and does nothing here, unlike SQL
                ' Server, where it resets the session's state.
                Case "sp_reset_connection"
                Case Else
                    Dim args As New List(Of Exec.CallArg)
                    For Each p In params
                        args.Add(New Exec.CallArg() With {.Name = If(p.Name = "", Nothing, p.Name), .Value = Exec.ToSqlite(p.Value), .IsOutput = p.IsOutput, .DeclType = p.DeclType})
                    Next
                    Dim outTypes As Dictionary(Of Exec.CallArg, String) = Nothing
                    Dim res = ex.CallProcedure(pn, args, outTypes)
                    retStatus = CInt(ex.LastReturn)
                    For i = 0 To params.Count - 1
                        If params(i).IsOutput Then
                            Dim v As Object = If(res.ContainsKey(args(i)), res(args(i)), DBNull.Value)
                            Dim t As String = If(outTypes.ContainsKey(args(i)), outTypes(args(i)), params(i).DeclType)
                            outputs.Add((i, params(i), v, t))
                        End If
                    Next
            End Select
        Catch tex As TsqlError
            Srv.Log("RPC " & procName, tex.Number & ": " & tex.Message)
            ex.WriteError(tex)
            retStatus = -6
        Catch sex As Microsoft.Data.Sqlite.SqliteException
            Dim tex = Exec.MapError(sex)
            Srv.Log("RPC " & procName, tex.Number & ": " & tex.Message)
            ex.WriteError(tex)
            retStatus = -6
        Catch gex As Exception
            Dim tex As New TsqlError(50000, gex.Message)
            Srv.Log("RPC " & procName, gex.ToString())
            ex.WriteError(tex)
            retStatus = -6
        End Try
        w.ReturnStatus(retStatus)
        For Each o In outputs
            WriteReturnValue(w, o.Item1, o.Item2, o.Item3, o.Item4)
        Next
        w.Done(&HFE, If(more, DONE_MORE, 0), 0, 0)
    End Sub

    Private Sub RunParameterized(ex As Exec, sql As String, decl As String, params As List(Of RpcParam), firstValue As Integer, outputs As List(Of (Integer, RpcParam, Object, String)))
        Dim decls = Exec.ParseParamDecls(decl)
        For Each d In decls
            ex.Declare(d.Item1, d.Item2, DBNull.Value)
        Next
        Dim pos = 0
        For i = firstValue To params.Count - 1
            Dim p = params(i)
            Dim name = If(String.IsNullOrEmpty(p.Name), If(pos < decls.Count, decls(pos).Item1, "@p" & pos), p.Name)
            pos += 1
            If ex.Vars.ContainsKey(name) Then ex.Assign(name, p.Value) Else ex.Declare(name, p.DeclType, p.Value)
        Next
        ex.RunBatch(sql)
        pos = 0
        For i = firstValue To params.Count - 1
            Dim p = params(i)
            Dim name = If(String.IsNullOrEmpty(p.Name), If(pos < decls.Count, decls(pos).Item1, "@p" & pos), p.Name)
            pos += 1
            If p.IsOutput AndAlso ex.Vars.ContainsKey(name) Then outputs.Add((i, p, ex.Vars(name).Value, ex.Vars(name).Type))
        Next
    End Sub

    Private Sub WriteReturnValue(w As TdsWriter, ordinal As Integer, p As RpcParam, value As Object, declType As String)
        Dim st = SqlType.FromDeclared(declType)
        If st Is Nothing Then st = SqlType.FromDeclared(p.DeclType)
        If st Is Nothing Then st = New SqlType(SqlKind.NVarChar)
        If st.Kind = SqlKind.NVarChar AndAlso p.MaxLen = &HFFFF Then st = New SqlType(SqlKind.NVarCharMax)
        Dim body As New TdsWriter()
        body.U16(ordinal)
        body.BVarChar(p.Name)
        body.U8(1)
        body.U32(0)
        body.U16(&H9)
        st.WriteTypeInfo(body)
        Try
            Dim vw As New TdsWriter()
            st.WriteValue(vw, value)
            body.Raw(vw.ToArray())
        Catch
            st.WriteValue(body, Nothing)
        End Try
        w.U8(&HAC)
        w.Raw(body.ToArray())
    End Sub

    ' ---------------- transaction manager ----------------
    Private Function TransactionRequest(data As Byte()) As Byte()
        Dim r As New TdsReader(data)
        r.SkipAllHeaders()
        Dim req = r.U16()
        Dim w As New TdsWriter()
        SyncLock Srv.Lock
            Exec.CurrentSession = Me
            Dim ex As New Exec(Srv, Me, w, False)
            Try
                Select Case req
                    Case 5 ' begin
                        ' The isolation level byte and the transaction name are read past but not
                        ' applied, unlike SQL Server, which begins the transaction with that level
                        ' and name.
                        r.U8()
                        Dim nlen = r.U8()
                        ex.BeginTran()
                    Case 7 ' commit
                        If Srv.TranCount > 0 Then
                            Srv.TranCount = 1
                            ex.CommitTran()
                        End If
                    Case 8 ' rollback
                        Dim nlen = r.U8()
                        Dim name = If(nlen > 0, r.UStr(nlen \ 2), Nothing)
                        If Srv.TranCount > 0 Then ex.RollbackTran(name)
                    Case 9 ' save
                        Dim nlen = r.U8()
                        Dim name = r.UStr(nlen \ 2)
                        Srv.Exec0("SAVEPOINT " & Translator.Q(name))
                        Srv.Savepoints.Add(name)
                End Select
            Catch tex As TsqlError
                ex.WriteError(tex)
            End Try
        End SyncLock
        w.Done(&HFD, DONE_FINAL, 0, 0)
        Return w.ToArray()
    End Function

    ' ---------------- bulk copy ----------------
    Private Function TryInsertBulk(sql As String, w As TdsWriter) As Boolean
        Dim t = sql.TrimStart()
        ' Only the table name and column names are taken from the INSERT BULK text; column types
        ' and any WITH options such as CHECK_CONSTRAINTS or FIRE_TRIGGERS are not read, unlike SQL
        ' Server, which applies them.
        If Not t.StartsWith("insert bulk", StringComparison.OrdinalIgnoreCase) Then Return False
        Dim tk = Lexer.Tokenize(t)
        Dim k = 2
        Dim table = tk(k).Text
        k += 1
        While k + 1 < tk.Count AndAlso tk(k).IsOp(".")
            table = tk(k + 1).Text : k += 2
        End While
        Dim cols As New List(Of String)
        If k < tk.Count AndAlso tk(k).IsOp("(") Then
            Dim c = Translator.MatchParen(tk, k, tk.Count)
            For Each part In Translator.SplitArgs(tk, k + 1, c)
                cols.Add(tk(part.Item1).Text)
            Next
        End If
        m_bulk = New BulkTarget() With {.Table = table, .Columns = cols}
        w.Done(&HFD, DONE_FINAL, 0, 0)
        Return True
    End Function

    ''' <summary>The rows SqlBulkCopy sends after INSERT BULK: COLMETADATA, ROW..., DONE.</summary>
    Private Function BulkLoad(data As Byte()) As Byte()
        Dim w As New TdsWriter()
        Dim count = 0L
        SyncLock Srv.Lock
            Try
                Dim r As New TdsReader(data)
                If r.U8() <> &H81 Then Throw New InvalidDataException("bulk data must start with COLMETADATA")
                Dim n = r.U16()
                Dim metas As New List(Of RpcParam)
                Dim names As New List(Of String)
                For i = 0 To n - 1
                    r.U32() : r.U16()
                    Dim p = ReadColumnType(r)
                    If p.TypeByte = &H23 OrElse p.TypeByte = &H63 OrElse p.TypeByte = &H22 Then
                        Dim parts = r.U8()
                        For j = 1 To parts : r.USVarChar() : Next
                    End If
                    names.Add(r.BVarChar())
                    metas.Add(p)
                Next
                Dim colList = String.Join(", ", names.Select(AddressOf Translator.Q))
                Dim ins = "INSERT INTO " & Translator.Q(m_bulk.Table) & " (" & colList & ") VALUES (" & String.Join(", ", Enumerable.Range(0, n).Select(Function(i) "@c" & i)) & ")"
                While Not r.AtEnd
                    Dim tok = r.U8()
                    If tok <> &HD1 Then Exit While
                    Using c = Srv.Conn.CreateCommand()
                        c.CommandText = ins
                        For i = 0 To n - 1
                            c.Parameters.AddWithValue("@c" & i, If(Exec.ToSqlite(ReadColumnValue(r, metas(i))), DBNull.Value))
                        Next
                        c.ExecuteNonQuery()
                    End Using
                    count += 1
                End While
                w.Done(&HFD, DONE_COUNT, 0, count)
            Catch ex As Exception
                Srv.Log("INSERT BULK " & If(m_bulk?.Table, "?"), ex.Message)
                w.Message(True, 4816, 1, 16, "Bulk load failed: " & ex.Message, ServerName, "", 1)
                w.Done(&HFD, DONE_ERROR, 0, 0)
            End Try
        End SyncLock
        Return w.ToArray()
    End Function

    Private Shared Function ReadColumnType(r As TdsReader) As RpcParam
        Dim p As New RpcParam()
        Dim t = r.U8()
        p.TypeByte = t
        Select Case t
            Case &H30, &H32, &H34, &H38, &H7F, &H3E, &H3B, &H3D, &H3A, &H3C, &H7A, &H1F
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24 : p.MaxLen = r.U8()
            Case &H6A, &H6C : p.MaxLen = r.U8() : p.Precision = r.U8() : p.Scale = r.U8()
            Case &HA7, &HAF, &HE7, &HEF : p.MaxLen = r.U16() : r.Bytes(5)
            Case &HA5, &HAD : p.MaxLen = r.U16()
            Case &H23, &H63 : p.MaxLen = r.I32() : r.Bytes(5)
            Case &H22 : p.MaxLen = r.I32()
            Case &H28
            Case &H29, &H2A, &H2B : p.Scale = r.U8()
            Case Else : Throw New NotSupportedException("bulk column type 0x" & t.ToString("X2"))
        End Select
        Return p
    End Function

    Private Shared Function ReadColumnValue(r As TdsReader, m As RpcParam) As Object
        ' Re-use the RPC value reader by building a parameter image: name(0) status(0) typeinfo value
        Dim w As New TdsWriter()
        w.U8(0) : w.U8(0) : w.U8(m.TypeByte)
        Select Case m.TypeByte
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24 : w.U8(m.MaxLen)
            Case &H6A, &H6C : w.U8(m.MaxLen) : w.U8(m.Precision) : w.U8(m.Scale)
            Case &HA7, &HAF, &HE7, &HEF : w.U16(m.MaxLen) : w.Raw(Collation)
            Case &HA5, &HAD : w.U16(m.MaxLen)
            Case &H23, &H63 : w.I32(m.MaxLen) : w.Raw(Collation)
            Case &H22 : w.I32(m.MaxLen)
            Case &H29, &H2A, &H2B : w.U8(m.Scale)
        End Select
        Dim head = w.ToArray()
        ' value bytes: determine length by type
        Dim start = r.Pos
        SkipValue(r, m)
        Dim valueBytes = r.Data.Skip(start).Take(r.Pos - start).ToArray()
        If m.TypeByte = &H23 OrElse m.TypeByte = &H63 OrElse m.TypeByte = &H22 Then
            ' bulk text values carry a text pointer: textptr len, ptr, timestamp(8), then length + data
            Dim rr As New TdsReader(valueBytes)
            Dim ptrLen = rr.U8()
            If ptrLen = 0 Then Return DBNull.Value
            rr.Bytes(ptrLen) : rr.Bytes(8)
            Dim len = rr.I32()
            Dim raw = rr.Bytes(len)
            If m.TypeByte = &H22 Then Return raw
            Return If(m.TypeByte = &H63, Encoding.Unicode.GetString(raw), Encoding.Latin1.GetString(raw))
        End If
        Dim all = head.Concat(valueBytes).ToArray()
        Return RpcParam.Read(New TdsReader(all)).Value
    End Function

    Private Shared Sub SkipValue(r As TdsReader, m As RpcParam)
        Select Case m.TypeByte
            Case &H30, &H32 : r.Pos += 1
            Case &H34 : r.Pos += 2
            Case &H38, &H3B, &H3A, &H7A : r.Pos += 4
            Case &H7F, &H3E, &H3D, &H3C : r.Pos += 8
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24, &H6A, &H6C, &H28, &H29, &H2A, &H2B
                Dim n = r.U8() : r.Pos += n
            Case &HA7, &HAF, &HE7, &HEF, &HA5, &HAD
                If m.MaxLen = &HFFFF Then
                    Dim total = r.I64()
                    If total <> -1 Then
                        Do
                            Dim ch = r.I32()
                            If ch = 0 Then Exit Do
                            r.Pos += ch
                        Loop
                    End If
                Else
                    Dim n = r.U16()
                    If n <> &HFFFF Then r.Pos += n
                End If
            Case &H23, &H63, &H22
                Dim ptrLen = r.U8()
                If ptrLen > 0 Then
                    r.Pos += ptrLen + 8
                    Dim n = r.I32() : r.Pos += n
                End If
        End Select
    End Sub
End Class
